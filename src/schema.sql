-- The database of cashout_group.aspx, its table of cash in / cash out groups, and the account
-- that CDBUtil logs in with. CashMovement is 1 for cash in and -1 for cash out.
CREATE DATABASE IF NOT EXISTS pos CHARACTER SET utf8mb4;
CREATE TABLE IF NOT EXISTS pos.ProductDept (
    ProductDeptID INT NOT NULL PRIMARY KEY,
    ProductDeptCode VARCHAR(50) NOT NULL,
    ProductDeptName VARCHAR(200) NOT NULL,
    CashMovement INT NOT NULL,
    Ordering INT NOT NULL DEFAULT 0
);
CREATE USER IF NOT EXISTS 'pos'@'localhost' IDENTIFIED BY 'pos';
GRANT SELECT, INSERT, UPDATE, DELETE ON pos.* TO 'pos'@'localhost';
