<%@ Page Inherits="PaymentAnalyze" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
        <asp:Button ID="cmdRemoveBGC" runat="server" Text="cmdRemoveBGC" />
        <asp:Button ID="cmdDownloadReport" runat="server" Text="cmdDownloadReport" />
        <asp:Label ID="lblReportHeader" runat="server" />
        <asp:Label ID="lblQuickSelectBGC" runat="server" />
        <asp:DropDownList ID="cmbQuickSelectBGC" runat="server" />
        <asp:Label ID="lblSearchBGC" runat="server" />
        <asp:TextBox ID="txtMasterFindBGC" runat="server" />
        <asp:Button ID="cmdMasterFindBGC" runat="server" Text="cmdMasterFindBGC" />
        <asp:Panel ID="panelFindBGC" runat="server" />
        <asp:Panel ID="panelTBbgc" runat="server" />
        <asp:PlaceHolder ID="phReport" runat="server" />
        <ComponentArt:DataGrid ID="gridFNS" runat="server" />
        <asp:Panel ID="panelViewReportContents" runat="server" />
        <asp:Panel ID="panelViewReport" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender2" runat="server" />
        <asp:Panel ID="panelRequestReportBGC" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender1" runat="server" />
        <asp:Label ID="lblReportNordeaHeader" runat="server" />
        <asp:DropDownList ID="cmbCompanyNordea" runat="server" />
        <asp:Label ID="lblFileNordea" runat="server" />
        <asp:DropDownList ID="cmbFilesNordea" runat="server" />
        <asp:Button ID="cmdRemoveNORDEA" runat="server" Text="cmdRemoveNORDEA" />
        <asp:Button ID="cmdDownloadReportNordea" runat="server" Text="cmdDownloadReportNordea" />
        <asp:Label ID="lblReportHeaderNordea" runat="server" />
        <asp:Label ID="lblQuickSelectNordea" runat="server" />
        <asp:DropDownList ID="cmbQuickSelectNORDEA" runat="server" />
        <asp:Label ID="lblSearchNORDEA" runat="server" />
        <asp:TextBox ID="txtMasterFindNORDEA" runat="server" />
        <asp:Button ID="cmdMasterFindNORDEA" runat="server" Text="cmdMasterFindNORDEA" />
        <asp:Panel ID="panelFindNORDEA" runat="server" />
        <asp:Panel ID="panelTBnordea" runat="server" />
        <asp:PlaceHolder ID="phReportNordea" runat="server" />
        <ComponentArt:DataGrid ID="gridFNSnordea" runat="server" />
        <asp:Panel ID="panel2" runat="server" />
        <asp:Panel ID="panelViewReportNordea" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender3" runat="server" />
        <asp:Panel ID="panelRequestReportNordea" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender4" runat="server" />
        <asp:Label ID="lblReportSUSheader" runat="server" />
        <asp:DropDownList ID="cmbCompanySUS" runat="server" />
        <asp:DropDownList ID="cmbFilesSUS" runat="server" />
        <asp:Button ID="cmdRemoveSUS" runat="server" Text="cmdRemoveSUS" />
        <asp:Button ID="cmdDownloadReportSUS" runat="server" Text="cmdDownloadReportSUS" />
        <asp:Label ID="lblReportHeaderSUS" runat="server" />
        <asp:Label ID="lblQuickSelectSUS" runat="server" />
        <asp:DropDownList ID="cmbQuickSelectSUS" runat="server" />
        <asp:TextBox ID="txtMasterFindSUS" runat="server" />
        <asp:Button ID="cmdMasterFindSUS" runat="server" Text="cmdMasterFindSUS" />
        <asp:Panel ID="panelFindSUS" runat="server" />
        <asp:Panel ID="panelTBsus" runat="server" />
        <asp:PlaceHolder ID="phReportSUS" runat="server" />
        <asp:Panel ID="panel5" runat="server" />
        <asp:Panel ID="panelViewReportSUS" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender6" runat="server" />
        <asp:Panel ID="panelRequestReportSUS" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender7" runat="server" />
        <asp:Label ID="lblReportBGMAXheader" runat="server" />
        <asp:DropDownList ID="cmbCompanyBGMAX" runat="server" />
        <asp:DropDownList ID="cmbFilesBGMAX" runat="server" />
        <asp:Button ID="cmdRemoveBGMAX" runat="server" Text="cmdRemoveBGMAX" />
        <asp:Button ID="cmdDownloadReportBGMAX" runat="server" Text="cmdDownloadReportBGMAX" />
        <asp:Label ID="lblReportHeaderBGMAX" runat="server" />
        <asp:Label ID="lblQuickSelectBGMAXname" runat="server" />
        <asp:DropDownList ID="cmbQuickSelectBGMAXname" runat="server" />
        <asp:TextBox ID="txtMasterFindBGMAX" runat="server" />
        <asp:Label ID="lblStatus" runat="server" />
        <asp:Panel ID="panelStatus" runat="server" />
        <asp:Button ID="cmdPopupStatus" runat="server" Text="cmdPopupStatus" />
        <ajaxToolkit:ModalPopupExtender ID="cmdPopupStatus_ModalPopupExtender" runat="server" TargetControlID="cmdPopupStatus" />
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
        <asp:Label ID="lblVersion" runat="server" />
        <asp:Label ID="lblSelectType" runat="server" />
        <asp:DropDownList ID="cmbType" runat="server" />
        <asp:Button ID="cmdRefresh" runat="server" Text="cmdRefresh" />
        <asp:Panel ID="panelMainOptions" runat="server" />
        <asp:Panel ID="panelMain" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
        <asp:Label ID="lblReportBGCheader" runat="server" />
        <asp:DropDownList ID="cmbCompanyBGC" runat="server" />
        <asp:Label ID="lblBGCpaymentDate" runat="server" />
        <asp:DropDownList ID="cmbPaymentDate" runat="server" />
        <asp:Label ID="lblBGCfile" runat="server" />
        <asp:DropDownList ID="cmbFilesBGC" runat="server" />
        <asp:Button ID="cmdMasterFindBGMAX" runat="server" Text="cmdMasterFindBGMAX" />
        <asp:Panel ID="panelFindBGMAX" runat="server" />
        <asp:Panel ID="panelTBbgmax" runat="server" />
        <asp:PlaceHolder ID="phReportBGMAX" runat="server" />
        <asp:Panel ID="panelReportBGMAX" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender8" runat="server" />
        <asp:Panel ID="panelRequestReportBGMAX" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender9" runat="server" />
        <asp:Label ID="lblReportTOTALINheader" runat="server" />
        <asp:Button ID="cmdRemoveTOTALIN" runat="server" Text="cmdRemoveTOTALIN" />
        <asp:Label ID="lblReportHeaderTOTALIN" runat="server" />
        <asp:Label ID="lblQuickSelectTOTALINname" runat="server" />
        <asp:DropDownList ID="cmbQuickSelectTOTALINname" runat="server" />
        <asp:TextBox ID="txtMasterFindTOTALIN" runat="server" />
        <asp:Button ID="cmdMasterFindTOTALIN" runat="server" Text="cmdMasterFindTOTALIN" />
        <asp:Panel ID="panelFindTOTALIN" runat="server" />
        <asp:Panel ID="panelTBtotalin" runat="server" />
        <asp:PlaceHolder ID="phReportTOTALIN" runat="server" />
        <asp:Panel ID="panelReportTOTALIN" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender10" runat="server" />
        <asp:Panel ID="panelRequestReportTOTALIN" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender11" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <asp:Panel ID="panelViewReportBGMAX" runat="server" />
        <asp:DropDownList ID="cmbCompanyTOTALIN" runat="server" />
        <asp:DropDownList ID="cmbFilesTOTALIN" runat="server" />
        <asp:Button ID="cmdDownloadReportTOTALIN" runat="server" Text="cmdDownloadReportTOTALIN" />
        <asp:Panel ID="panelViewReportTOTALIN" runat="server" />
</asp:Content>
