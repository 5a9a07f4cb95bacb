' Prepares the payment analysis page on each load. It first gates access on a cached license flag,
' an authenticated user, and on the first request a second license check plus a session value. On
' that first request it fills the type drop-down from session data and wires client-side script
' onto the find buttons and selection lists. On postbacks it instead rebuilds one stored report
' from view state into its placeholder and hides the status popup. Session state carries the
' license flag, the refusal message and the type lists that drive these steps.
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports ComponentArt.Web.UI
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Configuration

Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Controls for the BGMAX and TOTALIN sections, which Page_Load wires with client-click script
    ''' or fills with a restored report.
    ''' </summary>
    Protected WithEvents cmdMasterFindBGMAX As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelFindBGMAX As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents panelTBbgmax As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents phReportBGMAX As Global.System.Web.UI.WebControls.PlaceHolder
    Protected WithEvents panelReportBGMAX As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender8 As Global.AjaxControlToolkit.DropShadowExtender
    Protected WithEvents panelRequestReportBGMAX As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender9 As Global.AjaxControlToolkit.DropShadowExtender
    Protected WithEvents lblReportTOTALINheader As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmdRemoveTOTALIN As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblReportHeaderTOTALIN As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblQuickSelectTOTALINname As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmbQuickSelectTOTALINname As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtMasterFindTOTALIN As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents cmdMasterFindTOTALIN As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelFindTOTALIN As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents panelTBtotalin As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents phReportTOTALIN As Global.System.Web.UI.WebControls.PlaceHolder
    Protected WithEvents panelReportTOTALIN As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender10 As Global.AjaxControlToolkit.DropShadowExtender
    Protected WithEvents panelRequestReportTOTALIN As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender11 As Global.AjaxControlToolkit.DropShadowExtender
    Protected WithEvents UpdatePanelMain As Global.System.Web.UI.UpdatePanel

    ''' <summary>
    ''' Checks run in a fixed order: cached license, authentication, then on the first request only
    ''' the page license and session value; each failure stores its own message under the same
    ''' session key before redirecting.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' 2017.06.09
            ' Test på lisens i denne app, da ikke alle som skal ha påloggingsbruker skal kunne se på denne
            If Not Session(A.H.B(1)) Then
                ' The license check runs only while the cached flag is false, and its result is
                ' stored back, so once it passes later loads skip the call.
                Session(A.H.B(1)) = CheckDaemonLicense()
                If Not Session(A.H.B(1)) Then
                    ' The refusal message goes into the session under A.H.B(24); the other
                    ' refusals below reuse this key with different messages.
                    Session(A.H.B(24)) = A.H.B(49)
                    Response.Redirect(A.H.B(100))
                End If
            End If
            If Not User.Identity.IsAuthenticated Then
                Session(A.H.B(24)) = A.H.B(121)
                Response.Redirect(A.H.B(100))
                ' Stops here, so no form or control setup happens for an anonymous request.
                Exit Sub
            End If


            ' Applied on every load, postback or not, before the branch below.
            Me.Page.Form.Enctype = A.H.B(206)

            ' **********************************************************************
            ' POSTBACK
            ' **********************************************************************
            If Not Page.IsPostBack Then

                ' Both conditions are evaluated because Or does not short-circuit, so
                ' CheckPaymentAnalyzeLicense is called even when the session value already fails.
                If Not CheckPaymentAnalyzeLicense() Or Session(A.H.B(245)) <> 1 Then
                    Session(A.H.B(24)) = A.H.B(284)
                    Response.Redirect(A.H.B(100))
                Else

                    ' A missing or empty setting keeps the label text from the markup, since VB
                    ' compares Nothing equal to "".
                    If ConfigurationManager.AppSettings(A.H.B(369)) <> "" Then
                        lblSelectType.Text = ConfigurationManager.AppSettings(A.H.B(369))
                    End If
                    ' Cleared first so the list holds only this request's entries, starting with
                    ' one fixed first item.
                    cmbType.Items.Clear()
                    cmbType.Items.Add(A.H.B(404))
                    ' When this session value matches, all 24 fixed type keys are added through
                    ' GetTypeSynonym, ignoring the session's own type list.
                    If Session(A.H.B(437)) = A.H.B(446) Then
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(475)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(510)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(573)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(626)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(687)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(738)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(783)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(832)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(891)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(918)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(939)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1010)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1081)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1160)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1239)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1306)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1381)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1408)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1441)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1476)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1507)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1538)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1565)))
                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1576)))
                    Else
                        ' clientNumsake records each added type in upper case, wrapped in the
                        ' delimiter, to skip duplicates; for a list X:Y:x it becomes |X|Y| after
                        ' two entries (with | as the delimiter), so the third entry is skipped
                        ' because |X| is already present; blank entries are skipped.
                        Dim clientNumsake As String = A.H.B(1591)
                        For Each xType As String In Session(A.H.B(1594)).ToString.Split(":"c)
                            If xType.Trim <> "" Then
                                If Not clientNumsake.Contains(A.H.B(1591) & xType.ToUpper & A.H.B(1591)) Then
                                    cmbType.Items.Add(GetTypeSynonym(xType))
                                    ' Type A.H.B(783) brings a companion type A.H.B(918) when
                                    ' either session condition holds; the companion is recorded so
                                    ' a later occurrence in the list is not added again.
                                    If xType = A.H.B(783) And (Session(A.H.B(1623)).ToString.Contains(A.H.B(1670)) Or Session(A.H.B(437)) = A.H.B(446)) Then
                                        cmbType.Items.Add(GetTypeSynonym(A.H.B(918)))
                                        clientNumsake = clientNumsake & A.H.B(918).ToUpper & A.H.B(1591)
                                    End If
                                    ' Same pairing rule as above, with A.H.B(1239) bringing
                                    ' A.H.B(1381).
                                    If xType = A.H.B(1239) And (Session(A.H.B(1623)).ToString.Contains(A.H.B(1670)) Or Session(A.H.B(437)) = A.H.B(446)) Then
                                        cmbType.Items.Add(GetTypeSynonym(A.H.B(1381)))
                                        clientNumsake = clientNumsake & A.H.B(1381).ToUpper & A.H.B(1591)
                                    End If

                                    ' The type read from the session is recorded here.
                                    clientNumsake = clientNumsake & xType.ToUpper & A.H.B(1591)
                                End If
                            End If
                        Next
                    End If
                End If
                ' Runs on every first request, after the type list is built, taking the version
                ' text from application state.
                lblVersion.Text = A.H.B(1681) & Application(A.H.B(1698))
                ' Each find button's script is built around the rendered ClientID of its own
                ' search box, so the client handler targets the right text box whatever naming
                ' container the control sits in.
                cmdMasterFindBGC.OnClientClick = A.H.B(1741) & txtMasterFindBGC.ClientID & A.H.B(1796)
                cmdMasterFindNORDEA.OnClientClick = A.H.B(1803) & txtMasterFindNORDEA.ClientID & A.H.B(1796)
                cmdMasterFindSUS.OnClientClick = A.H.B(1864) & txtMasterFindSUS.ClientID & A.H.B(1796)
                cmdMasterFindBGMAX.OnClientClick = A.H.B(1919) & txtMasterFindBGMAX.ClientID & A.H.B(1796)
                cmdMasterFindTOTALIN.OnClientClick = A.H.B(1978) & txtMasterFindTOTALIN.ClientID & A.H.B(1796)
                ' Every selection list gets an attribute under the same name; type, company and
                ' file lists mostly share one value, Nordea's company and file lists share
                ' another, and each quick-select list has its own.
                cmbType.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbCompanyBGC.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbFilesBGC.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbQuickSelectBGC.Attributes.Add(A.H.B(2041), A.H.B(2117))
                cmbCompanyNordea.Attributes.Add(A.H.B(2041), A.H.B(2168))
                cmbFilesNordea.Attributes.Add(A.H.B(2041), A.H.B(2168))
                cmbQuickSelectNORDEA.Attributes.Add(A.H.B(2041), A.H.B(2229))
                cmbCompanySUS.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbFilesSUS.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbQuickSelectSUS.Attributes.Add(A.H.B(2041), A.H.B(2276))
                cmbCompanyBGMAX.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbFilesBGMAX.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbQuickSelectBGMAXname.Attributes.Add(A.H.B(2041), A.H.B(2325))
                cmbCompanyTOTALIN.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbFilesTOTALIN.Attributes.Add(A.H.B(2041), A.H.B(2058))
                cmbQuickSelectTOTALINname.Attributes.Add(A.H.B(2041), A.H.B(2386))
            Else
                ' Dynamically added controls are not kept across postbacks, so the report is
                ' rebuilt from view state each time; only the first stored report in the order
                ' BGC, Nordea, SUS, BGMAX, TOTALIN is restored.
                If ViewState(A.H.B(2451)) IsNot Nothing Then
                    ' BGC
                    Dim lit As Literal = New Literal
                    ' The stored string is passed through UnZip and the result is emitted as-is
                    ' through a Literal in the BGC placeholder.
                    lit.Text = UnZip(CType(ViewState(A.H.B(2451)), String))
                    phReport.Controls.Add(lit)
                ElseIf ViewState(A.H.B(2478)) IsNot Nothing Then
                    ' Nordea
                    Dim lit As Literal = New Literal
                    ' Same restore as above for the Nordea report.
                    lit.Text = UnZip(CType(ViewState(A.H.B(2478)), String))
                    phReportNordea.Controls.Add(lit)
                ElseIf ViewState(A.H.B(2511)) IsNot Nothing Then
                    ' SUS
                    Dim lit As Literal = New Literal
                    ' Same restore as above for the SUS report.
                    lit.Text = UnZip(CType(ViewState(A.H.B(2511)), String))
                    phReportSUS.Controls.Add(lit)
                ElseIf ViewState(A.H.B(2538)) IsNot Nothing Then
                    ' BGMAX PaymentAnalyze
                    Dim littgm As Literal = New Literal
                    ' Same restore as above for the BGMAX report.
                    littgm.Text = UnZip(CType(ViewState(A.H.B(2538)), String))
                    phReportBGMAX.Controls.Add(littgm)
                ElseIf ViewState(A.H.B(2569)) IsNot Nothing Then
                    ' TOTALIN PaymentAnalyze
                    Dim littgm As Literal = New Literal
                    ' Same restore as above for the TOTALIN report.
                    littgm.Text = UnZip(CType(ViewState(A.H.B(2569)), String))
                    phReportTOTALIN.Controls.Add(littgm)
                End If
                ' Hidden on every postback, whether or not a report was restored.
                cmdPopupStatus_ModalPopupExtender.Hide()
            End If

        Catch ex As Exception
            ' Any failure in the steps above, including those raised during a redirect, is passed
            ' to ShowMessage with this method's name.
            ShowMessage(ex.Message, "Page_Load", True)
        End Try
    End Sub

End Class
