<%@ Page Inherits="Admin" AutoEventWireup="false" MasterPageFile="~/Main.Master" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender12" runat="server" />
        <asp:TextBox ID="txtNewTicketDescription" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator4" runat="server" ControlToValidate="txtNewTicketDescription" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender13" runat="server" />
        <asp:Button ID="cmdAddTicketOK" runat="server" />
        <asp:Button ID="cmdAddTicketCancel" runat="server" />
        <asp:Panel ID="panelNewTicket" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender7" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupAddTicket" runat="server" />
        <asp:Panel ID="panelCopyTicketDrag" runat="server" />
        <asp:TextBox ID="txtTicketCopyName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator9" runat="server" ControlToValidate="txtTicketCopyName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender14" runat="server" />
        <asp:RegularExpressionValidator ID="RegularExpressionValidator5" runat="server" ControlToValidate="txtTicketCopyName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender15" runat="server" />
        <asp:TextBox ID="txtTicketCopyDescription" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator10" runat="server" ControlToValidate="txtTicketCopyDescription" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender16" runat="server" />
        <asp:Button ID="cmdTicketCopyOK" runat="server" />
        <asp:Button ID="cmdTicketCopyCancel" runat="server" />
        <asp:Panel ID="panelCopyTicket" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender8" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupCopyTicket" runat="server" />
        <asp:Panel ID="panelRenameTicketDrag" runat="server" />
        <asp:TextBox ID="txtRenameTicketName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator8" runat="server" ControlToValidate="txtRenameTicketName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender17" runat="server" />
        <asp:RegularExpressionValidator ID="RegularExpressionValidator4" runat="server" ControlToValidate="txtRenameTicketName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender18" runat="server" />
        <asp:Button ID="cmdRenameTicketOK" runat="server" />
        <asp:Button ID="cmdRenameTicketCancel" runat="server" />
        <asp:Panel ID="panelRenameTicket" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender9" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupRenameTicket" runat="server" />
        <asp:Panel ID="panelRemoveTicketDrag" runat="server" />
        <asp:Button ID="cmdTicketRemoveOK" runat="server" />
        <asp:Button ID="cmdTicketRemoveCancel" runat="server" />
        <asp:Panel ID="panelRemoveTicket" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender10" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupRemoveTicket" runat="server" />
        <asp:Panel ID="panelVariableAddDrag" runat="server" />
        <asp:DropDownList ID="cmbVariableType" runat="server" />
        <asp:TextBox ID="txtVariableName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator5" runat="server" ControlToValidate="txtVariableName" EnableClientScript="false" />
        <asp:RegularExpressionValidator ID="RegularExpressionValidator1" runat="server" ControlToValidate="txtVariableName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender1" runat="server" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender4" runat="server" />
        <asp:TextBox ID="txtVariableWidth" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator11" runat="server" ControlToValidate="txtVariableWidth" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender3" runat="server" />
        <asp:TextBox ID="txtVariableCaption" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator6" runat="server" ControlToValidate="txtVariableCaption" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender6" runat="server" />
        <asp:TextBox ID="txtVariableHelp" runat="server" />
        <asp:RadioButton ID="chkAfterSubmitUnchanged" runat="server" />
        <asp:RadioButton ID="chkAfterSubmitClear" runat="server" />
        <asp:RadioButton ID="chkAfterSubmitReset" runat="server" />
        <asp:RadioButton ID="chkAfterSubmitReload" runat="server" />
        <asp:Panel ID="panel2" runat="server" />
        <asp:CheckBox ID="chkDate" runat="server" />
        <asp:TextBox ID="txtDateFormat" runat="server" />
        <asp:Panel ID="panelDatePicker" runat="server" />
        <asp:CheckBox ID="chkMandatory" runat="server" />
        <asp:TextBox ID="txtMandatoryMessage" runat="server" />
        <asp:Panel ID="panelMandatory" runat="server" />
        <asp:CheckBox ID="chkTextPassword" runat="server" />
        <asp:TextBox ID="txtTextboxDefault" runat="server" />
        <asp:Panel ID="panelTextbox" runat="server" />
        <asp:TextBox ID="txtVariableItems" runat="server" />
        <asp:CheckBox ID="chkMultiSelect" runat="server" />
        <asp:TextBox ID="txtListboxMaxCheckCount" runat="server" />
        <asp:Panel ID="panelListbox" runat="server" />
        <asp:TextBox ID="txtPulldownItems" runat="server" />
        <asp:Panel ID="panelDropdownlist" runat="server" />
        <asp:TextBox ID="txtCheckboxListItems" runat="server" />
        <asp:TextBox ID="txtCheckBoxColumns" runat="server" />
        <asp:TextBox ID="txtPMgroupName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator16" runat="server" ControlToValidate="txtPMgroupName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender26" runat="server" />
        <asp:TextBox ID="txtPMgroupDescription" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator17" runat="server" ControlToValidate="txtPMgroupDescription" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender27" runat="server" />
        <asp:DropDownList ID="cmbPMgroupCategory" runat="server" />
        <asp:Image ID="imgGroup" runat="server" />
        <asp:Button ID="cmdPMgroupNewOK" runat="server" />
        <asp:Button ID="cmdPMgroupNewCancel" runat="server" />
        <asp:Panel ID="panelPMgroupNew" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender16" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupAddProcesMonitorGroup" runat="server" />
        <asp:Panel ID="panel5" runat="server" />
        <asp:Button ID="cmdPMgroupRemoveOK" runat="server" />
        <asp:Button ID="cmdPMgroupRemoveCancel" runat="server" />
        <asp:Panel ID="panelPMgroupRemove" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender17" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupExtender1" runat="server" />
        <asp:Panel ID="panel6" runat="server" />
        <asp:TextBox ID="txtPMgroupRenameName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator14" runat="server" ControlToValidate="txtPMgroupRenameName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender23" runat="server" />
        <asp:Button ID="cmdPMgroupRenameOK" runat="server" />
        <asp:Button ID="cmdPMgroupRenameCancel" runat="server" />
        <asp:Panel ID="panelPMgroupRename" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender18" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupExtender2" runat="server" />
        <asp:ListBox ID="listPMservers" runat="server" />
        <asp:Button ID="cmdPMserverAdd" runat="server" />
        <asp:Button ID="cmdPMserverRemove" runat="server" />
        <asp:Button ID="cmdPMserverEdit" runat="server" />
        <asp:Button ID="cmdPMserverRename" runat="server" />
        <asp:CheckBox ID="chkPMserverEnabled" runat="server" />
        <asp:ListBox ID="listPMgroups" runat="server" />
        <asp:Button ID="cmdPMgroupAdd" runat="server" />
        <asp:Button ID="cmdPMgroupRemove" runat="server" />
        <asp:Button ID="cmdPMgroupEdit" runat="server" />
        <asp:Button ID="cmdPMgroupRename" runat="server" />
        <asp:Button ID="cmdPMgroupSave" runat="server" />
        <asp:ListBox ID="listPMgroupsServers" runat="server" />
        <asp:DropDownList ID="cmbPMconfigIconSize" runat="server" />
        <asp:TextBox ID="txtPMconfigNumIcons" runat="server" />
        <asp:TextBox ID="txtPMupdateTimeout" runat="server" />
        <asp:CheckBox ID="chkPMconfigGroup" runat="server" />
        <asp:Button ID="cmdPMconfigSave" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelProcesMonitor" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:PageView ID="ProcesMonitorManagement" runat="server" />
        <asp:Panel ID="panel7" runat="server" />
        <asp:TextBox ID="txtLSnewServerName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator7" runat="server" ControlToValidate="txtLSnewServerName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender7" runat="server" />
        <asp:TextBox ID="txtLSnewServerLoggingPath" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator18" runat="server" ControlToValidate="txtLSnewServerLoggingPath" EnableClientScript="false" ErrorMessage="Logging Path Value Is Required" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender28" runat="server" />
        <asp:TextBox ID="txtLSnewServerUsername" runat="server" />
        <asp:TextBox ID="txtLSnewServerPassword" runat="server" />
        <asp:Button ID="cmdLSnewServerOK" runat="server" Text="Save" />
        <asp:Button ID="cmdLSnewServerCancel" runat="server" Text="Cancel" />
        <asp:Panel ID="panelLSnewItem" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender19" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupAddLoggingServer" runat="server" />
        <asp:Panel ID="panel8" runat="server" />
        <asp:Button ID="cmdLSremoveItemOK" runat="server" Text="Save" />
        <asp:Button ID="cmdLSremoveItemCancel" runat="server" Text="Cancel" />
        <asp:Panel ID="panelLSRemoveItem" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender20" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupLSremoveItem" runat="server" />
        <asp:ListBox ID="listLoggingServers" runat="server" />
        <asp:UpdateProgress ID="updateProgressMain" runat="server"><ProgressTemplate></ProgressTemplate></asp:UpdateProgress>
        <asp:Panel ID="panelMessage" runat="server">
            <asp:Panel ID="panelMessageDrag" runat="server">
                <asp:Label ID="lblMessageCaption" runat="server" />
                <asp:Label ID="lblMessageMessage" runat="server" />
            </asp:Panel>
            <asp:Image ID="imgMessage" runat="server" />
            <asp:Button ID="ButtonOK" runat="server" Text="Continue" />
        </asp:Panel>
        <asp:Button ID="ButtonMessage" runat="server" Text="Message" />
        <ajaxToolkit:ModalPopupExtender ID="ButtonMessage_ModalPopupExtender" runat="server" TargetControlID="ButtonMessage" PopupControlID="panelMessage" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender6" runat="server" />
        <asp:Label ID="lblMainVersion" runat="server" />
        <ComponentArt:TabStrip ID="tabMain" runat="server" MultiPageId="MultiPageMain" />
        <asp:ChangePassword ID="ChangePassword1" runat="server" />
        <ComponentArt:PageView ID="ChangeAdminPassword" runat="server" />
        <asp:Panel ID="panelNewAccountDrag" runat="server" />
        <asp:Label ID="lblNewAccountText" runat="server" />
        <asp:TextBox ID="txtLoginName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="txtLoginName" EnableClientScript="false" />
        <asp:RegularExpressionValidator ID="RegularExpressionValidator2" runat="server" ControlToValidate="txtLoginName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender2" runat="server" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender5" runat="server" />
        <asp:Label ID="lblNewAccount" runat="server" />
        <asp:Button ID="cmdAccountNewOk" runat="server" />
        <asp:Button ID="cmdAccountNewCancel" runat="server" />
        <asp:Panel ID="panelNewAccount" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender1" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="cmdAccountNew_ModalPopupExtender" runat="server" TargetControlID="cmdAccountNew" />
        <asp:Panel ID="panelNewPasswordDrag" runat="server" />
        <asp:TextBox ID="txtNewPassword1" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator35" runat="server" ControlToValidate="txtNewPassword1" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender8" runat="server" />
        <asp:TextBox ID="txtNewPassword2" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="txtNewPassword2" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender9" runat="server" />
        <asp:CompareValidator ID="CompareValidator1" runat="server" ControlToValidate="txtNewPassword2" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender10" runat="server" />
        <asp:Button ID="cmdNewPasswordOk" runat="server" />
        <asp:Button ID="cmdNewPasswordCancel" runat="server" />
        <asp:Panel ID="panelNewPassword" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender2" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="cmdAccountChangePassword_ModalPopupExtender" runat="server" TargetControlID="cmdAccountChangePassword" />
        <asp:Panel ID="panelRemoveAccountDrag" runat="server" />
        <asp:Button ID="cmdRemoveAccountOK" runat="server" />
        <asp:Button ID="cmdRemoveAccountCancel" runat="server" />
        <asp:Panel ID="panelRemoveAccount" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender3" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupRemoveAccount" runat="server" />
        <asp:Panel ID="panelSaveAccountDrag" runat="server" />
        <asp:Button ID="cmdAccountSaveOK" runat="server" />
        <asp:Button ID="cmdAccountSaveCancel" runat="server" />
        <asp:Panel ID="panelSaveAccount" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender4" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupSaveAccount" runat="server" />
        <asp:Panel ID="panel9" runat="server" />
        <asp:TextBox ID="txtServerNewName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator19" runat="server" ControlToValidate="txtServerNewName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender29" runat="server" />
        <asp:Button ID="cmdServerNewOK" runat="server" />
        <asp:Button ID="cmdServerNewCancel" runat="server" />
        <asp:Panel ID="panelServerNew" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender21" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupExtender3" runat="server" />
        <asp:Panel ID="panel11" runat="server" />
        <asp:Button ID="cmdServerRemoveOK" runat="server" />
        <asp:Button ID="cmdServerRemoveCancel" runat="server" />
        <asp:Panel ID="panelServerDelete" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender22" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupExtender4" runat="server" />
        <ComponentArt:TabStrip ID="tabMain2" runat="server" MultiPageId="multiPageAccountTabs" />
        <asp:Label ID="lblDaemons" runat="server" />
        <asp:Label ID="Label1" runat="server" />
        <asp:ListBox ID="listSecGroups" runat="server" />
        <asp:CheckBox ID="chkAllowChangePassword" runat="server" />
        <asp:CheckBox ID="chkAllowTracking" runat="server" />
        <asp:CheckBox ID="chkAllowSearch" runat="server" />
        <asp:CheckBox ID="chkAllowServices" runat="server" />
        <asp:CheckBox ID="chkAllowControlServices" runat="server" />
        <asp:CheckBox ID="chkJobTickets" runat="server" />
        <asp:CheckBox ID="chkMonitor" runat="server" />
        <asp:CheckBox ID="chkRealtimeLogging" runat="server" />
        <asp:CheckBox ID="chkAllowProcesMonitor" runat="server" />
        <asp:CheckBox ID="chkAllowFileManager" runat="server" />
        <asp:CheckBox ID="chkAllowLinks" runat="server" />
        <asp:CheckBox ID="chkAllowVault" runat="server" />
        <asp:CheckBox ID="chkAllowPaymentAnalyze" runat="server" />
        <asp:CheckBox ID="chkAllowCompost" runat="server" />
        <asp:Panel ID="panelPrivileges" runat="server" />
        <asp:ListBox ID="listDaemons" runat="server" />
        <asp:Button ID="cmdClearDaemons" runat="server" />
        <asp:Panel ID="panelDaemons" runat="server" />
        <asp:ListBox ID="listServers" runat="server" />
        <asp:Button ID="cmdServersAdd" runat="server" />
        <asp:Button ID="cmdServersRemove" runat="server" />
        <asp:Panel ID="panelServers" runat="server" />
        <ComponentArt:PageView ID="tabAccountProperties" runat="server" />
        <asp:ListBox ID="listFlowGroups" runat="server" />
        <asp:Button ID="cmdClearFlowGroups" runat="server" />
        <ComponentArt:PageView ID="tabTracking" runat="server" />
        <asp:ListBox ID="listTickets" runat="server" />
        <asp:Button ID="cmdClearTickets" runat="server" />
        <ComponentArt:PageView ID="tabTickets" runat="server" />
        <asp:TextBox ID="txtMonitorServers" runat="server" />
        <asp:CheckBox ID="chkMonitorShowServer" runat="server" />
        <asp:CheckBox ID="chkMonitorShowDescription" runat="server" />
        <asp:CheckBox ID="chkMonitorShowWorkflow" runat="server" />
        <asp:CheckBox ID="chkMonitorShowWorkflowID" runat="server" />
        <asp:Panel ID="panelMonitor" runat="server" />
        <ComponentArt:PageView ID="tabMonitor" runat="server" />
        <asp:ListBox ID="listProcesMonitorServers" runat="server" />
        <asp:Button ID="cmdClearProcesMonitorServers" runat="server" />
        <asp:CheckBox ID="chkUserUseGlobalLayout" runat="server" />
        <asp:DropDownList ID="cmbUserIconSize" runat="server" />
        <asp:TextBox ID="txtUserNumIcons" runat="server" />
        <asp:CheckBox ID="chkUserGroupByCategory" runat="server" />
        <asp:Panel ID="panelLayout" runat="server" />
        <asp:Panel ID="panelLayoutConfiguration" runat="server" />
        <ComponentArt:PageView ID="tabProcesMonitor" runat="server" />
        <asp:ListBox ID="listAccountLoggingServers" runat="server" />
        <asp:Button ID="cmdClearLoggingServers" runat="server" Text="Clear List" />
        <ComponentArt:PageView ID="tabLogging" runat="server" />
        <asp:TextBox ID="txtFMhomedirectory" runat="server" />
        <asp:TextBox ID="txtFMusername" runat="server" />
        <asp:TextBox ID="txtFMpassword" runat="server" />
        <asp:TextBox ID="txtFMuploaddirectory" runat="server" />
        <asp:TextBox ID="txtFMallowedFiletypes" runat="server" />
        <asp:DropDownList ID="cmbFMmaxsize" runat="server" />
        <asp:CheckBox ID="chkFMallowUpload" runat="server" Text="Allow upload" />
        <asp:CheckBox ID="chkFMallowDownload" runat="server" Text="Show download links" />
        <ComponentArt:PageView ID="tabFileManager" runat="server" />
        <asp:TextBox ID="txtLinks" runat="server" />
        <ComponentArt:PageView ID="tabLinks" runat="server" />
        <asp:Label ID="lblPaymentAnalyze" runat="server" />
        <asp:Label ID="lblPaymentAnalyzeCompanies" runat="server" />
        <asp:ListBox ID="listPaymentAnalyze" runat="server" />
        <asp:Button ID="cmdClearPaymentAnalyze" runat="server" Text="Clear List" />
        <asp:TextBox ID="txtPaymentAnalyzeCompanies" runat="server" />
        <ComponentArt:PageView ID="tabPA" runat="server" />
        <ComponentArt:MultiPage ID="multiPageAccountTabs" runat="server" />
        <asp:ListBox ID="listUsers" runat="server" />
        <asp:Button ID="cmdAccountNew" runat="server" Text="Add" />
        <asp:Button ID="cmdAccountRemove" runat="server" Text="Delete" />
        <asp:Button ID="cmdAccountSave" runat="server" Text="Save" />
        <asp:Button ID="cmdAccountChangePassword" runat="server" Text="Change password" />
        <asp:Button ID="cmdAccountUnlock" runat="server" Text="Unlock" />
        <asp:CheckBox ID="chkEnable" runat="server" Text="Enable account.   " />
        <asp:Literal ID="litAccountInfo" runat="server" />
        <ComponentArt:PageView ID="AccountManagement" runat="server" />
        <asp:Panel ID="panelNewTicketDrag" runat="server" />
        <asp:TextBox ID="txtNewTicketName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="txtNewTicketName" EnableClientScript="false" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender11" runat="server" />
        <asp:RegularExpressionValidator ID="RegularExpressionValidator3" runat="server" ControlToValidate="txtNewTicketName" EnableClientScript="false" />
        <asp:Button ID="cmdLSaddItem" runat="server" Text="New" />
        <asp:Button ID="cmdLSremoveItem" runat="server" Text="Remove" />
        <asp:Button ID="cmdLSeditItem" runat="server" Text="Edit" />
        <asp:UpdatePanel ID="updatePanelLoggingManagement" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:PageView ID="LoggingManagement" runat="server" />
        <ComponentArt:MultiPage ID="MultiPageMain" runat="server" />
        <asp:Panel ID="panelMainAdmin" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender5" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelMain" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:SplitterPaneContent ID="myContent" runat="server" />
        <ComponentArt:Splitter ID="Splitter1" runat="server" />
        <asp:TextBox ID="txtCheckBoxMaxCheckedCount" runat="server" />
        <asp:CheckBox ID="chkCheckBoxHideCheckallButtons" runat="server" />
        <asp:Panel ID="panelCheckboxList" runat="server" />
        <asp:TextBox ID="txtTextareaCols" runat="server" />
        <asp:TextBox ID="txtTextareaRows" runat="server" />
        <asp:TextBox ID="txtTextAreaText" runat="server" />
        <asp:Panel ID="panelTextarea" runat="server" />
        <asp:CheckBox ID="chkFileUploadAllowMulti" runat="server" />
        <asp:CheckBox ID="chkFileUploadZIP" runat="server" />
        <asp:Panel ID="panelFileUpload" runat="server" />
        <asp:Button ID="cmdVariableAddOK" runat="server" />
        <asp:Button ID="cmdVariableAddCancel" runat="server" />
        <asp:Panel ID="panelVariableAdd" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender11" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupVariableAdd" runat="server" />
        <asp:Panel ID="panelVariableRemoveDrag" runat="server" />
        <asp:Button ID="cmdVariableRemoveOK" runat="server" />
        <asp:Button ID="cmdVariableRemoveCancel" runat="server" />
        <asp:Panel ID="panelVariableRemove" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender12" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupVariableRemove" runat="server" />
        <asp:ListBox ID="lbTickets" runat="server" />
        <asp:Button ID="cmdTicketAdd" runat="server" />
        <asp:Button ID="cmdTicketRemove" runat="server" />
        <asp:Button ID="cmdTicketEdit" runat="server" />
        <asp:Button ID="cmdTicketRename" runat="server" />
        <asp:Button ID="cmdTicketCopy" runat="server" />
        <asp:CheckBox ID="chkTicketEnabled" runat="server" />
        <asp:CheckBox ID="chkTicketInteractive" runat="server" />
        <asp:ListBox ID="lbVariables" runat="server" />
        <asp:Button ID="cmdVariableAdd" runat="server" />
        <asp:Button ID="cmdVariableRemove" runat="server" />
        <asp:Button ID="cmdVariableEdit" runat="server" />
        <asp:Button ID="cmdVariableSort" runat="server" />
        <asp:Button ID="cmdVariablesMoveUP" runat="server" />
        <asp:Button ID="cmdVariablesMoveDOWN" runat="server" />
        <asp:UpdatePanel ID="UpdatePanelTickets" runat="server" UpdateMode="Conditional"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
        <ComponentArt:PageView ID="TicketManagement" runat="server" />
        <asp:Panel ID="panelNewProcesMonitorServerDrag" runat="server" />
        <asp:TextBox ID="txtPMserverNewName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator12" runat="server" ControlToValidate="txtPMserverNewName" EnableClientScript="false" ErrorMessage="*" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender22" runat="server" />
        <asp:TextBox ID="txtPMserverNewDescription" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator13" runat="server" ControlToValidate="txtPMserverNewDescription" EnableClientScript="false" ErrorMessage="*" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender24" runat="server" />
        <asp:DropDownList ID="cmbPMserverType" runat="server" />
        <asp:Image ID="imgCategory" runat="server" />
        <asp:Button ID="cmdPMserverNewOK" runat="server" Text="Yes" />
        <asp:Button ID="cmdPMserverNewCancel" runat="server" Text="No" />
        <asp:Panel ID="panelNewProcesMonitorServer" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender13" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupAddProcesMonitorServer" runat="server" />
        <asp:Panel ID="panelPMserverRemoveDrag" runat="server" />
        <asp:Button ID="cmdPMserverRemoveOK" runat="server" Text="Yes" />
        <asp:Button ID="cmdPMserverRemoveCancel" runat="server" Text="No" />
        <asp:Panel ID="panelPMserverRemove" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender14" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="HideModalPopupRemovePMserver" runat="server" />
        <asp:Panel ID="panelPMserverRenameDrag" runat="server" />
        <asp:TextBox ID="txtPMserverNameRename" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator15" runat="server" ControlToValidate="txtPMserverNameRename" EnableClientScript="false" ErrorMessage="*" />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender25" runat="server" />
        <asp:Button ID="cmdPMserverRenameOK" runat="server" />
        <asp:Button ID="cmdPMserverRenameCancel" runat="server" />
        <asp:Panel ID="panelPMserverRename" runat="server" />
        <ajaxToolkit:DropShadowExtender ID="DropShadowExtender15" runat="server" />
        <ajaxToolkit:ModalPopupExtender ID="ModalPopupPMserverRename" runat="server" />
        <asp:Panel ID="panel4" runat="server" />
</asp:Content>
