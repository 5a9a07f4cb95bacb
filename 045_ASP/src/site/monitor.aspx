<%@ Page Inherits="Monitor" AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Monitor</title>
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
            <asp:Button ID="ButtonOK" runat="server" Text="ButtonOK" />
        </asp:Panel>
        <asp:Button ID="ButtonMessage" runat="server" Text="ButtonMessage" />
        <ajaxToolkit:ModalPopupExtender ID="ButtonMessage_ModalPopupExtender" runat="server" TargetControlID="ButtonMessage" PopupControlID="panelMessage" />
        <asp:Timer ID="tmrRefresh" runat="server" Enabled="false" />
        <asp:Image ID="Image1" runat="server" />
        <asp:Label ID="lblHeader" runat="server" />
        <asp:DropDownList ID="cmbServer" runat="server" AutoPostBack="true" />
        <asp:DropDownList ID="cmbDaemon" runat="server" AutoPostBack="true" />
        <asp:CheckBox ID="chkAutoSwitch" runat="server" Text="Auto switch" AutoPostBack="true" />
        <asp:CheckBox ID="chkOk" runat="server" Text="Ok" Checked="true" AutoPostBack="true" />
        <asp:CheckBox ID="chkWarning" runat="server" Text="Warning" Checked="true" AutoPostBack="true" />
        <asp:CheckBox ID="chkError" runat="server" Text="Error" Checked="true" AutoPostBack="true" />
        <asp:Button ID="cmdDismissAll" runat="server" Text="cmdDismissAll" />
        <asp:Button ID="cmdRefresh" runat="server" Text="cmdRefresh" />
        <asp:Button ID="cmdProcesMonitor" runat="server" Text="cmdProcesMonitor" />
        <asp:Literal ID="litMonitor" runat="server" />
        <asp:Button ID="cmdBack" runat="server" Text="cmdBack" />
        <asp:Panel ID="panelProcesMonitor" runat="server" />
        <ComponentArt:ClientTemplate ID="dismissTemplate" runat="server" />
        <ComponentArt:DataGrid ID="gridMonitor" runat="server" AllowPaging="false">
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="colID" Visible="false" />
                        <ComponentArt:GridColumn DataField="colStatus" HeadingText="Status" />
                        <ComponentArt:GridColumn DataField="colMessage" HeadingText="Message" />
                        <ComponentArt:GridColumn DataField="colServer" HeadingText="Server" />
                        <ComponentArt:GridColumn DataField="colDaemon" HeadingText="Daemon" />
                        <ComponentArt:GridColumn DataField="colWorkflow" HeadingText="Workflow" />
                        <ComponentArt:GridColumn DataField="colWorkflowID" HeadingText="ID" />
                        <ComponentArt:GridColumn DataField="colTimestamp" HeadingText="Timestamp" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <ComponentArt:SplitterPaneContent ID="myContent" runat="server" />
        <ComponentArt:Splitter ID="Splitter1" runat="server" />
    </form>
</body>
</html>
