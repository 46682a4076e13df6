' Web page for maintaining cash-in and cash-out groups: a grid lists them, a status drop-down
' filters the list, and a modal popup adds or edits one group while image buttons on each row edit
' or delete it. Each request reads the database server and name in Init, opens a connection in
' Load and closes it in Unload, so every handler runs against an open connection.
' Session("SelectEvent") records whether the popup was opened to add or to update.
' Session("ProID") carries the key of the row being edited from the edit click to the save click.
Imports POSMySQL.POSControl.CDBUtil
Imports Microsoft.VisualBasic
Imports System.Web.Configuration
Imports System.Configuration
Imports System.Data
Imports System.Data.Odbc
Imports ClsCashOut
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class CashOut_Page_CashOut_Group
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    Dim Dbutil As New POSMySQL.POSControl.CDBUtil
    ''' <summary>
    ''' Replaced in every Page_Load by the connection that Dbutil opens; Page_Unload closes it.
    ''' </summary>
    Dim Defaultconn As New Odbc.OdbcConnection
    Dim ClsSql As New ClsSql
    Dim ClsFunc As New ClsFunction
    Public DefaultIPAddress As String
    Public defaultdbname As String

    Public Const StaffRoleID As String = "1"
    Public Const GlShopID As Integer = 1

    Private GlStaffID As String = "1"
    Private GetIp_DropDown As Integer
    Dim ClsCash As New ClsCashOut
    ''' <summary>
    ''' Running count of data rows bound in this request, starting at 0 because a new page instance
    ''' handles each request.
    ''' </summary>
    Dim Index As Integer

    ''' <summary>
    ''' Only LangID 0 fills the list; the values -1, 1 and 2 stand for All, Cash In and Cash Out and
    ''' reach the search as StatusID.
    ''' </summary>
    Public Sub Add_LangData_In_DropDown(ByVal LangID As Integer)
        Select Case LangID
            Case 0
                DdlStatus.Items.Add("-- All --")
                DdlStatus.Items(0).Value = -1
                DdlStatus.Items.Add(" Cash In ")
                DdlStatus.Items(1).Value = 1
                DdlStatus.Items.Add(" Cash Out ")
                DdlStatus.Items(2).Value = 2
        End Select
    End Sub
    ''' <summary>
    ''' Rebinds the grid from the search result, so both rows and row indices are rebuilt after
    ''' every change.
    ''' </summary>
    Public Sub Search_And_Add_Data_In_Gridview(ByVal StatusID As Integer)
        GrViewCashOutGroup.DataSource = ClsCash.Search_CashOutProductDept(Defaultconn, StatusID)
        GrViewCashOutGroup.DataBind()
    End Sub
    ''' <summary>
    ''' Reads DBServer and DBName from the application's web.config before Load needs them to
    ''' connect.
    ''' </summary>
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        Dim rootWebConfig As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration(Request.ApplicationPath)
        DefaultIPAddress = rootWebConfig.AppSettings.Settings("DBServer").Value
        defaultdbname = rootWebConfig.AppSettings.Settings("DBName").Value
    End Sub
    ''' <summary>
    ''' On the first visit the drop-down is filled and the grid is searched with StatusID 0;
    ''' postbacks keep both from view state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Defaultconn = Dbutil.EstablishConnection(DefaultIPAddress, defaultdbname)
        If IsPostBack = False Then
            Add_LangData_In_DropDown(0)
            GrViewCashOutGroup.DataSource = ClsCash.Search_CashOutProductDept(Defaultconn, 0)
            GrViewCashOutGroup.DataBind()
        End If
    End Sub
    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Unload
        Defaultconn.Close()
    End Sub
    ''' <summary>
    ''' Marks the popup as an add and clears the fields left by any earlier edit.
    ''' </summary>
    Protected Sub LnkAddCash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LnkAddCash.Click
        Session("SelectEvent") = "Add"
        TxtProCode.Text = ""
        TxtProName.Text = ""
        TxtOrdering.Text = ""
        ModalPopupExtender1.Show()
    End Sub

    ''' <summary>
    ''' Stores each data row's position in the TabIndex and CommandArgument of its two buttons; for
    ''' example, the third data row gets 2, which the click handlers use to index DataKeys and Rows.
    ''' </summary>
    Protected Sub GrViewCashOutGroup_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles GrViewCashOutGroup.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim ImgDelete As ImageButton = CType(e.Row.Cells(0).FindControl("ImgDeleted"), ImageButton)
            Dim ImgUpdate As ImageButton = CType(e.Row.Cells(0).FindControl("ImgUpdate"), ImageButton)
            ImgDelete.CommandArgument = Index.ToString()
            ImgDelete.TabIndex = Index
            ImgUpdate.TabIndex = Index
            ImgUpdate.CommandArgument = Index.ToString()
            Index += 1
        End If
    End Sub

    ''' <summary>
    ''' Copies the clicked row's label texts into the popup and keeps its data key in session for
    ''' BtnSave_Click.
    ''' </summary>
    Protected Sub ImgUpdate_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        Session("SelectEvent") = "Update"
        Dim LblProCode, LblProName, LblCash, LblOrdering As Label
        Session("ProID") = GrViewCashOutGroup.DataKeys(sender.tabindex).Value.ToString()

        LblProCode = CType(Me.GrViewCashOutGroup.Rows(sender.tabindex).FindControl("LblProductDeptCode"), Label)

        TxtProCode.Text = LblProCode.Text

        LblProName = CType(Me.GrViewCashOutGroup.Rows(sender.tabindex).FindControl("LblProductDeptName"), Label)
        TxtProName.Text = LblProName.Text

        LblCash = CType(Me.GrViewCashOutGroup.Rows(sender.tabindex).FindControl("LblCashMoveMent"), Label)
        ' The comparison ignores case, so "CashIn" selects 1; any other text selects -1.
        If LblCash.Text.ToLower = "cashin" Then
            DdlCash.SelectedValue = 1
        Else
            DdlCash.SelectedValue = -1
        End If

        LblOrdering = CType(Me.GrViewCashOutGroup.Rows(sender.tabindex).FindControl("LblOrdering"), Label)
        TxtOrdering.Text = LblOrdering.Text
        ModalPopupExtender1.Show()
    End Sub

    ''' <summary>
    ''' Deletes by the row's data key, then alerts with the row's code, encoded so quotes in it
    ''' cannot break the script string.
    ''' </summary>
    Protected Sub ImgDeleted_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        Dim ProID As Integer
        Dim LblProCode As Label
        Dim ScriptText As String

        ProID = Me.GrViewCashOutGroup.DataKeys(sender.tabindex).Value

        LblProCode = CType(Me.GrViewCashOutGroup.Rows(sender.tabindex).FindControl("LblProductDeptCode"), Label)
        ClsCash.Delete_ProductDept(Defaultconn, ProID)
        ScriptText = "<script>alert('ทำการลบ " & System.Web.HttpUtility.JavaScriptStringEncode(LblProCode.Text) & " เรียบร้อยแล้ว');</script>"
        ScriptManager.RegisterStartupScript(Me.Page, GetType(String), "Test1", ScriptText, False)
        ' Refreshes with the current filter so the deleted row disappears.
        Search_And_Add_Data_In_Gridview(DdlStatus.SelectedValue)
    End Sub
    ''' <summary>
    ''' Checks code, name and ordering in that order, then inserts or updates according to
    ''' Session("SelectEvent"), then alerts, refreshes the grid and closes the popup.
    ''' </summary>
    Protected Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim ProID As Integer
        Dim ScriptText As String
        If TxtProCode.Text = "" Then
            ScriptText = "<script>alert('กรุณาใส่ รหัสหมวด Cash ')</script>"
            ScriptManager.RegisterStartupScript(Me.Page, GetType(String), "Test", ScriptText, False)
            Exit Sub
        ElseIf TxtProName.Text = "" Then
            ScriptText = "<script>alert('กรุณาใส่ ชื่อหมวด Cash ')</script>"
            ScriptManager.RegisterStartupScript(Me.Page, GetType(String), "Test", ScriptText, False)
            Exit Sub
        ElseIf Not IsNumeric(TxtOrdering.Text) Then
            ScriptText = "<script>alert('กรุณาใส่ ลำดับที่ต้องการแสดงเป็นตัวเลข')</script>"
            ScriptManager.RegisterStartupScript(Me.Page, GetType(String), "Test", ScriptText, False)
            Exit Sub
        End If
        Select Case Session("SelectEvent")
            Case "Add"
                ' True from the check means the code is already taken, so the add stops before any
                ' ID is generated.
                If ClsCash.Check_ProductDeptCode(Defaultconn, TxtProCode.Text) = True Then
                    ScriptText = "<script>alert('ใส่ รหัสหมวด Cash ซ้ำ  กรุณาใส่ รหัสหมวด Cash ใหม่')</script>"
                    ScriptManager.RegisterStartupScript(Me.Page, GetType(String), "Test", ScriptText, False)
                    Exit Sub
                End If
                ' The new key is generated by AutoGen for the product-department kind, not typed
                ' by the user.
                ProID = ClsCash.AutoGen(Defaultconn, Select_Dept_or_product.Product_Department)
                If TxtOrdering.Text = "" Then
                    TxtOrdering.Text = "0"
                End If
                ClsCash.Insert_ProductDept(Defaultconn, ProID, TxtProCode.Text, TxtProName.Text, DdlCash.SelectedValue, TxtOrdering.Text)
            Case "Update"
                ' Uses the key stored by ImgUpdate_Click, so an update depends on that click
                ' happening earlier in the same session.
                ProID = Session("ProID")
                If TxtOrdering.Text = "" Then
                    TxtOrdering.Text = "0"
                End If
                ClsCash.Update_ProductDept(Defaultconn, ProID, TxtProCode.Text, TxtProName.Text, DdlCash.SelectedValue, TxtOrdering.Text)
        End Select
        ScriptText = "<script>alert('บันทึกข้อมูลเรียบร้อยแล้ว')</script>"
        ScriptManager.RegisterStartupScript(Me.Page, GetType(String), "Test", ScriptText, False)
        Search_And_Add_Data_In_Gridview(DdlStatus.SelectedValue)
        ModalPopupExtender1.Hide()
    End Sub
    ''' <summary>
    ''' Refreshes the grid with the newly selected status.
    ''' </summary>
    Protected Sub DdlStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DdlStatus.SelectedIndexChanged
        Search_And_Add_Data_In_Gridview(DdlStatus.SelectedValue)
    End Sub

End Class
