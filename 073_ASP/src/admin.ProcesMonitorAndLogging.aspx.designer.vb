Partial Public Class Admin
    Inherits System.Web.UI.Page

    '''<summary>
    '''Control txtPMgroupName.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtPMgroupName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control RequiredFieldValidator16.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents RequiredFieldValidator16 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Control ValidatorCalloutExtender26.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ValidatorCalloutExtender26 As Global.AjaxControlToolkit.ValidatorCalloutExtender

    '''<summary>
    '''Control txtPMgroupDescription.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtPMgroupDescription As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control RequiredFieldValidator17.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents RequiredFieldValidator17 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Control ValidatorCalloutExtender27.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ValidatorCalloutExtender27 As Global.AjaxControlToolkit.ValidatorCalloutExtender

    '''<summary>
    '''Control cmbPMgroupCategory.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmbPMgroupCategory As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control imgGroup.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents imgGroup As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Control cmdPMgroupNewOK.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupNewOK As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMgroupNewCancel.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupNewCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control panelPMgroupNew.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panelPMgroupNew As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control DropShadowExtender16.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents DropShadowExtender16 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''Control ModalPopupAddProcesMonitorGroup.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ModalPopupAddProcesMonitorGroup As Global.AjaxControlToolkit.ModalPopupExtender

    '''<summary>
    '''Control panel5.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panel5 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control cmdPMgroupRemoveOK.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupRemoveOK As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMgroupRemoveCancel.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupRemoveCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control panelPMgroupRemove.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panelPMgroupRemove As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control DropShadowExtender17.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents DropShadowExtender17 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''Control ModalPopupExtender1.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ModalPopupExtender1 As Global.AjaxControlToolkit.ModalPopupExtender

    '''<summary>
    '''Control panel6.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panel6 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control txtPMgroupRenameName.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtPMgroupRenameName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control RequiredFieldValidator14.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents RequiredFieldValidator14 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Control ValidatorCalloutExtender23.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ValidatorCalloutExtender23 As Global.AjaxControlToolkit.ValidatorCalloutExtender

    '''<summary>
    '''Control cmdPMgroupRenameOK.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupRenameOK As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMgroupRenameCancel.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupRenameCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control panelPMgroupRename.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panelPMgroupRename As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control DropShadowExtender18.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents DropShadowExtender18 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''Control ModalPopupExtender2.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ModalPopupExtender2 As Global.AjaxControlToolkit.ModalPopupExtender

    '''<summary>
    '''Control listPMservers.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents listPMservers As Global.System.Web.UI.WebControls.ListBox

    '''<summary>
    '''Control cmdPMserverAdd.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMserverAdd As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMserverRemove.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMserverRemove As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMserverEdit.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMserverEdit As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMserverRename.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMserverRename As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control chkPMserverEnabled.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents chkPMserverEnabled As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control listPMgroups.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents listPMgroups As Global.System.Web.UI.WebControls.ListBox

    '''<summary>
    '''Control cmdPMgroupAdd.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupAdd As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMgroupRemove.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupRemove As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMgroupEdit.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupEdit As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMgroupRename.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupRename As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdPMgroupSave.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMgroupSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control listPMgroupsServers.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents listPMgroupsServers As Global.System.Web.UI.WebControls.ListBox

    '''<summary>
    '''Control cmbPMconfigIconSize.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmbPMconfigIconSize As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txtPMconfigNumIcons.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtPMconfigNumIcons As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txtPMupdateTimeout.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtPMupdateTimeout As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control chkPMconfigGroup.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents chkPMconfigGroup As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control cmdPMconfigSave.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdPMconfigSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control UpdatePanelProcesMonitor.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents UpdatePanelProcesMonitor As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Control ProcesMonitorManagement.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ProcesMonitorManagement As Global.ComponentArt.Web.UI.PageView

    '''<summary>
    '''Control panel7.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panel7 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control txtLSnewServerName.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtLSnewServerName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control RequiredFieldValidator7.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents RequiredFieldValidator7 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Control ValidatorCalloutExtender7.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ValidatorCalloutExtender7 As Global.AjaxControlToolkit.ValidatorCalloutExtender

    '''<summary>
    '''Control txtLSnewServerLoggingPath.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtLSnewServerLoggingPath As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control RequiredFieldValidator18.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents RequiredFieldValidator18 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Control ValidatorCalloutExtender28.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ValidatorCalloutExtender28 As Global.AjaxControlToolkit.ValidatorCalloutExtender

    '''<summary>
    '''Control txtLSnewServerUsername.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtLSnewServerUsername As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txtLSnewServerPassword.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents txtLSnewServerPassword As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control cmdLSnewServerOK.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdLSnewServerOK As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdLSnewServerCancel.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdLSnewServerCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control panelLSnewItem.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panelLSnewItem As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control DropShadowExtender19.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents DropShadowExtender19 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''Control ModalPopupAddLoggingServer.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ModalPopupAddLoggingServer As Global.AjaxControlToolkit.ModalPopupExtender

    '''<summary>
    '''Control panel8.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panel8 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control cmdLSremoveItemOK.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdLSremoveItemOK As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control cmdLSremoveItemCancel.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents cmdLSremoveItemCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control panelLSRemoveItem.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents panelLSRemoveItem As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control DropShadowExtender20.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents DropShadowExtender20 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''Control ModalPopupLSremoveItem.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents ModalPopupLSremoveItem As Global.AjaxControlToolkit.ModalPopupExtender

    '''<summary>
    '''Control listLoggingServers.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected WithEvents listLoggingServers As Global.System.Web.UI.WebControls.ListBox

End Class
