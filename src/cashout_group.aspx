<%@ Page Language="C#" AutoEventWireup="false" Inherits="CashOut_Page_CashOut_Group" %>
<%@ Register Assembly="AjaxControlToolkit" Namespace="AjaxControlToolkit" TagPrefix="ajaxToolkit" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Cash In / Cash Out Group</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <h3><asp:Label ID="Label4" runat="server" Text="Cash In / Cash Out Group" /></h3>
        <asp:Label ID="Lbl1" runat="server" Text="Status" AssociatedControlID="DdlStatus" />
        <asp:DropDownList ID="DdlStatus" runat="server" AutoPostBack="true" />
        <asp:UpdatePanel ID="UpdatePanel9" runat="server">
            <ContentTemplate>
                <asp:LinkButton ID="LnkAddCash" runat="server" Text="Add" />
            </ContentTemplate>
        </asp:UpdatePanel>
        <asp:UpdatePanel ID="UpdatePanel8" runat="server">
            <ContentTemplate>
                <asp:UpdateProgress ID="UpdateProgress1" runat="server">
                    <ProgressTemplate>Loading...</ProgressTemplate>
                </asp:UpdateProgress>
                <asp:GridView ID="GrViewCashOutGroup" runat="server" AutoGenerateColumns="false" DataKeyNames="ProductDeptID">
                    <Columns>
                        <asp:TemplateField>
                            <ItemTemplate>
                                <asp:ImageButton ID="ImgUpdate" runat="server" AlternateText="Edit" OnClick="ImgUpdate_Click" />
                                <asp:ImageButton ID="ImgDeleted" runat="server" AlternateText="Delete" OnClick="ImgDeleted_Click" />
                            </ItemTemplate>
                        </asp:TemplateField>
                        <asp:TemplateField HeaderText="Code">
                            <ItemTemplate><asp:Label ID="LblProductDeptCode" runat="server" Text='<%# Eval("ProductDeptCode") %>' /></ItemTemplate>
                        </asp:TemplateField>
                        <asp:TemplateField HeaderText="Name">
                            <ItemTemplate><asp:Label ID="LblProductDeptName" runat="server" Text='<%# Eval("ProductDeptName") %>' /></ItemTemplate>
                        </asp:TemplateField>
                        <asp:TemplateField HeaderText="Cash">
                            <ItemTemplate><asp:Label ID="LblCashMoveMent" runat="server" Text='<%# Eval("CashMovement") %>' /></ItemTemplate>
                        </asp:TemplateField>
                        <asp:TemplateField HeaderText="Ordering">
                            <ItemTemplate><asp:Label ID="LblOrdering" runat="server" Text='<%# Eval("Ordering") %>' /></ItemTemplate>
                        </asp:TemplateField>
                    </Columns>
                </asp:GridView>
            </ContentTemplate>
        </asp:UpdatePanel>
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <asp:Panel ID="PnlHide" runat="server" style="display: none" />
                <ajaxToolkit:ModalPopupExtender ID="ModalPopupExtender1" runat="server" TargetControlID="PnlHide" PopupControlID="Pnl1" CancelControlID="BtnCancel" />
                <asp:Panel ID="Pnl1" runat="server" style="position: fixed; top: 20%; left: 30%; padding: 1em; background: #fff; border: 1px solid #888;">
                    <asp:Label ID="LblTest" runat="server" Text="Code" AssociatedControlID="TxtProCode" />
                    <asp:TextBox ID="TxtProCode" runat="server" />
                    <asp:UpdatePanel ID="UpdatePanel2" runat="server">
                        <ContentTemplate>
                            <asp:Label ID="LblTest0" runat="server" Text="Name" AssociatedControlID="TxtProName" />
                            <asp:TextBox ID="TxtProName" runat="server" />
                        </ContentTemplate>
                    </asp:UpdatePanel>
                    <asp:UpdatePanel ID="UpdatePanel3" runat="server">
                        <ContentTemplate>
                            <asp:Label ID="Label5" runat="server" Text="Cash" AssociatedControlID="DdlCash" />
                            <asp:DropDownList ID="DdlCash" runat="server">
                                <asp:ListItem Text="Cash In" Value="1" />
                                <asp:ListItem Text="Cash Out" Value="-1" />
                            </asp:DropDownList>
                        </ContentTemplate>
                    </asp:UpdatePanel>
                    <asp:UpdatePanel ID="UpdatePanel7" runat="server">
                        <ContentTemplate>
                            <asp:Label ID="Label1" runat="server" Text="Ordering" AssociatedControlID="TxtOrdering" />
                            <asp:TextBox ID="TxtOrdering" runat="server" />
                            <ajaxToolkit:FilteredTextBoxExtender ID="FilteredTextBoxExtender1" runat="server" TargetControlID="TxtOrdering" FilterType="Numbers" />
                        </ContentTemplate>
                    </asp:UpdatePanel>
                    <asp:UpdatePanel ID="UpdatePanel5" runat="server" RenderMode="Inline">
                        <ContentTemplate><asp:Button ID="BtnSave" runat="server" Text="Save" /></ContentTemplate>
                    </asp:UpdatePanel>
                    <asp:UpdatePanel ID="UpdatePanel10" runat="server" RenderMode="Inline">
                        <ContentTemplate><asp:Button ID="BtnCancel" runat="server" Text="Cancel" /></ContentTemplate>
                    </asp:UpdatePanel>
                </asp:Panel>
            </ContentTemplate>
        </asp:UpdatePanel>
        <asp:Panel ID="PnlShow" runat="server" />
    </form>
</body>
</html>
