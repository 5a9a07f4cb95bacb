<%@ Page Inherits="Monitor" AutoEventWireup="false" %>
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
        <asp:Timer ID="tmrRefresh" runat="server" Enabled="false" />
        <asp:Image ID="Image1" runat="server" />
        <asp:Label ID="lblHeader" runat="server" />
        <asp:DropDownList ID="cmbServer" runat="server" AutoPostBack="true" />
        <asp:DropDownList ID="cmbDaemon" runat="server" AutoPostBack="true" />
        <asp:CheckBox ID="chkAutoSwitch" runat="server" AutoPostBack="true" />
        <asp:CheckBox ID="chkOk" runat="server" Checked="true" AutoPostBack="true" />
        <asp:CheckBox ID="chkWarning" runat="server" Checked="true" AutoPostBack="true" />
        <asp:CheckBox ID="chkError" runat="server" Checked="true" AutoPostBack="true" />
        <asp:Button ID="cmdDismissAll" runat="server" />
        <asp:Button ID="cmdRefresh" runat="server" />
        <asp:Button ID="cmdProcesMonitor" runat="server" />
        <asp:Literal ID="litMonitor" runat="server" />
        <asp:Button ID="cmdBack" runat="server" />
        <asp:Panel ID="panelProcesMonitor" runat="server" />
        <ComponentArt:ClientTemplate ID="dismissTemplate" runat="server" />
        <ComponentArt:DataGrid ID="gridMonitor" runat="server" AllowPaging="false">
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="colID" Visible="false" />
                        <ComponentArt:GridColumn DataField="colStatus" />
                        <ComponentArt:GridColumn DataField="colMessage" />
                        <ComponentArt:GridColumn DataField="colServer" />
                        <ComponentArt:GridColumn DataField="colDaemon" />
                        <ComponentArt:GridColumn DataField="colWorkflow" />
                        <ComponentArt:GridColumn DataField="colWorkflowID" />
                        <ComponentArt:GridColumn DataField="colTimestamp" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <ComponentArt:SplitterPaneContent ID="myContent" runat="server" />
        <ComponentArt:Splitter ID="Splitter1" runat="server" />
    </form>
</body>
</html>
