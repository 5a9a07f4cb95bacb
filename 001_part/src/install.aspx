<%@ Page Language="C#" AutoEventWireup="false" Inherits="Install" %>
<%@ Register Assembly="AjaxControlToolkit" Namespace="AjaxControlToolkit" TagPrefix="cc1" %>
<html>
<head runat="server">
    <title></title>
    <link href="" />
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <asp:UpdateProgress ID="updateProgressMain" runat="server" DisplayAfter="500">
            <ProgressTemplate>
                <asp:Panel runat="server" Width="100%" Height="100%">
                    <asp:Panel runat="server">
                        <asp:Image runat="server" />
                    </asp:Panel>
                </asp:Panel>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <asp:Panel ID="panelInstall" runat="server" BorderStyle="Solid" BorderWidth="2px" BorderColor="Gray">
                    <asp:Literal ID="litHeader" runat="server" />
                    <asp:Panel ID="panelServer" runat="server">
                        <asp:TextBox ID="txtDatabaseServer" runat="server" Width="150px" />
                        <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="txtDatabaseServer" />
                    </asp:Panel>
                    <asp:Panel ID="panelAuthentication" runat="server">
                        <asp:RadioButtonList ID="optType" runat="server" AutoPostBack="True" RepeatDirection="Horizontal">
                            <asp:ListItem Selected="True" />
                            <asp:ListItem />
                        </asp:RadioButtonList>
                    </asp:Panel>
                    <asp:Panel ID="panelAuthenticationConfig" runat="server" Visible="False">
                        <asp:TextBox ID="txtADdomain" runat="server" Width="150px" />
                        <asp:RequiredFieldValidator ID="reqAD1" runat="server" Enabled="False" ControlToValidate="txtADdomain" />
                        <asp:RadioButtonList ID="optLoginType" runat="server" AutoPostBack="True" RepeatDirection="Horizontal">
                            <asp:ListItem Selected="True" />
                            <asp:ListItem />
                        </asp:RadioButtonList>
                    </asp:Panel>
                    <asp:Panel ID="panelTracking" runat="server">
                        <asp:TextBox ID="txtDatabaseName" runat="server" Width="150px" />
                        <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="txtDatabaseName" />
                        <asp:CheckBox ID="chkUseLogonIdentity" runat="server" AutoPostBack="True" Checked="True" CausesValidation="True" />
                        <asp:Panel ID="panelLogon" runat="server" Visible="False">
                            <asp:TextBox ID="txtUsername" runat="server" Width="150px" />
                            <asp:RequiredFieldValidator ID="valUsername" runat="server" ControlToValidate="txtUsername" Enabled="False" />
                            <asp:TextBox ID="txtPassword" runat="server" TextMode="Password" Width="150px" />
                            <asp:RequiredFieldValidator ID="valPassword" runat="server" ControlToValidate="txtPassword" Enabled="False" />
                            <asp:TextBox ID="txtPasswordVerify" runat="server" TextMode="Password" Width="150px" />
                            <asp:RequiredFieldValidator ID="valPasswordVerify" runat="server" ControlToValidate="txtPasswordVerify" Enabled="False" />
                            <asp:CompareValidator ID="valCompare" runat="server" ControlToCompare="txtPassword" ControlToValidate="txtPasswordVerify" Enabled="False" />
                        </asp:Panel>
                    </asp:Panel>
                    <asp:Panel ID="panelLOG" runat="server">
                        <asp:TextBox ID="txLogDatabaseServer" runat="server" Width="150px" />
                        <asp:TextBox ID="txtLogDatabaseName" runat="server" Width="150px" />
                        <asp:CheckBox ID="chkLogUseLogonIdentity" runat="server" AutoPostBack="True" Checked="True" CausesValidation="True" />
                        <asp:Panel ID="panelLogLogon" runat="server" Visible="False">
                            <asp:TextBox ID="txtLogUsername" runat="server" Width="150px" />
                            <asp:TextBox ID="txtLogPassword" runat="server" TextMode="Password" Width="150px" />
                            <asp:TextBox ID="txtLogPassword2" runat="server" TextMode="Password" Width="150px" />
                        </asp:Panel>
                    </asp:Panel>
                    <asp:Panel ID="panelASP" runat="server">
                        <asp:TextBox ID="txtMembershipDatabase" runat="server" Width="150px" />
                        <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="txtMembershipDatabase" />
                        <asp:CheckBox ID="chkTrustedASP" runat="server" AutoPostBack="True" Checked="True" CausesValidation="True" />
                        <asp:Panel ID="panelLogonASP" runat="server" Visible="False">
                            <asp:TextBox ID="txtUsernameASP" runat="server" Width="150px" />
                            <asp:RequiredFieldValidator ID="valUsernameASP" runat="server" ControlToValidate="txtUsernameASP" Enabled="False" />
                            <asp:TextBox ID="txtPasswordASP" runat="server" TextMode="Password" Width="150px" />
                            <asp:RequiredFieldValidator ID="valPasswordASP" runat="server" ControlToValidate="txtPasswordASP" Enabled="False" />
                            <asp:TextBox ID="txtPasswordVerifyASP" runat="server" TextMode="Password" Width="150px" />
                            <asp:RequiredFieldValidator ID="valPasswordVerifyASP" runat="server" ControlToValidate="txtPasswordVerifyASP" Enabled="False" />
                            <asp:CompareValidator ID="valCompareASP" runat="server" ControlToCompare="txtPasswordASP" ControlToValidate="txtPasswordVerifyASP" Enabled="False" />
                        </asp:Panel>
                    </asp:Panel>
                    <asp:Button ID="cmdSave" runat="server" Width="96px" />
                    <asp:Label ID="lblMessage" runat="server" Text="" ForeColor="Red" />
                    <asp:Button ID="cmdClose" runat="server" Width="96px" Visible="False" CausesValidation="False" />
                </asp:Panel>
                <cc1:DropShadowExtender ID="DropShadowExtender5" runat="server" TargetControlID="panelInstall" Opacity="0.5" />
                <asp:Panel ID="panelDone" runat="server" Visible="False" BorderStyle="Solid" BorderWidth="2px" BorderColor="Gray">
                    <asp:Literal ID="litHeader2" runat="server" />
                    <asp:Label ID="lblMessage2" runat="server" Text="" />
                    <asp:Button ID="cmdContinue" runat="server" Width="96px" Visible="False" CausesValidation="False" />
                </asp:Panel>
                <cc1:DropShadowExtender ID="DropShadowExtender1" runat="server" TargetControlID="panelDone" Opacity="0.5" />
            </ContentTemplate>
        </asp:UpdatePanel>
    </form>
</body>
</html>
