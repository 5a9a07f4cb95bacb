<%@ Page Inherits="Logging" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
        <asp:UpdateProgress ID="updateProgressMain" runat="server"><ProgressTemplate></ProgressTemplate></asp:UpdateProgress>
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
        <asp:Panel ID="panelMessageBusy" runat="server">
            <asp:Label ID="lblMessageBusy" runat="server" />
        </asp:Panel>
        <asp:UpdatePanel ID="UpdatePanelBusy" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <asp:Button ID="cmdPopupMessageLog" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="popupMessageBusy" runat="server" TargetControlID="cmdPopupMessageLog" PopupControlID="panelMessageBusy" />
        <asp:Label ID="lblHeader2" runat="server" />
        <asp:Panel ID="panelLogging" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
        <asp:DropDownList ID="cmbServers" runat="server" AutoPostBack="true" />
        <asp:TextBox ID="txtSearch" runat="server" />
        <asp:Button ID="cmdFind" runat="server" />
        <asp:Button ID="cmdFindNext" runat="server" />
        <asp:DropDownList ID="cmbFilter" runat="server" AutoPostBack="true">
            <asp:ListItem Value="" Text="" />
            <asp:ListItem Value="ERROR" Text="" />
            <asp:ListItem Value="WARNING" Text="" />
        </asp:DropDownList>
        <asp:DropDownList ID="cmbFontSize" runat="server" AutoPostBack="true">
            <asp:ListItem Value="Smaller" Text="" />
            <asp:ListItem Value="Small" Text="" />
            <asp:ListItem Value="Medium" Text="" />
            <asp:ListItem Value="Larger" Text="" />
        </asp:DropDownList>
        <asp:CheckBox ID="chkCompleteFile" runat="server" AutoPostBack="true" />
        <asp:CheckBox ID="chkRefresh" runat="server" AutoPostBack="true" />
        <asp:Button ID="cmdRefreshFiles" runat="server" />
        <asp:Button ID="cmdRefreshLog" runat="server" />
        <asp:UpdatePanel ID="UpdatePanel1" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:TreeView ID="treeview1" runat="server" />
        <asp:Panel ID="panelFileManager" runat="server" />
        <asp:Panel ID="panelMain" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelTreeview" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:SplitterPaneContent ID="TreeviewContent" runat="server" />
        <asp:Timer ID="tmrRefresh" runat="server" Enabled="false" />
        <asp:Literal ID="lblDaemonLog" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelLog" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:SplitterPaneContent ID="logContent" runat="server" />
        <ComponentArt:Splitter ID="Splitter1" runat="server" />
</asp:Content>
