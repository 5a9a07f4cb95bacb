<%@ Page Inherits="FileManager" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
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
        <ajaxToolkit:ModalPopupExtender ID="popupMessageBusy" runat="server" />
        <asp:Label ID="lblHeader2" runat="server" />
        <asp:Panel ID="Panel1" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
        <asp:Label ID="lblMessage" runat="server" />
        <asp:Label ID="lblSelectInfo" runat="server" />
        <asp:Image ID="Image1" runat="server" />
        <asp:ImageButton ID="ibDownload" runat="server" />
        <asp:ImageButton ID="ibRefresh" runat="server" />
        <ComponentArt:TreeView ID="treeview1" runat="server" />
        <asp:Panel ID="panelFileManager" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelTreeview" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <asp:Label ID="lblUploadInfo" runat="server" />
        <asp:Label ID="lblAllowedFiletypes" runat="server" />
        <ajaxToolkit:AjaxFileUpload ID="ajaxFileUpload1" runat="server" />
        <asp:Button ID="cmdRefresh" runat="server" />
        <asp:Panel ID="PanelUpload" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelUpload" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <asp:Panel ID="panelMain" runat="server" />
        <ComponentArt:SplitterPaneContent ID="myContent" runat="server" />
        <ComponentArt:Splitter ID="Splitter1" runat="server" />
</asp:Content>
