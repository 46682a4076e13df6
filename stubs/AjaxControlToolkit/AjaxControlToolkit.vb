' Stand-in for AjaxControlToolkit, which no package registry here serves: only the members that
' cashout_group.aspx and its code-behind use. The extenders do their work from the server, so
' they hold across full and async (UpdatePanel) postbacks alike.
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Shows or hides the panel PopupControlID on each response. Show() keeps it shown across
''' postbacks until Hide() or a click on CancelControlID. The page shows the popup from the
''' server, so TargetControlID is only named.
''' </summary>
Public Class ModalPopupExtender
    Inherits Control
    Public Property TargetControlID As String
    Public Property PopupControlID As String
    Public Property CancelControlID As String

    Public Sub Show()
        ViewState("Shown") = True
    End Sub

    Public Sub Hide()
        ViewState("Shown") = False
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim Cancel As Control = NamingContainer.FindControl(CancelControlID)
        If Page.IsPostBack AndAlso Cancel IsNot Nothing AndAlso Page.Request.Form(Cancel.UniqueID) IsNot Nothing Then
            Hide()
        End If
    End Sub

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        MyBase.OnPreRender(e)
        Dim Popup As WebControl = NamingContainer.FindControl(PopupControlID)
        Popup.Style("display") = If(ViewState("Shown") = True, "block", "none")
    End Sub
End Class

Public Enum FilterTypes
    Numbers = 1
End Enum

''' <summary>
''' With Numbers, strips every character but digits from the TargetControlID text box as the
''' user types or pastes.
''' </summary>
Public Class FilteredTextBoxExtender
    Inherits Control
    Public Property TargetControlID As String
    Public Property FilterType As FilterTypes

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        MyBase.OnPreRender(e)
        If FilterType = FilterTypes.Numbers Then
            Dim Target As WebControl = NamingContainer.FindControl(TargetControlID)
            Target.Attributes("oninput") = "this.value = this.value.replace(/\D/g, '');"
        End If
    End Sub
End Class
