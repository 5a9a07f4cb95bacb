' Declares the server controls of a ticket page as WithEvents fields, so event handlers can attach
' to them with Handles clauses, and holds a few private settings fields. Implementing
' IRequiresSessionState gives the page read-write session state. Field initializers, including the
' byte array and the ApplicationID lookup, run each time an instance is constructed, before the
' empty constructor body.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Web.UI.WebControls
Imports System.DirectoryServices
Imports System.Web.Mail
Imports System.Security.Cryptography
Imports System.Math
Imports System.Web
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Partial Public Class Tickets
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' ASP.NET assigns each of these fields only when a control with the same ID exists on the
    ''' page; otherwise the field stays Nothing.
    ''' </summary>
    Protected WithEvents updateProgressMain As UpdateProgress
    Protected WithEvents lblMessageCaption As Label
    Protected WithEvents panelMessageDrag As Panel
    Protected WithEvents lblMessageMessage As Label
    Protected WithEvents imgMessage As System.Web.UI.WebControls.Image
    Protected WithEvents ButtonOK As Button
    Protected WithEvents panelMessage As Panel
    Protected WithEvents ButtonMessage As Button
    Protected WithEvents ButtonMessage_ModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents lblMessageBusy As Label
    Protected WithEvents panelMessageBusy As Panel
    Protected WithEvents UpdatePanelBusy As UpdatePanel
    Protected WithEvents cmdPopupMessageLog As Button
    Protected WithEvents popupMessageBusy As AjaxControlToolkit.ModalPopupExtender
    ''' <summary>
    ''' System.Web.UI.Timer controls trigger postbacks each time their Interval elapses, so handlers
    ''' on these two run repeatedly while the page stays open.
    ''' </summary>
    Protected WithEvents tmrRefresh As System.Web.UI.Timer
    Protected WithEvents tmrKeepAlive As System.Web.UI.Timer
    Protected WithEvents lblJobTicketsHeader1 As Label
    Protected WithEvents lblSelectTicket As Label
    Protected WithEvents cmbTickets As DropDownList
    Protected WithEvents cmdShowTicket As Button
    Protected WithEvents panelMain As Panel
    Protected WithEvents DropShadowExtender5 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents panelForm As Panel
    Protected WithEvents cmdSubmit As Button
    Protected WithEvents cmdClear As Button
    Protected WithEvents phControls As PlaceHolder
    Protected WithEvents panelTicket As Panel
    Protected WithEvents DropShadowExtender1 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents UpdatePanelMain As UpdatePanel
    Protected WithEvents lblFeedbackHeader As Label
    Protected WithEvents lblFeedbackHeaderID As Label
    Protected WithEvents lblFeedback As Literal
    Protected WithEvents cmdAbort As Button
    Protected WithEvents cmdRefresh As Button
    Protected WithEvents chkRefresh As CheckBox
    Protected WithEvents panelFeedbackButtons As Panel
    Protected WithEvents panelFeedback As Panel
    Protected WithEvents DropShadowExtender2 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents lblHeaderFiles As Label
    Protected WithEvents downloadTemplate As ComponentArt.Web.UI.GridServerTemplate
    Protected WithEvents gridFiles As ComponentArt.Web.UI.DataGrid
    Protected WithEvents panelFiles As Panel
    Protected WithEvents DropShadowExtender3 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents UpdatePanelFeedback As UpdatePanel
    ''' <summary>
    ''' Eight-byte array created per page instance; this class never changes its values after
    ''' construction.
    ''' </summary>
    Private lbtVector As Byte() = {&HF0, &H3, &H2D, &H1D, &H0, &H4C, _
    &HAD, &H3B}
    ''' <summary>
    ''' Set once per instance from A.R.B with a fixed numeric argument, before the constructor body
    ''' runs.
    ''' </summary>
    Private ApplicationID As String = A.R.B(28556)
    ''' <summary>
    ''' These strings start as Nothing until assigned, so any code reading them must handle Nothing.
    ''' </summary>
    Private ApplicationDATA As String
    Private Company As String
    Private LicenseHive As String

    ''' <summary>
    ''' Empty constructor; the field initializers above still run on every instantiation.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
