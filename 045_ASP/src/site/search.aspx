<%@ Page Inherits="Search" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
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
        <asp:Timer ID="tmrRefresh" runat="server" />
        <asp:TextBox ID="txtFind" runat="server" />
        <asp:Button ID="cmdFind" runat="server" />
        <ComponentArt:ClientTemplate ID="buttonTemplate" runat="server" />
        <ComponentArt:DataGrid ID="gridResult" runat="server" AutoPostBackOnSelect="true" />
        <asp:Panel ID="panelMainSearch" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
        <asp:Literal ID="lblDaemonDescription" runat="server" />
        <asp:Literal ID="lblWorkflowName" runat="server" />
        <asp:Literal ID="lblInterval" runat="server" />
        <asp:Literal ID="lblWorkflowType" runat="server" />
        <asp:Literal ID="lblHotfolder" runat="server" />
        <asp:Label ID="lblCommands" runat="server" />
        <asp:Panel ID="Panel1" runat="server" />
        <asp:Label ID="lblComments" runat="server" />
        <asp:Panel ID="Panel2" runat="server" />
        <asp:Panel ID="panelResult" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
</asp:Content>
