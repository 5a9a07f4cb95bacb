<%@ Page Inherits="Tickets" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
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
        <asp:Timer ID="tmrRefresh" runat="server" />
        <asp:Timer ID="tmrKeepAlive" runat="server" />
        <asp:Label ID="lblJobTicketsHeader1" runat="server" />
        <asp:Label ID="lblSelectTicket" runat="server" />
        <asp:DropDownList ID="cmbTickets" runat="server" />
        <asp:Button ID="cmdShowTicket" runat="server" />
        <asp:Panel ID="panelMain" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
        <asp:Panel ID="panelForm" runat="server" />
        <asp:Button ID="cmdSubmit" runat="server" />
        <asp:Button ID="cmdClear" runat="server" />
        <asp:PlaceHolder ID="phControls" runat="server" />
        <asp:Panel ID="panelTicket" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <asp:Label ID="lblFeedbackHeader" runat="server" />
        <asp:Label ID="lblFeedbackHeaderID" runat="server" />
        <asp:Literal ID="lblFeedback" runat="server" />
        <asp:Button ID="cmdAbort" runat="server" />
        <asp:Button ID="cmdRefresh" runat="server" />
        <asp:CheckBox ID="chkRefresh" runat="server" />
        <asp:Panel ID="panelFeedbackButtons" runat="server" />
        <asp:Panel ID="panelFeedback" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender2" runat="server" />
        <asp:Label ID="lblHeaderFiles" runat="server" />
        <ComponentArt:DataGrid ID="gridFiles" runat="server">
            <ServerTemplates>
                <ComponentArt:GridServerTemplate ID="downloadTemplate" runat="server">
                    <Template>
                        <asp:Button ID="cmdDownloadFile" runat="server" />
                    </Template>
                </ComponentArt:GridServerTemplate>
            </ServerTemplates>
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="" />
                        <ComponentArt:GridColumn DataField="" />
                        <ComponentArt:GridColumn DataCellServerTemplateId="downloadTemplate" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <asp:Panel ID="panelFiles" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender3" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelFeedback" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
</asp:Content>
