''' <summary>
''' The cash in / cash out groups in the ProductDept table. CashMovement is 1 for cash in and -1
''' for cash out.
''' </summary>
Public Class ClsCashOut
    Public Enum Select_Dept_or_product
        Product_Department
    End Enum

    Private Function NewCommand(ByVal conn As OdbcConnection, ByVal Sql As String, ByVal ParamArray Values() As Object) As OdbcCommand
        Dim Cmd As New OdbcCommand(Sql, conn)
        For Each Value As Object In Values
            Cmd.Parameters.AddWithValue("?", Value)
        Next
        Return Cmd
    End Function

    ''' <summary>
    ''' StatusID 1 lists the cash in groups, 2 the cash out groups and any other value all of
    ''' them, in their ordering. CashMovement reads CashIn or CashOut.
    ''' </summary>
    Public Function Search_CashOutProductDept(ByVal conn As OdbcConnection, ByVal StatusID As Integer) As DataTable
        Dim Cash As Integer = If(StatusID = 1, 1, If(StatusID = 2, -1, 0))
        Dim DtbSearch As New DataTable
        Dim Adapter As New OdbcDataAdapter(NewCommand(conn, "SELECT ProductDeptID, ProductDeptCode, ProductDeptName, " &
            "IF(CashMovement = 1, 'CashIn', 'CashOut') AS CashMovement, Ordering FROM ProductDept " &
            "WHERE ? = 0 OR CashMovement = ? ORDER BY Ordering, ProductDeptID", Cash, Cash))
        Adapter.Fill(DtbSearch)
        Return DtbSearch
    End Function

    ''' <summary>True when a group already has this code.</summary>
    Public Function Check_ProductDeptCode(ByVal conn As OdbcConnection, ByVal Code As String) As Boolean
        Return NewCommand(conn, "SELECT COUNT(*) FROM ProductDept WHERE ProductDeptCode = ?", Code).ExecuteScalar() > 0
    End Function

    ''' <summary>The next free id; Product_Department is the only kind.</summary>
    Public Function AutoGen(ByVal conn As OdbcConnection, ByVal Kind As Select_Dept_or_product) As Integer
        Return NewCommand(conn, "SELECT COALESCE(MAX(ProductDeptID), 0) + 1 FROM ProductDept").ExecuteScalar()
    End Function

    Public Sub Insert_ProductDept(ByVal conn As OdbcConnection, ByVal ProID As Integer, ByVal Code As String, ByVal Name As String, ByVal Cash As Integer, ByVal Ordering As Integer)
        NewCommand(conn, "INSERT INTO ProductDept (ProductDeptID, ProductDeptCode, ProductDeptName, CashMovement, Ordering) VALUES (?, ?, ?, ?, ?)",
            ProID, Code, Name, Cash, Ordering).ExecuteNonQuery()
    End Sub

    Public Sub Update_ProductDept(ByVal conn As OdbcConnection, ByVal ProID As Integer, ByVal Code As String, ByVal Name As String, ByVal Cash As Integer, ByVal Ordering As Integer)
        NewCommand(conn, "UPDATE ProductDept SET ProductDeptCode = ?, ProductDeptName = ?, CashMovement = ?, Ordering = ? WHERE ProductDeptID = ?",
            Code, Name, Cash, Ordering, ProID).ExecuteNonQuery()
    End Sub

    Public Sub Delete_ProductDept(ByVal conn As OdbcConnection, ByVal ProID As Integer)
        NewCommand(conn, "DELETE FROM ProductDept WHERE ProductDeptID = ?", ProID).ExecuteNonQuery()
    End Sub
End Class
