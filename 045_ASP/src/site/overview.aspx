<%@ Page Inherits="Overview" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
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
        <asp:DropDownList ID="cmbGroupsOverview" runat="server" />
        <asp:DropDownList ID="cmbServersOverview" runat="server" />
        <asp:Button ID="cmdRefresh" runat="server" />
        <asp:Timer ID="tmrRefresh" runat="server" />
        <ComponentArt:ClientTemplate ID="statusTemplateOverview" runat="server" />
        <ComponentArt:ClientTemplate ID="progressTemplateOverview" runat="server" />
        <ComponentArt:DataGrid ID="gridOverview" runat="server">
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="colGroup" Visible="false" />
                        <ComponentArt:GridColumn DataField="colServer" Visible="false" />
                        <ComponentArt:GridColumn DataField="colStatus" />
                        <ComponentArt:GridColumn DataField="colServer" />
                        <ComponentArt:GridColumn DataField="colName" />
                        <ComponentArt:GridColumn DataField="colDescription" />
                        <ComponentArt:GridColumn DataField="colProgress" />
                        <ComponentArt:GridColumn DataField="colGroup" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <asp:UpdatePanel ID="updatePanelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <asp:Panel ID="panelMainOverview" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
</asp:Content>
