' Fills the file drop-down on each payment-institution tab of the PaymentAnalyze page from
' tblEnterprisePayments, and loads the stored HTML report and a quick-select list for the BGC tab.
' Each loader first disables its download button, hides its report panel and clears the ViewState
' entry that holds the shown report. It then opens a connection from the esdhConnectionString
' setting and runs a parameterised query keyed on the selected company and
' Session("FinancialInstitution"). Each file name becomes one item after a leading blank item, and
' the list is enabled only when that query path runs to its end. Every method reports exceptions
' through ShowMessage and closes its reader and connection in Finally, including after an early
' Exit Sub.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.IO
Imports ComponentArt.Web.UI
Imports System.Web.UI
Imports System.Globalization
Imports System.Web.UI.WebControls

Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Controls for the BGMAX and TOTALIN tabs, declared WithEvents so that BGMAX_LoadFiles and
    ''' TOTALIN_LoadFiles can reset them before each reload.
    ''' </summary>
    Protected WithEvents panelViewReportBGMAX As System.Web.UI.WebControls.Panel
    Protected WithEvents cmbCompanyTOTALIN As System.Web.UI.WebControls.DropDownList
    Protected WithEvents cmbFilesTOTALIN As System.Web.UI.WebControls.DropDownList
    Protected WithEvents cmdDownloadReportTOTALIN As System.Web.UI.WebControls.Button
    Protected WithEvents panelViewReportTOTALIN As System.Web.UI.WebControls.Panel

    ''' <summary>
    ''' Rebuilds cmbFilesBGC for the company chosen in cmbCompanyBGC; the query differs by
    ''' Session("Language") and, for English, by institution and payment date.
    ''' </summary>
    Private Sub BGC_LoadFiles()

        Dim Cmd As New SqlCommand()
        Dim Connection As SqlConnection = Nothing
        Dim DR As SqlDataReader = Nothing

        Try

            ' Resets the tab first, so an early Exit Sub or an exception leaves the download
            ' button disabled, the report hidden and the file list disabled rather than showing
            ' data for the previous company.
            cmdDownloadReport.Enabled = False
            panelViewReport.Visible = False
            cmbFilesBGC.Enabled = False
            Me.cmdRemoveBGC.Visible = False

            Me.cmbQuickSelectBGC.Items.Clear()
            ' Dropping this entry discards the report persisted for the previous selection, so it
            ' is not restored on the next postback.
            Me.ViewState("lblReportHeader") = Nothing


            Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("esdhConnectionString").ConnectionString)
            Connection.Open()

            cmbFilesBGC.Items.Clear()
            ' The blank first item lets the list start with no file selected.
            cmbFilesBGC.Items.Add("")
            Select Case Session("Language")
                Case "Danish"
                    ' The column name is built from the session language, so "Danish" selects
                    ' DanishPaymentFile, which is the column the reader below reads by name.
                    Cmd = New SqlCommand("SELECT tblEnterprisePayments." & Session("Language") & "PaymentFile" & " FROM tblEnterprisePayments" & _
                                         " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" & _
                                         " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" & _
                                         " AND tblEnterprisePayments.isdeleted='0'", Connection)
                    Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyBGC.SelectedItem.Text)
                    ' Concatenating with "" turns a missing session value into an empty string, so
                    ' the parameter never receives Nothing.
                    Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                    DR = Cmd.ExecuteReader

                    While DR.Read

                        ' Every matching row is added, so a file name stored on several rows
                        ' appears several times here, unlike the de-duplicated Nordea, SUS, BGMAX
                        ' and TOTALIN lists.
                        cmbFilesBGC.Items.Add(DR("DanishPaymentFile").ToString & "")

                    End While

                Case "English"

                    If Session("FinancialInstitution") = "BGC" Then
                        ' For this one hard-coded receiver the list stays with only its blank item
                        ' and stays disabled; Finally still closes the connection opened above.
                        If cmbCompanyBGC.SelectedItem.Text = "Branded Garments Cambodia" Then

                            'Do NOTHING
                            Exit Sub
                        Else
                            ' This query also matches rows whose receiver is a second, fixed
                            ' company name, so those files are listed together with the selected
                            ' company's files.
                            Cmd = New SqlCommand("SELECT tblEnterprisePayments." & Session("Language") & "PaymentFile" & " FROM tblEnterprisePayments" & _
                                         " WHERE (tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" & _
                                         " OR tblEnterprisePayments.NatAdmReceiver = 'Apparel Link Cambodia')" & _
                                         " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" & _
                                         " AND tblEnterprisePayments.isdeleted='0'", Connection)
                            Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyBGC.SelectedItem.Text)
                            Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                            DR = Cmd.ExecuteReader

                            While DR.Read

                                cmbFilesBGC.Items.Add(DR("EnglishPaymentFile").ToString & "")

                            End While
                        End If

                    Else

                        ' "Alle" in the date list means no date filter; that choice loads no files
                        ' and leaves the list disabled.
                        If cmbPaymentDate.SelectedItem.Text <> "Alle" Then

                            Cmd = New SqlCommand("SELECT tblEnterprisePayments." & Session("Language") & "PaymentFile" & " FROM tblEnterprisePayments" & _
                                                 " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" & _
                                                 " AND tblEnterprisePayments.PaymentDate = @PaymentDate" & _
                                                 " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" & _
                                                 " AND tblEnterprisePayments.isdeleted='0'", Connection)
                            Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyBGC.SelectedItem.Text)
                            ' The selected text must be exactly yyyy-MM-dd; anything else makes
                            ' ParseExact throw, which the Catch shows as an error message. The
                            ' parsed date is formatted back to the same pattern, so the parameter
                            ' is always a normalised string.
                            Cmd.Parameters.AddWithValue("@PaymentDate", Format(Date.ParseExact(cmbPaymentDate.SelectedItem.Text, "yyyy-MM-dd", System.Globalization.DateTimeFormatInfo.InvariantInfo), "yyyy-MM-dd"))
                            Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                            DR = Cmd.ExecuteReader

                            While DR.Read

                                cmbFilesBGC.Items.Add(DR("EnglishPaymentFile").ToString & "")

                            End While
                        Else
                            'Do NOTHING
                            Exit Sub

                        End If

                    End If

            End Select

            DR.Close()
            ' Reached only after a query has run, so the early exits above leave the list
            ' disabled.
            cmbFilesBGC.Enabled = True
        Catch ex As Exception
            ShowMessage(ex.Message, "Error_Label", True)
        Finally
            ' A reader already closed above is closed again here; closing a closed SqlDataReader
            ' has no effect.
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds cmbFilesNordea; the column read depends on Session("FinancialInstitution") rather
    ''' than on the language, and any other institution value leaves the list empty and disabled.
    ''' </summary>
    Private Sub NORDEA_LoadFiles()

        Dim Cmd As New SqlCommand()
        Dim Connection As SqlConnection = Nothing
        Dim DR As SqlDataReader = Nothing

        Try

            cmdDownloadReportNordea.Enabled = False
            panelViewReportNordea.Visible = False

            ' Clearing here as well as inside each branch keeps the list empty when no branch
            ' runs.
            cmbFilesNordea.Items.Clear()
            cmbFilesNordea.Enabled = False

            Me.cmbQuickSelectNORDEA.Items.Clear()
            Me.ViewState("lblReportHeader") = Nothing


            ' Collects distinct file names before they are added; for example, rows "a.txt",
            ' "b.txt", "a.txt" give the items "", "a.txt", "b.txt".
            Dim FileList As New List(Of String)
            Dim filename As String


            Select Case Session("FinancialInstitution")
                Case "NORDEA"
                    ' The connection is opened only inside this check, so for the excluded
                    ' receiver the Finally block finds Connection still Nothing and skips closing
                    ' it.
                    If cmbCompanyNordea.SelectedItem.Text <> "Branded Garments Cambodia" Then

                        Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("esdhConnectionString").ConnectionString)
                        Connection.Open()

                        cmbFilesNordea.Items.Clear()
                        cmbFilesNordea.Items.Add("")

                        ' NORDEA files are always read from DanishPaymentFile, whatever the
                        ' session language.
                        Cmd = New SqlCommand("SELECT tblEnterprisePayments." & "DanishPaymentFile" & " FROM tblEnterprisePayments" & _
                                 " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" & _
                                 " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" & _
                                 " AND tblEnterprisePayments.isdeleted='0'", Connection)
                        Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyNordea.SelectedItem.Text)
                        Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                        DR = Cmd.ExecuteReader

                        While DR.Read

                            ' Concatenating with "" turns a DBNull column into an empty string, so
                            ' null file names are collected as one empty entry.
                            If Not FileList.Contains(DR("DanishPaymentFile") & "") Then
                                FileList.Add(DR("DanishPaymentFile") & "")
                            End If

                        End While

                        DR.Close()
                        'End Danish Language'


                        For Each filename In FileList
                            cmbFilesNordea.Items.Add(filename)
                        Next
                        cmbFilesNordea.Enabled = True
                    End If

                Case "TOTALIN"
                    If cmbCompanyNordea.SelectedItem.Text <> "Branded Garments Cambodia" Then

                        Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("esdhConnectionString").ConnectionString)
                        Connection.Open()

                        cmbFilesNordea.Items.Clear()
                        cmbFilesNordea.Items.Add("")

                        ' TOTALIN files are always read from EnglishPaymentFile, whatever the
                        ' session language.
                        Cmd = New SqlCommand("SELECT tblEnterprisePayments." & "EnglishPaymentFile" & " FROM tblEnterprisePayments" & _
                                 " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" & _
                                 " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" & _
                                 " AND tblEnterprisePayments.isdeleted='0'", Connection)
                        Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyNordea.SelectedItem.Text)
                        Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                        DR = Cmd.ExecuteReader

                        While DR.Read

                            If Not FileList.Contains(DR("EnglishPaymentFile") & "") Then
                                FileList.Add(DR("EnglishPaymentFile") & "")
                            End If

                        End While

                        DR.Close()
                        'End English Language'


                        For Each filename In FileList
                            cmbFilesNordea.Items.Add(filename)
                        Next
                        cmbFilesNordea.Enabled = True
                    End If

            End Select

        Catch ex As Exception
            ShowMessage(ex.Message, "Error_Label", True)
        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds cmbFilesSUS, picking the file-name column from the session language; the reader
    ''' uses column index 0, so both query texts share the same reading loop.
    ''' </summary>
    Private Sub SUS_LoadFiles()

        Dim Cmd As New SqlCommand()
        Dim Connection As SqlConnection = Nothing
        Dim DR As SqlDataReader = Nothing

        Try

            cmdDownloadReportSUS.Enabled = False
            panelViewReportSUS.Visible = False

            cmbFilesSUS.Items.Clear()
            cmbFilesSUS.Enabled = False
            ' Clears the persisted report, like the other loaders, so a stale report is not
            ' restored after the company changes.
            Me.ViewState("lblReportHeader") = Nothing


            Dim FileList As New List(Of String)
            Dim filename As String
            Dim strSQL As String = ""

            ' For the excluded receiver no connection is opened and the list stays cleared and
            ' disabled.
            If cmbCompanySUS.SelectedItem.Text <> "Branded Garments Cambodia" Then

                Select Case Session("Language")
                    Case "Danish"
                        strSQL = "SELECT tblEnterprisePayments." & "DanishPaymentFile" & " FROM tblEnterprisePayments" &
                                 " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" &
                                 " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" &
                                 " AND tblEnterprisePayments.isdeleted='0'"

                    Case "English"
                        strSQL = "SELECT tblEnterprisePayments." & "EnglishPaymentFile" & " FROM tblEnterprisePayments" &
                                 " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" &
                                 " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" &
                                 " AND tblEnterprisePayments.isdeleted='0'"

                End Select

                Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("esdhConnectionString").ConnectionString)
                Connection.Open()

                cmbFilesSUS.Items.Clear()
                cmbFilesSUS.Items.Add("")

                Cmd = New SqlCommand(strSQL, Connection)
                Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanySUS.SelectedItem.Text)
                Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                DR = Cmd.ExecuteReader

                While DR.Read
                    ' Reading by ordinal works because each query text selects exactly one column.
                    If Not FileList.Contains(DR(0) & "") Then
                        FileList.Add(DR(0) & "")
                    End If
                End While

                DR.Close()

                For Each filename In FileList
                    cmbFilesSUS.Items.Add(filename)
                Next
                cmbFilesSUS.Enabled = True

            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Error_Label", True)
        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds cmbFilesBGMAX; its SQL text is set only for the Danish session language, and rows
    ''' are read from DanishPaymentFile by name.
    ''' </summary>
    Private Sub BGMAX_LoadFiles()

        Dim Cmd As New SqlCommand()
        Dim Connection As SqlConnection = Nothing
        Dim DR As SqlDataReader = Nothing

        Try

            cmdDownloadReportBGMAX.Enabled = False
            panelViewReportBGMAX.Visible = False

            cmbFilesBGMAX.Items.Clear()
            cmbFilesBGMAX.Enabled = False
            Me.ViewState("lblReportHeader") = Nothing


            Dim FileList As New List(Of String)
            Dim filename As String
            Dim strSQL As String = ""

            If cmbCompanyBGMAX.SelectedItem.Text <> "Branded Garments Cambodia" Then

                ' strSQL keeps its empty initial value unless this case matches.
                Select Case Session("Language")
                    Case "Danish"
                        strSQL = "SELECT tblEnterprisePayments." & "DanishPaymentFile" & " FROM tblEnterprisePayments" &
                                 " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" &
                                 " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" &
                                 " AND tblEnterprisePayments.isdeleted='0'"

                End Select

                Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("esdhConnectionString").ConnectionString)
                Connection.Open()

                cmbFilesBGMAX.Items.Clear()
                cmbFilesBGMAX.Items.Add("")

                Cmd = New SqlCommand(strSQL, Connection)
                Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyBGMAX.SelectedItem.Text)
                Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                DR = Cmd.ExecuteReader

                While DR.Read
                    If Not FileList.Contains(DR("DanishPaymentFile") & "") Then
                        FileList.Add(DR("DanishPaymentFile") & "")
                    End If
                End While

                DR.Close()

                For Each filename In FileList
                    cmbFilesBGMAX.Items.Add(filename)
                Next
                cmbFilesBGMAX.Enabled = True

            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Error_Label", True)
        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds cmbFilesTOTALIN; its SQL text is set only for the English session language, and
    ''' rows are read from EnglishPaymentFile by name.
    ''' </summary>
    Private Sub TOTALIN_LoadFiles()

        Dim Cmd As New SqlCommand()
        Dim Connection As SqlConnection = Nothing
        Dim DR As SqlDataReader = Nothing

        Try

            cmdDownloadReportTOTALIN.Enabled = False
            panelViewReportTOTALIN.Visible = False

            cmbFilesTOTALIN.Items.Clear()
            cmbFilesTOTALIN.Enabled = False
            Me.ViewState("lblReportHeader") = Nothing


            Dim FileList As New List(Of String)
            Dim filename As String
            Dim strSQL As String = ""

            If cmbCompanyTOTALIN.SelectedItem.Text <> "Branded Garments Cambodia" Then

                Select Case Session("Language")
                    Case "English"
                        strSQL = "SELECT tblEnterprisePayments." & "EnglishPaymentFile" & " FROM tblEnterprisePayments" &
                                 " WHERE tblEnterprisePayments.NatAdmReceiver = @NatAdmReceiver" &
                                 " AND tblEnterprisePayments.FinancialInstitute = @FinancialInstitute" &
                                 " AND tblEnterprisePayments.isdeleted='0'"

                End Select

                Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("esdhConnectionString").ConnectionString)
                Connection.Open()

                cmbFilesTOTALIN.Items.Clear()
                cmbFilesTOTALIN.Items.Add("")

                Cmd = New SqlCommand(strSQL, Connection)
                Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyTOTALIN.SelectedItem.Text)
                Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
                DR = Cmd.ExecuteReader

                While DR.Read
                    ' List.Contains scans the whole list, so each distinct name is kept once, in
                    ' the order it first appears.
                    If Not FileList.Contains(DR("EnglishPaymentFile") & "") Then
                        FileList.Add(DR("EnglishPaymentFile") & "")
                    End If
                End While

                DR.Close()

                For Each filename In FileList
                    cmbFilesTOTALIN.Items.Add(filename)
                Next
                cmbFilesTOTALIN.Enabled = True

            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Error_Label", True)
        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Shows the stored HTML report for the selected BGC company and fills cmbQuickSelectBGC with
    ''' the references stored alongside it. The strReference argument is not read in this method.
    ''' </summary>
    Private Sub BGC_LoadHTMLreport(strReference As String)

        Dim Cmd As New SqlCommand()
        Dim Connection As SqlConnection = Nothing
        Dim DR As SqlDataReader = Nothing

        Try

            Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("esdhConnectionString").ConnectionString)
            Connection.Open()

            ' Called after the connection is open and before any reads, so an open failure reaches
            ' the Catch before ClearViewstates runs.
            ClearViewstates()

            '''Get the latest HTML recon report
            Cmd = New SqlCommand("SELECT *" & _
                                 " FROM tblEnterprisePayments" & _
                                 " WHERE NatAdmReceiver = @NatAdmReceiver" & _
                                 " AND FinancialInstitute = @FinancialInstitute" & _
                                 " AND TypeOfFile = 'HTML'", Connection)
            Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyBGC.SelectedItem.Text)
            Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
            DR = Cmd.ExecuteReader

            ' Only the first row returned is used; any further HTML rows for the same company and
            ' institution are ignored.
            If DR.Read Then

                ' A null or empty Filedata column leaves the panel hidden and the download button
                ' unchanged.
                If DR("Filedata") & "" <> "" Then

                    lblReportHeader.Text = "Seneste rapport: "
                    Dim literalReport As New Literal
                    Dim strReportHTML As String
                    ' The stored column value is passed through UnZip, and the returned string is
                    ' inserted into the page as raw markup through a Literal.
                    strReportHTML = UnZip(DR("Filedata") & "")

                    literalReport.Text = strReportHTML

                    ' Clearing first keeps the placeholder holding a single report.
                    phReport.Controls.Clear()
                    phReport.Controls.Add(literalReport)

                    panelViewReport.Visible = True

                    'Used to persist PlaceHolder across Postbacks'
                    Me.ViewState("lblReportHeader") = (DR("Filedata") & "")

                    ' The button is enabled only when the stored path exists on the web server's
                    ' file system; the path is kept in a "filepath" attribute on the button.
                    If File.Exists(DR("Filepath") & "") Then
                        cmdDownloadReport.Enabled = True
                        cmdDownloadReport.Attributes.Add("filepath", DR("Filepath") & "")
                    Else
                        cmdDownloadReport.Enabled = False
                    End If

                End If


            End If

            ' The reader must be closed before the second command runs on the same connection.
            DR.Close()

            ' Appends to the header, so "Seneste rapport: " stays in front only when a report was
            ' found above; with institution "BGC" and a report found, the text becomes "Seneste
            ' rapport: BGC Betalingsrapport".
            lblReportHeader.Text &= Session("FinancialInstitution") & " Betalingsrapport"


            '''Populate cmbQuickSelect'''
            cmbQuickSelectBGC.Items.Clear()
            ' A fixed prompt as the first item, so the first real reference is not preselected.
            cmbQuickSelectBGC.Items.Add("Vælg hurtig forbindelse")
            Dim OutputList As New List(Of String)

            '''Get all references to NOTES-files
            Cmd = New SqlCommand("SELECT NOTES_Referencer" & _
                                " FROM tblEnterprisePayments" & _
                                " WHERE NatAdmReceiver = @NatAdmReceiver" & _
                                " AND FinancialInstitute = @FinancialInstitute" & _
                                " AND TypeOfFile = 'HTML'", Connection)
            Cmd.Parameters.AddWithValue("@NatAdmReceiver", cmbCompanyBGC.SelectedItem.Text)
            Cmd.Parameters.AddWithValue("@FinancialInstitute", Session("FinancialInstitution") & "")
            DR = Cmd.ExecuteReader

            If DR.Read Then

                Dim dataArray() As String

                ' Splits the semicolon-separated reference string; a null column becomes "" first,
                ' which yields one empty entry that the check below skips.
                dataArray = Split((DR("NOTES_Referencer") & "").ToString(), ";", -1, CompareMethod.Text)

                For Each Reference As String In dataArray

                    ' Empty pieces from doubled or trailing separators are skipped and repeats
                    ' kept once; for example "B;A;;B;" gives B and A, which the sort below turns
                    ' into A, B.
                    If Reference <> "" Then
                        If Not OutputList.Contains(Reference) Then
                            OutputList.Add(Reference)
                        End If
                    End If

                Next

            End If

            DR.Close()

            'Sort list alphabetically'
            OutputList.Sort()

            For Each Reference As String In OutputList
                cmbQuickSelectBGC.Items.Add(Reference)
            Next

            ' The label and list are shown only when at least one reference was found; otherwise
            ' both are hidden, even though the prompt item is still in the list.
            If OutputList.Count = 0 Then
                lblQuickSelectBGC.Visible = False
                cmbQuickSelectBGC.Visible = False
            Else
                lblQuickSelectBGC.Visible = True
                cmbQuickSelectBGC.Visible = True
            End If


        Catch ex As Exception
            ShowMessage(ex.Message, "Error_Label", True)
        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try

    End Sub


End Class
