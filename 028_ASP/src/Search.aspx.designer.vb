Partial Public Class Search

    '''<summary>
    '''Control updateProgressMain.
    '''</summary>
    Protected WithEvents updateProgressMain As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''Control lblMessageCaption.
    '''</summary>
    Protected WithEvents lblMessageCaption As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control panelMessageDrag.
    '''</summary>
    Protected WithEvents panelMessageDrag As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control lblMessageMessage.
    '''</summary>
    Protected WithEvents lblMessageMessage As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control imgMessage.
    '''</summary>
    Protected WithEvents imgMessage As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Control ButtonOK.
    '''</summary>
    Protected WithEvents ButtonOK As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control panelMessage.
    '''</summary>
    Protected WithEvents panelMessage As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control ButtonMessage.
    '''</summary>
    Protected WithEvents ButtonMessage As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control ButtonMessage_ModalPopupExtender.
    '''</summary>
    Protected WithEvents ButtonMessage_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender

    '''<summary>
    '''Control tmrRefresh.
    '''</summary>
    Protected WithEvents tmrRefresh As Global.System.Web.UI.Timer

    '''<summary>
    '''Control txtFind.
    '''</summary>
    Protected WithEvents txtFind As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control cmdFind.
    '''</summary>
    Protected WithEvents cmdFind As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control buttonTemplate.
    '''</summary>
    Protected WithEvents buttonTemplate As Global.ComponentArt.Web.UI.ClientTemplate

    '''<summary>
    '''Control gridResult.
    '''</summary>
    Protected WithEvents gridResult As Global.ComponentArt.Web.UI.DataGrid

    '''<summary>
    '''Control panelMainSearch.
    '''</summary>
    Protected WithEvents panelMainSearch As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control DropShadowExtender5.
    '''</summary>
    Protected WithEvents DropShadowExtender5 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''Control lblDaemonDescription.
    '''</summary>
    Protected WithEvents lblDaemonDescription As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''Control lblWorkflowName.
    '''</summary>
    Protected WithEvents lblWorkflowName As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''Control lblInterval.
    '''</summary>
    Protected WithEvents lblInterval As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''Control lblWorkflowType.
    '''</summary>
    Protected WithEvents lblWorkflowType As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''Control lblHotfolder.
    '''</summary>
    Protected WithEvents lblHotfolder As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''Control lblCommands.
    '''</summary>
    Protected WithEvents lblCommands As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control Panel1.
    '''</summary>
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control lblComments.
    '''</summary>
    Protected WithEvents lblComments As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control Panel2.
    '''</summary>
    Protected WithEvents Panel2 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control panelResult.
    '''</summary>
    Protected WithEvents panelResult As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control DropShadowExtender1.
    '''</summary>
    Protected WithEvents DropShadowExtender1 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''Control UpdatePanelMain.
    '''</summary>
    Protected WithEvents UpdatePanelMain As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
