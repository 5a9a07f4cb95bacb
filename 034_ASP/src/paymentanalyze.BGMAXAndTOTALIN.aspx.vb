' Code-behind for a payment-analysis page where the user drills down from file type to company to
' file to the report for that file. Choosing a type in cmbType hides every report panel and remove
' button. It then stores a type marker in Session ("NORDEA-Type", "SUS-Type", "BGMAX-Type" or
' "TOTALIN-Type") and calls the matching *_LoadCompany. The company and file handlers for BGMAX
' and TOTALIN check that marker before loading. Loading a report reads SQL Server tables, renders
' the unzipped HTML and keeps the feedback-file path in a button attribute. The download handlers
' later stream the file at that path.
Imports System.IO
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Configuration
Imports System.Configuration.ConfigurationManager


Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Reads the path from the clicked button's "DownloadFile" attribute. If no file exists there,
    ''' nothing is written and the postback renders the page as usual.
    ''' </summary>
    Protected Sub cmdDownloadReportSUS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDownloadReportSUS.Click
        Dim File As New FileInfo(sender.Attributes("DownloadFile"))
        If File.Exists Then
            With Response
                ' The content type comes from GetMimeType, based on the file extension. The
                ' disposition header makes the browser save the file under its own name instead of
                ' showing it.
                .ContentType = GetMimeType(Path.GetExtension(File.Name))
                .AddHeader("Content-Disposition", "attachment;filename=" + Path.GetFileName(File.FullName))
                .AddHeader("Content-Length", File.Length.ToString())
                .WriteFile(File.FullName)
                ' Flush sends the file, then End stops page processing so no page markup is
                ' appended to the file body.
                .Flush()
                .End()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Resets the whole page before applying the new type: clears view state and hides the request
    ''' panels and remove buttons of all five families, so only the branch chosen below shows
    ''' anything.
    ''' </summary>
    Protected Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Try
            ClearViewstates()
            panelRequestReportBGC.Visible = False
            panelRequestReportNordea.Visible = False
            panelRequestReportSUS.Visible = False
            panelRequestReportBGMAX.Visible = False
            panelRequestReportTOTALIN.Visible = False
            cmdRemoveBGC.Visible = False
            cmdRemoveNORDEA.Visible = False
            cmdRemoveSUS.Visible = False
            cmdRemoveBGMAX.Visible = False
            cmdRemoveTOTALIN.Visible = False
            ' Matches the selected item's display text against fixed labels and AppSettings
            ' values. The first matching Case wins, so a text present in two groups goes to the
            ' earlier one. A text matching no Case leaves everything hidden and loads no
            ' companies.
            Select Case cmbType.SelectedItem.Text

                Case "AutoGiro-Leverantör BG90", "Leverantörsbetalningar BG90", "AutoGiro-Kund BG91", "Leverantörsbetalningar BG91", _
                "Pension-Kund BG92", "Pension-Leverantör BG92", ConfigurationManager.AppSettings("BglPayout"), ConfigurationManager.AppSettings("SINV-PAckage-Returdataexportfil") _
                , ConfigurationManager.AppSettings("SINV-PAckage-Returdataimportfil"), ConfigurationManager.AppSettings("Direktreskontrerade i BG-Inbetalningsfil"), ConfigurationManager.AppSettings("Bankgirots Inbetalningsservice"), ConfigurationManager.AppSettings("Räntebetalningsfil BG87")

                    panelTBbgc.Visible = True
                    lblSearchBGC.Visible = True
                    txtMasterFindBGC.Visible = True
                    cmdMasterFindBGC.Visible = True
                    ' The display text goes through GetTypeSynonymReversed before loading
                    ' companies. The group above uses the same controls and the same call.
                    BGC_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))

                Case "Innehållsfil bankregister", "X-konvertering", "Inläsning av kundreskontra", ConfigurationManager.AppSettings("Leverantörsreskontra"), ConfigurationManager.AppSettings("Insättning av pension"), ConfigurationManager.AppSettings("Utlandsbetalningar")
                    lblSearchBGC.Visible = True
                    txtMasterFindBGC.Visible = True
                    cmdMasterFindBGC.Visible = True
                    panelTBbgc.Visible = True
                    BGC_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))

                ' This group hides the search controls and passes a fixed literal rather than the
                ' synonym lookup. Both the label and its AppSettings alternative therefore load
                ' the same company list.
                Case "Autogiro import av autogiro medgivandefil", ConfigurationManager.AppSettings("Pensions autogiro")
                    lblSearchBGC.Visible = False
                    txtMasterFindBGC.Visible = False
                    cmdMasterFindBGC.Visible = False
                    panelTBbgc.Visible = False
                    BGC_LoadCompany("Autogiro import av autogiro medgivandefil")

                Case "Betalningsuppdrag inlusive autogiro", "Gamla utbetalningar inklusive autogiro", "Löneutbetalningarna - Outbox", "Löneutbetalningarna - Browser", ConfigurationManager.AppSettings("Leverantörsbetalningar"), ConfigurationManager.AppSettings("Inbetalningar med avierat meddelande"), ConfigurationManager.AppSettings("Inbetalningar utan avierat meddelande"), ConfigurationManager.AppSettings("Swedbank Autogiroutbetalning")

                    ' Both this group and the next call NORDEA_LoadCompany. Only the Session
                    ' marker they store tells them apart.
                    Session("NORDEA-Type") = "Betalningsuppdrag inlusive autogiro"

                    panelTBnordea.Visible = True
                    lblSearchNORDEA.Visible = True
                    txtMasterFindNORDEA.Visible = True
                    cmdMasterFindNORDEA.Visible = True

                    NORDEA_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))

                Case "X-konvertering nordea", "Utlandsbetalningar Nordea", "Innehållsfil bankregister Nordea", ConfigurationManager.AppSettings("Pensions Utlandsbetalningar") _
                    , ConfigurationManager.AppSettings("Pensionsutbetalning inklusive autogiro"), ConfigurationManager.AppSettings("Pensionsinbetalning")
                    Session("NORDEA-Type") = "X-konvertering nordea"

                    panelTBnordea.Visible = True
                    lblSearchNORDEA.Visible = True
                    txtMasterFindNORDEA.Visible = True
                    cmdMasterFindNORDEA.Visible = True

                    NORDEA_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))
                Case "X-konvertering manuella och Inbetalningar", ConfigurationManager.AppSettings("X-konverteringar manuella - Browser")
                    Session("NORDEA-Type") = "X-konvertering manuella"

                    panelTBnordea.Visible = False
                    lblSearchNORDEA.Visible = False
                    txtMasterFindNORDEA.Visible = False
                    cmdMasterFindNORDEA.Visible = False
                    ' The raw display text is passed here, without the synonym lookup used by the
                    ' other Nordea groups.
                    NORDEA_LoadCompany(cmbType.SelectedItem.Text)

                Case "Inbetalningar Nordea", "Autogiroutbetalning", ConfigurationManager.AppSettings("Direktreskontrerade inbetalningar"), ConfigurationManager.AppSettings("Autogiroinbetalningar")

                    ' The SUS, BGMAX and TOTALIN branches toggle no search controls. They only set
                    ' their Session marker and load companies.
                    Session("SUS-Type") = "Betalningsuppdrag inlusive autogiro"
                    SUS_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))

                Case "Utbetalningar inklusive autogiro Nordea", "SUS_Utbetalningar", ConfigurationManager.AppSettings("SUS_Utbetalningar Xkonvertering") _
                    , ConfigurationManager.AppSettings("SUS_Utbetalningar innehållsfil")

                    Session("SUS-Type") = "X-konvertering nordea"
                    SUS_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))

                Case "Bgmax Utbetalningar inklusive autogiro", ConfigurationManager.AppSettings("Direktreskontrerade i BgMax-inbetalningsfil")
                    ' cmbCompanyBGMAX_SelectedIndexChanged and BGMAX_LoadHTMLreport act only when
                    ' the marker holds this exact text. Without it, choosing a company loads no
                    ' files.
                    Session("BGMAX-Type") = "Betalningsuppdrag inlusive autogiro"
                    BGMAX_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))

                Case "TOTALIN-Inbetalningar", ConfigurationManager.AppSettings("TOTALIN-Inbetalningar med meddelande i text")
                    ' TOTALIN_LoadHTMLreport and cmbCompanyTOTALIN_SelectedIndexChanged test for
                    ' this same text.
                    Session("TOTALIN-Type") = "Betalningsuppdrag inlusive autogiro"
                    TOTALIN_LoadCompany(GetTypeSynonymReversed(cmbType.SelectedItem.Text))

            End Select
        Catch ex As Exception
            ' Any exception from a loader is shown as a message instead of failing the postback.
            ' The panels hidden above stay hidden.
            ShowMessage(ex.Message, "Failed to load companies", True)
        End Try


    End Sub
    ''' <summary>
    ''' A new company makes the current file choice stale, so the remove button is hidden. Files are
    ''' reloaded only when cmbType set the matching marker; otherwise the file list is left as it
    ''' was.
    ''' </summary>
    Protected Sub cmbCompanyBGMAX_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCompanyBGMAX.SelectedIndexChanged
        cmdRemoveBGMAX.Visible = False
        If Session("BGMAX-Type") = "Betalningsuppdrag inlusive autogiro" Then
            BGMAX_LoadFiles()
        End If
    End Sub

    Protected Sub cmbFilesBGMAX_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilesBGMAX.SelectedIndexChanged
        cmbFilesBGMAX_SelectedIndexChanged_sub()
    End Sub
    ''' <summary>
    ''' With the "-- Select --" placeholder, the report panel stays hidden and download is disabled.
    ''' A real entry shows the remove button and loads its report.
    ''' </summary>
    Private Sub cmbFilesBGMAX_SelectedIndexChanged_sub()
        Try
            panelViewReportBGMAX.Visible = False
            cmdRemoveBGMAX.Visible = False

            If cmbFilesBGMAX.SelectedItem.Text <> "-- Select --" Then
                cmdRemoveBGMAX.Visible = True
                ' The selected item's text is what BGMAX_LoadHTMLreport uses as the @Customer
                ' query value.
                BGMAX_LoadHTMLreport(cmbFilesBGMAX.SelectedItem.Text)
            Else
                cmdDownloadReportBGMAX.Enabled = False
            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Failed to upload file", True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs two queries in turn on one connection. The first fetches report rows for the customer
    ''' and displays only the first, newest one. The second reads the comma-separated Names column
    ''' of the newest header row to fill the quick-select list.
    ''' </summary>
    Private Sub BGMAX_LoadHTMLreport(ByVal strReference As String)

        Dim oConnection As SqlConnection = Nothing
        Dim oDataReader As SqlDataReader = Nothing
        ' The command starts with no connection. If the Session marker is anything other than the
        ' one case below, ExecuteReader throws, and the catch block shows the message.
        Dim oCommand As New SqlCommand
        Try
            oConnection = New SqlConnection(ConnectionStrings("Database").ConnectionString)
            oConnection.Open()
            ' Called before anything is read, so the ViewState entry written below is the only
            ' report state left after this load.
            ClearViewstates()

            Select Case Session("BGMAX-Type")
                Case "Betalningsuppdrag inlusive autogiro"
                    ' The subquery collects every header ID for the customer. With ORDER BY
                    ' CreatedDate DESC and a single Read, only the most recent report row across
                    ' all of them is used.
                    oCommand = New SqlCommand("SELECT * FROM MaxReportsHTML WHERE FK_MaxID IN (SELECT PK_ID FROM tblMaxHTMLreports WHERE Customer=@Customer) ORDER BY CreatedDate DESC", oConnection)
                    oCommand.Parameters.AddWithValue("@Customer", strReference)
            End Select

            oDataReader = oCommand.ExecuteReader

            If oDataReader.Read Then
                ' Appending "" turns a DBNull REPORT into an empty string, so null and empty
                ' reports both skip display.
                If oDataReader("REPORT") & "" <> "" Then

                    Select Case Session("BGMAX-Type")
                        Case "Betalningsuppdrag inlusive autogiro"
                            lblReportHeaderBGMAX.Text = "Report from: File"
                    End Select

                    Dim literal As New System.Web.UI.WebControls.Literal
                    ' The stored REPORT is passed through UnZip and placed in a Literal. The
                    ' result goes into the page as markup, not as encoded text.
                    literal.Text = UnZip(oDataReader("REPORT") & "")

                    phReportBGMAX.Controls.Clear()
                    phReportBGMAX.Controls.Add(literal)
                    panelViewReportBGMAX.Visible = True

                    ' ViewState keeps the stored (still compressed) form under the key
                    ' "XMLreportBACS", not the unzipped HTML.
                    ViewState("XMLreportBACS") = oDataReader("REPORT") & ""

                    ' Download is enabled only if the row's feedback file exists on the server at
                    ' load time. The path is saved as a control attribute, which persists in view
                    ' state for cmdDownloadReportBGMAX_Click.
                    If File.Exists(oDataReader("FeedbackFilePath") & "") Then
                        cmdDownloadReportBGMAX.Enabled = True
                        cmdDownloadReportBGMAX.Attributes.Add("DownloadFile", oDataReader("FeedbackFilePath") & "")
                    Else
                        cmdDownloadReportBGMAX.Enabled = False
                    End If
                End If
            End If
            ' The first reader must be closed before the second ExecuteReader, because the
            ' connection allows only one open reader at a time.
            oDataReader.Close()

            Dim Names As New List(Of String)
            cmbQuickSelectBGMAXname.Items.Clear()
            ' The placeholder is added before the sort, so it always stays the first entry.
            cmbQuickSelectBGMAXname.Items.Add("-- Select --")

            Select Case Session("BGMAX-Type")
                Case "Betalningsuppdrag inlusive autogiro"
                    oCommand = New SqlCommand("SELECT * FROM tblMaxHTMLreports WHERE Customer=@Customer ORDER BY CreatedDate DESC", oConnection)
                    oCommand.Parameters.AddWithValue("@Customer", strReference)
            End Select
            oDataReader = oCommand.ExecuteReader
            If oDataReader.Read Then
                ' Example: Names "B,,A,B" splits into "B", "", "A", "B". The empty entry is
                ' skipped and the repeated "B" dropped, giving B, A, which Sort turns into A, B.
                Dim words = Split((oDataReader("Names") & "").ToString, ",", , CompareMethod.Text)
                For i = 0 To words.Length - 1
                    Dim elem As String = words(i)
                    If elem <> "" Then
                        If Names.Contains(elem) = False Then
                            Names.Add(elem)
                        End If
                    End If
                Next
            End If
            oDataReader.Close()

            Names.Sort()
            For Each strItem As String In Names
                cmbQuickSelectBGMAXname.Items.Add(strItem)
            Next
            ' With no names, the list holds only the placeholder, so it is hidden together with
            ' its label.
            If Names.Count = 0 Then
                cmbQuickSelectBGMAXname.Visible = False
                lblQuickSelectBGMAXname.Visible = False
            Else
                cmbQuickSelectBGMAXname.Visible = True
                lblQuickSelectBGMAXname.Visible = True
            End If
        Catch ex As Exception
            ' On failure, anything already shown above remains, and Finally still releases the
            ' reader and connection.
            ShowMessage(ex.Message, "Failed to upload file", True)
        Finally

            ' **********************************************
            ' Close the datareader
            ' **********************************************
            If Not oDataReader Is Nothing Then oDataReader.Close()

            ' **********************************************
            ' Close the database connection
            ' **********************************************
            If Not oConnection Is Nothing Then
                oConnection.Close()
                oConnection.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as BGMAX_LoadHTMLreport, against the Totalin tables. Here the second query and the
    ''' list filling sit inside the Select Case for the marker.
    ''' </summary>
    Private Sub TOTALIN_LoadHTMLreport(ByVal strReference As String)

        Dim oConnection As SqlConnection = Nothing
        Dim oDataReader As SqlDataReader = Nothing
        Dim oCommand As New SqlCommand
        Try
            oConnection = New SqlConnection(ConnectionStrings("Database").ConnectionString)
            oConnection.Open()
            ClearViewstates()

            Select Case Session("TOTALIN-Type")
                Case "Betalningsuppdrag inlusive autogiro"
                    ' As in the BGMAX version, only the newest report row for the customer is
                    ' shown.
                    oCommand = New SqlCommand("SELECT * FROM TotalinReportsHTML WHERE FK_TotalinID IN (SELECT PK_ID FROM tblTotalinHTMLreports WHERE Customer=@Customer) ORDER BY CreatedDate DESC", oConnection)
                    oCommand.Parameters.AddWithValue("@Customer", strReference)
            End Select

            oDataReader = oCommand.ExecuteReader

            If oDataReader.Read Then
                If oDataReader("REPORT") & "" <> "" Then

                    Select Case Session("TOTALIN-Type")
                        Case "Betalningsuppdrag inlusive autogiro"
                            lblReportHeaderTOTALIN.Text = "Report from: File"
                    End Select

                    Dim literal As New System.Web.UI.WebControls.Literal
                    literal.Text = UnZip(oDataReader("REPORT") & "")

                    phReportTOTALIN.Controls.Clear()
                    phReportTOTALIN.Controls.Add(literal)
                    panelViewReportTOTALIN.Visible = True

                    ' Stores the stored (still compressed) report under "XMLreportTOTALIN". The
                    ' download path goes into the button attribute for
                    ' cmdDownloadReportTOTALIN_Click.
                    ViewState("XMLreportTOTALIN") = oDataReader("REPORT") & ""

                    If File.Exists(oDataReader("FeedbackFilePath") & "") Then
                        cmdDownloadReportTOTALIN.Enabled = True
                        cmdDownloadReportTOTALIN.Attributes.Add("DownloadFile", oDataReader("FeedbackFilePath") & "")
                    Else
                        cmdDownloadReportTOTALIN.Enabled = False
                    End If
                End If
            End If
            oDataReader.Close()

            Dim Names As New List(Of String)
            cmbQuickSelectTOTALINname.Items.Clear()
            cmbQuickSelectTOTALINname.Items.Add("-- Select --")

            Select Case Session("TOTALIN-Type")
                Case "Betalningsuppdrag inlusive autogiro"
                    oCommand = New SqlCommand("SELECT * FROM tblTotalinHTMLreports WHERE Customer=@Customer ORDER BY CreatedDate DESC", oConnection)
                    oCommand.Parameters.AddWithValue("@Customer", strReference)
                    ' The first reader was closed above, so this command can open a new one on the
                    ' same connection.
                    oDataReader = oCommand.ExecuteReader
                    If oDataReader.Read Then
                        ' Same dedupe as in the BGMAX version: empty entries are skipped, repeated
                        ' names kept once, then the list is sorted behind the placeholder.
                        Dim words = Split((oDataReader("Names") & "").ToString, ",", , CompareMethod.Text)
                        For i = 0 To words.Length - 1
                            Dim elem As String = words(i)
                            If elem <> "" Then
                                If Names.Contains(elem) = False Then
                                    Names.Add(elem)
                                End If
                            End If
                        Next
                    End If
                    oDataReader.Close()

                    Names.Sort()
                    For Each strItem As String In Names
                        cmbQuickSelectTOTALINname.Items.Add(strItem)
                    Next
                    If Names.Count = 0 Then
                        cmbQuickSelectTOTALINname.Visible = False
                        lblQuickSelectTOTALINname.Visible = False
                    Else
                        cmbQuickSelectTOTALINname.Visible = True
                        lblQuickSelectTOTALINname.Visible = True
                    End If

            End Select
        Catch ex As Exception
            ShowMessage(ex.Message, "Failed to upload file", True)
        Finally

            ' **********************************************
            ' Close the datareader
            ' **********************************************
            If Not oDataReader Is Nothing Then oDataReader.Close()

            ' **********************************************
            ' Close the database connection
            ' **********************************************
            If Not oConnection Is Nothing Then
                oConnection.Close()
                oConnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same streaming as the SUS handler. The path comes from the attribute set in
    ''' BGMAX_LoadHTMLreport, and End keeps page markup out of the download.
    ''' </summary>
    Protected Sub cmdDownloadReportBGMAX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDownloadReportBGMAX.Click
        Dim File As New FileInfo(sender.Attributes("DownloadFile"))
        If File.Exists Then
            With Response
                .ContentType = GetMimeType(Path.GetExtension(File.Name))
                .AddHeader("Content-Disposition", "attachment;filename=" + Path.GetFileName(File.FullName))
                .AddHeader("Content-Length", File.Length.ToString())
                .WriteFile(File.FullName)
                .Flush()
                .End()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Redirecting issues a fresh GET, which drops all posted control state and ViewState. The
    ''' Session type markers set by cmbType are kept.
    ''' </summary>
    Protected Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        Response.Redirect("paymentanalyze.aspx")

    End Sub

    Protected Sub cmbFilesTOTALIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilesTOTALIN.SelectedIndexChanged
        cmbFilesTOTALIN_SelectedIndexChanged_sub()
    End Sub
    ''' <summary>
    ''' Mirrors the BGMAX file handler: the placeholder disables download, while a real entry shows
    ''' the remove button and loads the report for that text.
    ''' </summary>
    Private Sub cmbFilesTOTALIN_SelectedIndexChanged_sub()
        Try
            panelViewReportTOTALIN.Visible = False
            cmdRemoveTOTALIN.Visible = False

            If cmbFilesTOTALIN.SelectedItem.Text <> "-- Select --" Then
                cmdRemoveTOTALIN.Visible = True
                TOTALIN_LoadHTMLreport(cmbFilesTOTALIN.SelectedItem.Text)
            Else
                cmdDownloadReportTOTALIN.Enabled = False
            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Failed to upload file", True)
        End Try

    End Sub

    ''' <summary>
    ''' Files load only when cmbType stored the TOTALIN marker; any other marker leaves the file
    ''' list untouched.
    ''' </summary>
    Protected Sub cmbCompanyTOTALIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCompanyTOTALIN.SelectedIndexChanged
        cmdRemoveTOTALIN.Visible = False
        If Session("TOTALIN-Type") = "Betalningsuppdrag inlusive autogiro" Then
            TOTALIN_LoadFiles()
        End If
    End Sub

    ''' <summary>
    ''' Streams the file named by the attribute set in TOTALIN_LoadHTMLreport. A missing file leaves
    ''' the postback to render normally.
    ''' </summary>
    Protected Sub cmdDownloadReportTOTALIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDownloadReportTOTALIN.Click
        Dim File As New FileInfo(sender.Attributes("DownloadFile"))
        If File.Exists Then
            With Response
                .ContentType = GetMimeType(Path.GetExtension(File.Name))
                .AddHeader("Content-Disposition", "attachment;filename=" + Path.GetFileName(File.FullName))
                .AddHeader("Content-Length", File.Length.ToString())
                .WriteFile(File.FullName)
                .Flush()
                .End()
            End With
        End If
    End Sub
End Class
