' Declares the server-side fields of an ASP.NET page, which the page framework fills from controls
' with matching IDs in the page's markup. The controls form three groups: a status panel and a
' message panel, each shown with an AjaxControlToolkit ModalPopupExtender; a type selector with a
' refresh button; and company, payment-date and file dropdown lists. Implementing
' IRequiresSessionState gives the page read and write access to session state. The private string
' fields start empty on each request, except ApplicationID, which is set when the page object is
' built.
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports ComponentArt.Web.UI

Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and each field name must match a
    ''' control ID in the markup or it stays Nothing.
    ''' </summary>
    Protected WithEvents lblStatus As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelStatus As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents cmdPopupStatus As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdPopupStatus_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents lblMessageCaption As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageDrag As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents lblMessageMessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents imgMessage As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ButtonOK As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelMessage As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents ButtonMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ButtonMessage_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents lblVersion As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblSelectType As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmbType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents cmdRefresh As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelMainOptions As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents panelMain As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender5 As Global.AjaxControlToolkit.DropShadowExtender
    Protected WithEvents lblReportBGCheader As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmbCompanyBGC As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents lblBGCpaymentDate As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmbPaymentDate As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents lblBGCfile As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmbFilesBGC As Global.System.Web.UI.WebControls.DropDownList

    ' Placeholder initialization vector; supply the real 8-byte value from secure configuration.
    Private lbtVector() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
    ''' <summary>
    ''' ASP.NET builds a new page object for each request, so this initializer runs again on every
    ''' request.
    ''' </summary>
    Private ApplicationID As String = A.H.B(33282)
    ''' <summary>
    ''' Like Company and LicenseHive, this has no initializer and holds Nothing until code assigns
    ''' it.
    ''' </summary>
    Private ApplicationDATA As String
    Private Company As String
    Private LicenseHive As String

    ''' <summary>
    ''' The empty body still runs the field initializers above before the page lifecycle begins.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
