' Declares the server-side control fields and a few per-page values for an ASP.NET administration
' page that manages user accounts, their privileges and server lists. The controls come from three
' libraries: standard Web Forms labels, list boxes, check boxes and buttons; ComponentArt
' TabStrip, MultiPage, PageView and Splitter for the tabbed and split layout; and
' AjaxControlToolkit extenders that turn panels into modal dialogs with shadows and validation
' callouts. Each dialog follows the same shape of a drag panel, input boxes with validators, and
' OK and Cancel buttons inside a panel shown by a ModalPopupExtender. Because the class is
' Partial, these fields and any other declarations of Admin form one class, and WithEvents lets
' Handles clauses elsewhere in that class bind to control events.
Imports System.Data.SqlClient

Imports ComponentArt.Web.UI
Imports System.Web
Imports System.Web.Mail
Imports System.ServiceProcess
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit
Imports System.Web.UI.HtmlControls

Imports System.Web.Script.Serialization

Partial Class Admin
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    ''' <summary>
    ''' UpdateProgress shows its content while an asynchronous postback from an UpdatePanel is
    ''' running, so the user sees activity during server round trips.
    ''' </summary>
    Protected WithEvents updateProgressMain As System.Web.UI.UpdateProgress
    ''' <summary>
    ''' The message dialog group that follows has a caption, a message body, an image and an OK
    ''' button, all inside panelMessage, with panelMessageDrag as the part the user can grab to move
    ''' it.
    ''' </summary>
    Protected WithEvents lblMessageCaption As System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents lblMessageMessage As System.Web.UI.WebControls.Label
    Protected WithEvents imgMessage As System.Web.UI.WebControls.Image
    Protected WithEvents ButtonOK As System.Web.UI.WebControls.Button
    Protected WithEvents panelMessage As System.Web.UI.WebControls.Panel
    Protected WithEvents ButtonMessage As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' A ModalPopupExtender shows a panel as a modal dialog over the page; server code can also
    ''' open or close it through its Show and Hide methods after a postback.
    ''' </summary>
    Protected WithEvents ButtonMessage_ModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
    ''' <summary>
    ''' A DropShadowExtender only draws a shadow behind its target panel and has no effect on input
    ''' or events.
    ''' </summary>
    Protected WithEvents DropShadowExtender6 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents lblMainVersion As System.Web.UI.WebControls.Label
    Protected WithEvents tabMain As ComponentArt.Web.UI.TabStrip
    Protected WithEvents ChangePassword1 As System.Web.UI.WebControls.ChangePassword
    Protected WithEvents ChangeAdminPassword As ComponentArt.Web.UI.PageView
    Protected WithEvents panelNewAccountDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents lblNewAccountText As System.Web.UI.WebControls.Label
    Protected WithEvents txtLoginName As System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' A RequiredFieldValidator fails when the box is empty or only whitespace, which stops a blank
    ''' login name from reaching the server handlers.
    ''' </summary>
    Protected WithEvents RequiredFieldValidator1 As System.Web.UI.WebControls.RequiredFieldValidator
    ''' <summary>
    ''' A RegularExpressionValidator passes empty text, so it checks only the format of a non-empty
    ''' name; the required validator above is what rejects blank input.
    ''' </summary>
    Protected WithEvents RegularExpressionValidator2 As System.Web.UI.WebControls.RegularExpressionValidator
    ''' <summary>
    ''' ValidatorCalloutExtender shows a validator's error as a callout beside the input instead of
    ''' inline text, and needs the validator to render no visible text of its own.
    ''' </summary>
    Protected WithEvents ValidatorCalloutExtender2 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents ValidatorCalloutExtender5 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents lblNewAccount As System.Web.UI.WebControls.Label
    Protected WithEvents cmdAccountNewOk As System.Web.UI.WebControls.Button
    Protected WithEvents cmdAccountNewCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelNewAccount As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender1 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents cmdAccountNew_ModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents panelNewPasswordDrag As System.Web.UI.WebControls.Panel
    ''' <summary>
    ''' The new-password dialog collects the password twice; both boxes have required validators
    ''' because the compare validator below skips empty input.
    ''' </summary>
    Protected WithEvents txtNewPassword1 As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator35 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidatorCalloutExtender8 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents txtNewPassword2 As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator2 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidatorCalloutExtender9 As AjaxControlToolkit.ValidatorCalloutExtender
    ''' <summary>
    ''' A CompareValidator checks that one input equals another; with txtNewPassword1 as value "abc"
    ''' and txtNewPassword2 as "abd" it fails, while two empty boxes would pass it and are caught
    ''' only by the required validators.
    ''' </summary>
    Protected WithEvents CompareValidator1 As System.Web.UI.WebControls.CompareValidator
    Protected WithEvents ValidatorCalloutExtender10 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents cmdNewPasswordOk As System.Web.UI.WebControls.Button
    Protected WithEvents cmdNewPasswordCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelNewPassword As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender2 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents cmdAccountChangePassword_ModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
    ''' <summary>
    ''' The remove and save account dialogs carry no inputs, just OK and Cancel buttons, so they act
    ''' as confirmation steps before the action runs.
    ''' </summary>
    Protected WithEvents panelRemoveAccountDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents cmdRemoveAccountOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdRemoveAccountCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelRemoveAccount As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender3 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupRemoveAccount As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents panelSaveAccountDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents cmdAccountSaveOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdAccountSaveCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelSaveAccount As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender4 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupSaveAccount As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents panel9 As System.Web.UI.WebControls.Panel
    ''' <summary>
    ''' The new-server dialog takes one name, guarded by RequiredFieldValidator19 so an empty name
    ''' cannot be submitted.
    ''' </summary>
    Protected WithEvents txtServerNewName As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator19 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidatorCalloutExtender29 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents cmdServerNewOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdServerNewCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelServerNew As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender21 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupExtender3 As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents panel11 As System.Web.UI.WebControls.Panel
    Protected WithEvents cmdServerRemoveOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdServerRemoveCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelServerDelete As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender22 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupExtender4 As AjaxControlToolkit.ModalPopupExtender
    ''' <summary>
    ''' A second tab strip for the account property tabs, separate from tabMain, which drives the
    ''' main page views.
    ''' </summary>
    Protected WithEvents tabMain2 As ComponentArt.Web.UI.TabStrip
    Protected WithEvents lblDaemons As System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents listSecGroups As System.Web.UI.WebControls.ListBox
    ''' <summary>
    ''' Privilege check boxes for the selected account; each is a plain on or off flag and holds no
    ''' value beyond Checked.
    ''' </summary>
    Protected WithEvents chkAllowChangePassword As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowTracking As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowSearch As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowServices As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowControlServices As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkJobTickets As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkMonitor As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkRealtimeLogging As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowProcesMonitor As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowFileManager As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowLinks As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowVault As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowPaymentAnalyze As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAllowCompost As System.Web.UI.WebControls.CheckBox
    Protected WithEvents panelPrivileges As System.Web.UI.WebControls.Panel
    ''' <summary>
    ''' Several property tabs pair a ListBox of entries with a clear button, for example listDaemons
    ''' with cmdClearDaemons and listTickets with cmdClearTickets.
    ''' </summary>
    Protected WithEvents listDaemons As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdClearDaemons As System.Web.UI.WebControls.Button
    Protected WithEvents panelDaemons As System.Web.UI.WebControls.Panel
    Protected WithEvents listServers As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdServersAdd As System.Web.UI.WebControls.Button
    Protected WithEvents cmdServersRemove As System.Web.UI.WebControls.Button
    Protected WithEvents panelServers As System.Web.UI.WebControls.Panel
    Protected WithEvents tabAccountProperties As ComponentArt.Web.UI.PageView
    Protected WithEvents listFlowGroups As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdClearFlowGroups As System.Web.UI.WebControls.Button
    Protected WithEvents tabTracking As ComponentArt.Web.UI.PageView
    Protected WithEvents listTickets As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdClearTickets As System.Web.UI.WebControls.Button
    Protected WithEvents tabTickets As ComponentArt.Web.UI.PageView
    ''' <summary>
    ''' Monitor settings combine a free-text server box with check boxes choosing which columns
    ''' appear.
    ''' </summary>
    Protected WithEvents txtMonitorServers As System.Web.UI.WebControls.TextBox
    Protected WithEvents chkMonitorShowServer As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkMonitorShowDescription As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkMonitorShowWorkflow As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkMonitorShowWorkflowID As System.Web.UI.WebControls.CheckBox
    Protected WithEvents panelMonitor As System.Web.UI.WebControls.Panel
    Protected WithEvents tabMonitor As ComponentArt.Web.UI.PageView
    Protected WithEvents listProcesMonitorServers As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdClearProcesMonitorServers As System.Web.UI.WebControls.Button
    Protected WithEvents chkUserUseGlobalLayout As System.Web.UI.WebControls.CheckBox
    ''' <summary>
    ''' Layout settings for the account: an icon size drop-down, a number-of-icons text box and a
    ''' group-by-category flag, with chkUserUseGlobalLayout as a separate choice.
    ''' </summary>
    Protected WithEvents cmbUserIconSize As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtUserNumIcons As System.Web.UI.WebControls.TextBox
    Protected WithEvents chkUserGroupByCategory As System.Web.UI.WebControls.CheckBox
    Protected WithEvents panelLayout As System.Web.UI.WebControls.Panel
    Protected WithEvents panelLayoutConfiguration As System.Web.UI.WebControls.Panel
    Protected WithEvents tabProcesMonitor As ComponentArt.Web.UI.PageView
    Protected WithEvents listAccountLoggingServers As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdClearLoggingServers As System.Web.UI.WebControls.Button
    Protected WithEvents tabLogging As ComponentArt.Web.UI.PageView
    ''' <summary>
    ''' File manager settings are free text boxes plus a size drop-down and upload or download
    ''' flags; txtFMpassword holds whatever the user types, as a TextBox value posted back with the
    ''' form.
    ''' </summary>
    Protected WithEvents txtFMhomedirectory As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtFMusername As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtFMpassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtFMuploaddirectory As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtFMallowedFiletypes As System.Web.UI.WebControls.TextBox
    Protected WithEvents cmbFMmaxsize As System.Web.UI.WebControls.DropDownList
    Protected WithEvents chkFMallowUpload As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkFMallowDownload As System.Web.UI.WebControls.CheckBox
    Protected WithEvents tabFileManager As ComponentArt.Web.UI.PageView
    Protected WithEvents txtLinks As System.Web.UI.WebControls.TextBox
    Protected WithEvents tabLinks As ComponentArt.Web.UI.PageView
    Protected WithEvents lblPaymentAnalyze As System.Web.UI.WebControls.Label
    Protected WithEvents lblPaymentAnalyzeCompanies As System.Web.UI.WebControls.Label
    Protected WithEvents listPaymentAnalyze As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdClearPaymentAnalyze As System.Web.UI.WebControls.Button
    Protected WithEvents txtPaymentAnalyzeCompanies As System.Web.UI.WebControls.TextBox
    Protected WithEvents tabPA As ComponentArt.Web.UI.PageView
    ''' <summary>
    ''' A ComponentArt MultiPage shows one of its PageView children at a time; the PageViews
    ''' declared above are the account property tabs it switches between.
    ''' </summary>
    Protected WithEvents multiPageAccountTabs As ComponentArt.Web.UI.MultiPage
    Protected WithEvents listUsers As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdAccountNew As System.Web.UI.WebControls.Button
    Protected WithEvents cmdAccountRemove As System.Web.UI.WebControls.Button
    Protected WithEvents cmdAccountSave As System.Web.UI.WebControls.Button
    Protected WithEvents cmdAccountChangePassword As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Account action buttons for the selected entry in listUsers; chkEnable and litAccountInfo
    ''' show the account state, and a Literal renders its text without an enclosing tag.
    ''' </summary>
    Protected WithEvents cmdAccountUnlock As System.Web.UI.WebControls.Button
    Protected WithEvents chkEnable As System.Web.UI.WebControls.CheckBox
    Protected WithEvents litAccountInfo As System.Web.UI.WebControls.Literal
    Protected WithEvents AccountManagement As ComponentArt.Web.UI.PageView
    Protected WithEvents panelNewTicketDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents txtNewTicketName As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator3 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidatorCalloutExtender11 As AjaxControlToolkit.ValidatorCalloutExtender
    ''' <summary>
    ''' As with the login name, this RegularExpressionValidator accepts empty text, so
    ''' RequiredFieldValidator3 is what makes the ticket name mandatory.
    ''' </summary>
    Protected WithEvents RegularExpressionValidator3 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents cmdLSaddItem As System.Web.UI.WebControls.Button
    Protected WithEvents cmdLSremoveItem As System.Web.UI.WebControls.Button
    Protected WithEvents cmdLSeditItem As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' An UpdatePanel re-renders only its own content during a partial postback, so controls
    ''' outside it keep their client state.
    ''' </summary>
    Protected WithEvents updatePanelLoggingManagement As System.Web.UI.UpdatePanel
    Protected WithEvents LoggingManagement As ComponentArt.Web.UI.PageView
    Protected WithEvents MultiPageMain As ComponentArt.Web.UI.MultiPage
    Protected WithEvents panelMainAdmin As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender5 As AjaxControlToolkit.DropShadowExtender
    ''' <summary>
    ''' The outer UpdatePanel wraps the main admin panel, letting most actions on the page run as
    ''' partial postbacks that updateProgressMain reports on.
    ''' </summary>
    Protected WithEvents UpdatePanelMain As System.Web.UI.UpdatePanel
    Protected WithEvents myContent As ComponentArt.Web.UI.SplitterPaneContent
    ''' <summary>
    ''' The Splitter divides the page into panes; myContent is the content of one of those panes.
    ''' </summary>
    Protected WithEvents Splitter1 As ComponentArt.Web.UI.Splitter

#End Region

    ''' <summary>
    ''' A Const member is fixed when the code is built and is shared by every instance, so changing
    ''' it needs a rebuild and affects every request at once.
    ''' </summary>
    Const ENCKEY As String = "ENCRYPTION_KEY_PLACEHOLDER"
    ''' <summary>
    ''' Declared without a size, this array is Nothing until code assigns it, so any use before
    ''' assignment gets a null reference.
    ''' </summary>
    Dim lbtVector() As Byte

    ''' <summary>
    ''' Class-level Dim fields are private to Admin and start as Nothing; ASP.NET creates a new page
    ''' instance for each request, so these values do not survive from one postback to the next
    ''' unless stored elsewhere.
    ''' </summary>
    Dim ApplicationID As String
    Dim ApplicationDATA As String
    Dim Company As String
    Dim LicenseHive As String


End Class
