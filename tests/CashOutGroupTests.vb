''' <summary>
''' One test a job of cashout_group.aspx, through the started page. Each starts from the three
''' groups that Reset writes; the page lists them in their ordering: C02, C01, C03.
''' </summary>
Public Class CashOutGroupTests
    ''' <summary>
    ''' Opens a new connection to the local pos database for each call and returns the command
    ''' unexecuted, so the caller picks ExecuteNonQuery or ExecuteReader.
    ''' </summary>
    Private Shared Function Run(ByVal Sql As String) As OdbcCommand
        Return New OdbcCommand(Sql, New POSMySQL.POSControl.CDBUtil().EstablishConnection("127.0.0.1", "pos"))
    End Function

    Private Shared Sub Reset()
        Run("DELETE FROM ProductDept").ExecuteNonQuery()
        ' Values are positional (id, code, name, cash, ordering); orderings 2, 1, 3 make the page
        ' list C02, C01, C03, and ids 1 to 3 make the next id 4.
        Run("INSERT INTO ProductDept VALUES (1, 'C01', 'Float', 1, 2), (2, 'C02', 'Petty cash', -1, 1), (3, 'C03', 'Change', 1, 3)").ExecuteNonQuery()
    End Sub

    ''' <summary>Each stored group as id|code|name|cash|ordering, by id.</summary>
    Private Shared Function Stored() As String()
        Dim Rows As New List(Of String)
        ' CONCAT_WS joins the five columns with '|' so each row compares as one string against
        ' Seeded; sorting by id keeps the order independent of Ordering.
        Dim Reader As OdbcDataReader = Run("SELECT CONCAT_WS('|', ProductDeptID, ProductDeptCode, ProductDeptName, CashMovement, Ordering) FROM ProductDept ORDER BY ProductDeptID").ExecuteReader()
        While Reader.Read()
            Rows.Add(Reader.GetString(0))
        End While
        Return Rows.ToArray()
    End Function

    ''' <summary>
    ''' Matches Reset's insert in Stored's format, so a test can show that untouched rows stayed as
    ''' they were.
    ''' </summary>
    Private Shared ReadOnly Seeded As String() = {"1|C01|Float|1|2", "2|C02|Petty cash|-1|1", "3|C03|Change|1|3"}

    Private Shared Function PopupShown(ByVal Page As PageSession) As Boolean
        ' The popup counts as shown only when Pnl1's style holds display:block, which
        ' ModalPopupExtender writes in PreRender.
        Return Regex.IsMatch(Page.Html, "id=""Pnl1"" style=""[^""]*display:block")
    End Function

    <Fact>
    Public Sub OpenListsEveryGroup()
        Reset()
        Dim Page As New PageSession()
        Assert.Equal({"C02", "C01", "C03"}, Page.Texts("LblProductDeptCode"))
        ' C02 has CashMovement -1, which the query reads as CashOut.
        Assert.Equal({"CashOut", "CashIn", "CashIn"}, Page.Texts("LblCashMoveMent"))
        ' Value -1 reaches Search_CashOutProductDept as a status other than 1 or 2, so it lists
        ' every group.
        Assert.Matches("<select name=""DdlStatus""[^>]*>\s*<option [^>]*value=""-1"">-- All --</option>\s*<option value=""1""> Cash In </option>\s*<option value=""2""> Cash Out </option>", Page.Html)
        Assert.False(PopupShown(Page))
    End Sub

    <Fact>
    Public Sub FilterListsMatchingRows()
        Reset()
        Dim Page As New PageSession()
        ' Naming DdlStatus in __EVENTTARGET stands for the list's change postback; status 1 keeps
        ' CashMovement 1, which is C01 and C03.
        Page.Post("__EVENTTARGET", "DdlStatus", "DdlStatus", "1")
        Assert.Equal({"C01", "C03"}, Page.Texts("LblProductDeptCode"))
        Page.Post("__EVENTTARGET", "DdlStatus", "DdlStatus", "2")
        Assert.Equal({"C02"}, Page.Texts("LblProductDeptCode"))
        Page.Post("__EVENTTARGET", "DdlStatus", "DdlStatus", "-1")
        Assert.Equal({"C02", "C01", "C03"}, Page.Texts("LblProductDeptCode"))
    End Sub

    <Fact>
    Public Sub AddSavesTheGroup()
        Reset()
        Dim Page As New PageSession()
        Page.Post("__EVENTTARGET", "LnkAddCash")
        Assert.True(PopupShown(Page))
        ' The new id is 3 + 1 = 4, and ordering 0 sorts C04 ahead of C02 in the list.
        Page.Post("BtnSave", "Save", "TxtProCode", "C04", "TxtProName", "Bank", "DdlCash", "-1", "TxtOrdering", "0")
        Assert.Equal("บันทึกข้อมูลเรียบร้อยแล้ว", Page.Alert())
        Assert.Equal(Seeded.Concat({"4|C04|Bank|-1|0"}), Stored())
        Assert.Equal({"C04", "C02", "C01", "C03"}, Page.Texts("LblProductDeptCode"))
        Assert.False(PopupShown(Page))
    End Sub

    <Theory>
    <InlineData("", "Bank", "1", "กรุณาใส่ รหัสหมวด Cash ")>
    <InlineData("C04", "", "1", "กรุณาใส่ ชื่อหมวด Cash ")>
    <InlineData("C04", "Bank", "x", "กรุณาใส่ ลำดับที่ต้องการแสดงเป็นตัวเลข")>
    <InlineData("C01", "Bank", "1", "ใส่ รหัสหมวด Cash ซ้ำ  กรุณาใส่ รหัสหมวด Cash ใหม่")>
    Public Sub AddRefusesBadFields(ByVal Code As String, ByVal Name As String, ByVal Ordering As String, ByVal Message As String)
        Reset()
        Dim Page As New PageSession()
        Page.Post("__EVENTTARGET", "LnkAddCash")
        ' Fields not named here keep the values the last answer left, so DdlCash stays on its
        ' current choice.
        Page.Post("BtnSave", "Save", "TxtProCode", Code, "TxtProName", Name, "TxtOrdering", Ordering)
        Assert.Equal(Message, Page.Alert())
        Assert.Equal(Seeded, Stored())
        ' The popup staying open lets the user correct the field without reopening it.
        Assert.True(PopupShown(Page))
    End Sub

    <Fact>
    Public Sub EditChangesThatGroupOnly()
        Reset()
        Dim Page As New PageSession()
        ' Index 1 is the second listed row, C01, because the grid follows Ordering and not id.
        Page.ClickRow("ImgUpdate", 1)
        Dim Fields As Dictionary(Of String, String) = Page.Fields()
        Assert.Equal({"C01", "Float", "1", "2"}, {Fields("TxtProCode"), Fields("TxtProName"), Fields("DdlCash"), Fields("TxtOrdering")})
        ' TxtProCode keeps C01 from the filled form, so the code itself is unchanged.
        Page.Post("BtnSave", "Save", "TxtProName", "Till float", "DdlCash", "-1", "TxtOrdering", "5")
        Assert.Equal("บันทึกข้อมูลเรียบร้อยแล้ว", Page.Alert())
        Assert.Equal({"1|C01|Till float|-1|5", Seeded(1), Seeded(2)}, Stored())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheGroup()
        Reset()
        Dim Page As New PageSession()
        ' Index 2 is the third listed row, C03 with ordering 3.
        Page.ClickRow("ImgDeleted", 2)
        Assert.Equal("ทำการลบ C03 เรียบร้อยแล้ว", Page.Alert())
        Assert.Equal({Seeded(0), Seeded(1)}, Stored())
        Assert.Equal({"C02", "C01"}, Page.Texts("LblProductDeptCode"))
    End Sub
End Class
