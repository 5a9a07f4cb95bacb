<%@ Page Inherits="Details" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
        <asp:UpdateProgress ID="updateProgressMain" runat="server"><ProgressTemplate></ProgressTemplate></asp:UpdateProgress>
        <asp:Panel ID="panelMessage" runat="server">
            <asp:Panel ID="panelMessageDrag" runat="server">
                <asp:Label ID="lblMessageCaption" runat="server" />
                <asp:Label ID="lblMessageMessage" runat="server" />
            </asp:Panel>
            <asp:Image ID="imgMessage" runat="server" />
            <asp:Button ID="ButtonOK" runat="server" Text="OK" />
        </asp:Panel>
        <asp:Button ID="ButtonMessage" runat="server" Text="Message 1" />
        <ajaxToolkit:ModalPopupExtender ID="ButtonMessage_ModalPopupExtender" runat="server" TargetControlID="ButtonMessage" PopupControlID="panelMessage" />
        <asp:Timer ID="tmrRefresh" runat="server" />
        <asp:DropDownList ID="cmbGroupsDetails" runat="server" />
        <asp:Label ID="lblServer" runat="server" />
        <asp:DropDownList ID="cmbServers" runat="server" />
        <asp:Literal ID="litServer" runat="server" />
        <asp:DropDownList ID="cmbFlowsDetails" runat="server" />
        <asp:CheckBox ID="chkHide" runat="server" Text="Nascondi completi" />
        <asp:Button ID="cmdRefresh" runat="server" Text="Aggiorna" />
        <ComponentArt:ClientTemplate ID="statusTemplate" runat="server" />
        <ComponentArt:ClientTemplate ID="progressTemplate" runat="server" />
        <ComponentArt:DataGrid ID="gridDetails" runat="server">
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="Connection" Visible="false" />
                        <ComponentArt:GridColumn DataField="Group" Visible="false" />
                        <ComponentArt:GridColumn DataField="Status" HeadingText="" />
                        <ComponentArt:GridColumn DataField="ID" HeadingText="ID" />
                        <ComponentArt:GridColumn DataField="Task" HeadingText="Task" />
                        <ComponentArt:GridColumn DataField="Name" HeadingText="Nome" />
                        <ComponentArt:GridColumn DataField="BaseLine" HeadingText="BL" />
                        <ComponentArt:GridColumn DataField="Type" HeadingText="Tipo" />
                        <ComponentArt:GridColumn DataField="RiskLevel" HeadingText="Rischio" />
                        <ComponentArt:GridColumn DataField="Progress" HeadingText="%" />
                        <ComponentArt:GridColumn DataField="ManageStart" HeadingText="Inizio prev." />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <ComponentArt:ClientTemplate ID="jobProgress" runat="server" />
        <ComponentArt:DataGrid ID="gridJobs" runat="server">
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="Group" Visible="false" />
                        <ComponentArt:GridColumn DataField="Connection" Visible="false" />
                        <ComponentArt:GridColumn DataField="ParentID" HeadingText="Parent" />
                        <ComponentArt:GridColumn DataField="Name" HeadingText="Nome" />
                        <ComponentArt:GridColumn DataField="BaseLine" HeadingText="BL" />
                        <ComponentArt:GridColumn DataField="Policy" HeadingText="Policy" />
                        <ComponentArt:GridColumn DataField="Progress" HeadingText="%" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <asp:UpdatePanel ID="updatePanelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <asp:Panel ID="panelMainDetails" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
</asp:Content>
