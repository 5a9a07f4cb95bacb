<%@ Page Inherits="DatabaseError" AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title></title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <asp:Panel ID="panelMessage" runat="server">
            <asp:Panel ID="panelMessageDrag" runat="server">
                <asp:Label ID="lblTitle" runat="server" />
            </asp:Panel>
            <p><%= Session["ErrorMessage"] %></p>
            <asp:Image ID="imgMessage" runat="server" />
            <asp:Button ID="ButtonOK" runat="server" />
        </asp:Panel>
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" TargetControlID="panelMessage" />
        <asp:Button ID="ButtonMessage" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="modalPopupMessage" runat="server" TargetControlID="ButtonMessage" PopupControlID="panelMessage" />
    </form>
</body>
</html>
