<%@ Page Inherits="Services" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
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
        <ComponentArt:ClientTemplate ID="statusTemplate" runat="server" />
        <ComponentArt:DataGrid ID="gridServices" runat="server" AutoPostBackOnSelect="true" AllowPaging="false">
            <ServerTemplates>
                <ComponentArt:GridServerTemplate ID="commandTemplate" runat="server">
                    <Template>
                        <asp:LinkButton ID="btnStart" runat="server" CommandName="Start" />
                        <asp:LinkButton ID="btnStop" runat="server" CommandName="Stop" />
                        <asp:LinkButton ID="btnRestart" runat="server" CommandName="Restart" />
                    </Template>
                </ComponentArt:GridServerTemplate>
            </ServerTemplates>
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="ServiceName" Visible="false" />
                        <ComponentArt:GridColumn DataField="Status" Visible="false" />
                        <ComponentArt:GridColumn DataField="Status" />
                        <ComponentArt:GridColumn DataField="KeyField" />
                        <ComponentArt:GridColumn DataField="Description" />
                        <ComponentArt:GridColumn DataCellServerTemplateId="commandTemplate" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <asp:Panel ID="panelMainDaemons1" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
        <ComponentArt:ClientTemplate ID="statusTemplate2" runat="server" />
        <ComponentArt:DataGrid ID="gridServices2" runat="server" AutoPostBackOnSelect="true" AllowPaging="false">
            <ServerTemplates>
                <ComponentArt:GridServerTemplate ID="commandTemplate2" runat="server">
                    <Template>
                        <asp:LinkButton ID="btnStart" runat="server" CommandName="Start" />
                        <asp:LinkButton ID="btnStop" runat="server" CommandName="Stop" />
                        <asp:LinkButton ID="btnRestart" runat="server" CommandName="Restart" />
                    </Template>
                </ComponentArt:GridServerTemplate>
            </ServerTemplates>
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="ServiceName" Visible="false" />
                        <ComponentArt:GridColumn DataField="Status" Visible="false" />
                        <ComponentArt:GridColumn DataField="Status" />
                        <ComponentArt:GridColumn DataField="KeyField" />
                        <ComponentArt:GridColumn DataField="Description" />
                        <ComponentArt:GridColumn DataCellServerTemplateId="commandTemplate2" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <asp:Panel ID="panelMainDaemons2" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender2" runat="server" />
        <ComponentArt:ClientTemplate ID="statusTemplate3" runat="server" />
        <ComponentArt:DataGrid ID="gridServices3" runat="server" AutoPostBackOnSelect="true" AllowPaging="false">
            <ServerTemplates>
                <ComponentArt:GridServerTemplate ID="commandTemplate3" runat="server">
                    <Template>
                        <asp:LinkButton ID="btnStart" runat="server" CommandName="Start" />
                        <asp:LinkButton ID="btnStop" runat="server" CommandName="Stop" />
                        <asp:LinkButton ID="btnRestart" runat="server" CommandName="Restart" />
                    </Template>
                </ComponentArt:GridServerTemplate>
            </ServerTemplates>
            <Levels>
                <ComponentArt:GridLevel>
                    <Columns>
                        <ComponentArt:GridColumn DataField="ServiceName" Visible="false" />
                        <ComponentArt:GridColumn DataField="Status" Visible="false" />
                        <ComponentArt:GridColumn DataField="Status" />
                        <ComponentArt:GridColumn DataField="KeyField" />
                        <ComponentArt:GridColumn DataField="Description" />
                        <ComponentArt:GridColumn DataCellServerTemplateId="commandTemplate3" />
                    </Columns>
                </ComponentArt:GridLevel>
            </Levels>
        </ComponentArt:DataGrid>
        <asp:Panel ID="panelMainDaemons3" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender3" runat="server" />
        <asp:Button ID="cmdRefresh" runat="server" />
        <asp:DropDownList ID="cmbFilter" runat="server" AutoPostBack="true">
            <asp:ListItem Value="All" Text="" />
            <asp:ListItem Value="Detail" Text="" />
            <asp:ListItem Value="Table" Text="" />
            <asp:ListItem Value="Row" Text="" />
            <asp:ListItem Value="Item" Text="" />
        </asp:DropDownList>
        <asp:Label ID="lblDaemon" runat="server" />
        <asp:Literal ID="lblDaemonLog" runat="server" />
        <asp:Panel ID="Panel1" runat="server" />
        <asp:Panel ID="panelLogging" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
</asp:Content>
