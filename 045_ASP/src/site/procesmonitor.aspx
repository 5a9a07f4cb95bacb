<%@ Page Inherits="ProcesMonitor" AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title></title>
    <link id="StyleSheetTheme" runat="server" rel="stylesheet" href="" />
    <link id="StyleSheetIcons" runat="server" rel="stylesheet" href="" />
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <asp:Panel ID="panelMessage" runat="server">
            <asp:Panel ID="panelMessageDrag" runat="server">
                <asp:Label ID="lblMessageCaption" runat="server" />
                <asp:Label ID="lblMessageMessage" runat="server" />
            </asp:Panel>
            <asp:Image ID="imgMessage" runat="server" />
            <asp:Button ID="ButtonOK" runat="server" />
        </asp:Panel>
        <asp:Button ID="ButtonMessage" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ButtonMessage_ModalPopupExtender" runat="server" TargetControlID="ButtonMessage" PopupControlID="panelMessage" />
        <asp:Image ID="Image100" runat="server" />
        <asp:Label ID="lblHeader" runat="server" />
        <asp:CheckBox ID="chkAutoSwitch" runat="server" />
        <asp:CheckBox ID="chkOk" runat="server" />
        <asp:CheckBox ID="chkWarning" runat="server" />
        <asp:CheckBox ID="chkError" runat="server" />
        <asp:Button ID="cmdRefresh" runat="server" />
        <asp:Button ID="cmdMonitor" runat="server" />
        <asp:Literal ID="litMonitor" runat="server" />
        <asp:Button ID="cmdBack" runat="server" />
        <asp:Panel ID="panelProcesMonitor" runat="server" />
        <asp:Timer ID="tmrRefresh" runat="server" />
        <asp:PlaceHolder ID="phPMcontrols" runat="server" />
        <asp:UpdatePanel ID="panelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:SplitterPaneContent ID="myContent" runat="server" />
        <ComponentArt:Splitter ID="Splitter1" runat="server" />
    </form>
</body>
</html>
