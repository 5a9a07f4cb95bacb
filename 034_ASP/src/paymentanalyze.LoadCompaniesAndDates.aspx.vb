' Prepares the report-request panels of a payment reconciliation page and streams finished report
' files to the browser. Each *_LoadCompany method resets one source's panel, writes filter values
' into Session, and fills that source's company dropdown from a distinct-customer query, keeping
' only names the current user may see. LoadPaymentDates and LoadFNSloaddataBGC reuse the date
' column that BGC_LoadCompany stored in Session("for_BGC_PaymentDateOrCreditDateField"), so
' BGC_LoadCompany must run first. LoadFNSbgc and LoadFNSnordea rebuild statistics grids by having
' a loaddata helper set the grid's DataSource before calling DataBind. Every query opens its own
' connection and closes it in a Finally block.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.IO

Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Streams the file named by the clicked control's "reportFile" attribute as an attachment.
    ''' sender is typed Object, so Attributes is resolved late at run time and the sender must be a
    ''' control that has an Attributes collection. If the file does not exist, nothing is written
    ''' and the page renders as usual.
    ''' </summary>
    Protected Sub cmdDownloadReport_Click(sender As Object, e As System.EventArgs) Handles cmdDownloadReport.Click

        'Only same name and server-side extension will work
        Dim NewFile As FileInfo

        NewFile = New System.IO.FileInfo(sender.Attributes("reportFile"))
        If NewFile.Exists Then
            With Response
                ' The content type comes from the extension only, e.g. "report.xlsx" passes
                ' ".xlsx" to GetMimeType.
                .ContentType = GetMimeType(Path.GetExtension(NewFile.Name))
                ' Only the name part is sent, so a full server path never reaches the browser's
                ' save dialog.
                .AddHeader("Content-Disposition", "attachment; filename=" & Path.GetFileName(NewFile.FullName))
                .AddHeader("Content-Length", NewFile.Length.ToString)
                .WriteFile(NewFile.FullName)
                .Flush()
                ' Response.End stops the rest of the page lifecycle, so no page markup is appended
                ' after the file bytes.
                .End()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Same download steps as cmdDownloadReport_Click, driven by the Nordea panel's button.
    ''' </summary>
    Protected Sub cmdDownloadReportNordea_Click(sender As Object, e As System.EventArgs) Handles cmdDownloadReportNordea.Click
        'Only same name and server-side extension will work
        Dim NewFile As FileInfo

        NewFile = New System.IO.FileInfo(sender.Attributes("reportFile"))
        If NewFile.Exists Then
            With Response
                .ContentType = GetMimeType(Path.GetExtension(NewFile.Name))
                .AddHeader("Content-Disposition", "attachment; filename=" & Path.GetFileName(NewFile.FullName))
                .AddHeader("Content-Length", NewFile.Length.ToString)
                .WriteFile(NewFile.FullName)
                .Flush()
                .End()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Resets the BGC panel for reconciliation option strOption and chooses which date column the
    ''' BGC queries filter on. For "FIX", it skips the company query and triggers the company-change
    ''' logic directly. For any other option, it lists customers whose chosen date falls within the
    ''' last five days.
    ''' </summary>
    Private Sub BGC_LoadCompany(ByVal strOption As String)
        Dim da As SqlCommand
        Dim con As SqlConnection = Nothing
        Dim fns As SqlDataReader = Nothing

        da = New SqlCommand
        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()

            'finns något??
            cmdDownloadReport.Enabled = False

            panelRequestReportBGC.Visible = True
            panelViewReport.Visible = False
            cmbPaymentDate.Items.Clear()
            cmbPaymentDate.Enabled = False
            cmbFilesBGC.Items.Clear()
            cmbFilesBGC.Enabled = False
            cmbQuickSelectBGC.Items.Clear()
            gridFNS.Visible = False
            ' The header is the shared header text followed by the raw option code.
            lblReportBGCheader.Text = header & strOption
            ' Clears any previously chosen reference file so a stale selection is not reused after
            ' the option changes.
            ViewState("BGC_strOtherReferenceDateFile") = Nothing

            cmbCompanyBGC.Items.Clear()
            ' For "FIX", the dropdown holds only the "everyone" entry and selects it, because no
            ' per-company query is run.
            If strOption = "FIX" Then
                cmbCompanyBGC.Items.Add(everyone)
                cmbCompanyBGC.Text = everyone
            Else
                'BGC Deposit

                lblBGCpaymentDate.Visible = True
                cmbPaymentDate.Visible = True
                lblBGCfile.Visible = True
                cmbFilesBGC.Visible = True

                cmbCompanyBGC.Items.Add(everyone)
            End If

            ' The default is PaymentDate. The value is later inserted as a column name into SQL
            ' here, in LoadPaymentDates and in LoadFNSloaddataBGC.
            Session("for_BGC_PaymentDateOrCreditDateField") = "PaymentDate"
            ' "FIX.BS.Handelsbanken", "PG-B" and "FIX" filter on CreditDate and show the date
            ' picker. "CD-PG-R" also uses CreditDate but hides the picker. Every other option
            ' keeps PaymentDate and hides it.
            If strOption = "FIX.BS.Handelsbanken" Or strOption = "PG-B" Or strOption = "FIX" Then
                Session("for_BGC_PaymentDateOrCreditDateField") = "CreditDate"
                lblBGCpaymentDate.Visible = True
                cmbPaymentDate.Visible = True
            ElseIf strOption = "CD-PG-R" Then
                Session("for_BGC_PaymentDateOrCreditDateField") = "CreditDate"
                lblBGCpaymentDate.Visible = False
                cmbPaymentDate.Visible = False
            Else
                'do not search for credit date
                lblBGCpaymentDate.Visible = False
                cmbPaymentDate.Visible = False
            End If

            ' The nine listed options all get the same extra condition. Any other option,
            ' including "FIX", leaves it empty. The fragment begins with " AND" because it is
            ' appended after the date condition.
            Session("for_BGC_wherequery") = ""
            Select Case strOption
                Case "FIX.BS.30"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case "CD-PG-DB"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case "CD-PG-T-DB"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"

                Case "CD-T-DB"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case "CD-DB"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case "CD-DB-T"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case "FIX.BS.Handelsbanken"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case "PG-B"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case "CD-PG-R"
                    Session("for_BGC_wherequery") = " AND totalInBGConHoldingAccount > 0 AND tblReconcileBGCrecords.dateTo = tblReconcileBGCrecords.dateFrom"
                Case Else
            End Select

            ' "FIX" fills no company list. Its dropdown already holds "everyone", and the
            ' selection handler is called at once to continue loading.
            If strOption = "FIX" Then
                CompanyBGC_SelectedIndexChanged()
            Else
                'BGC Deposit

                da = New SqlCommand("SELECT DISTINCT customerName FROM tblReconcileBGCrecords WHERE " & Session("for_BGC_PaymentDateOrCreditDateField") & " >= DATEADD(day, -5, GETDATE()) " & Session("for_BGC_wherequery") & " ORDER BY customerName", con)

                ' Example for "PG-B": the query selects names where CreditDate >= GETDATE() minus
                ' 5 days, holding-account total > 0 and dateTo = dateFrom, in name order.
                fns = da.ExecuteReader
                While fns.Read
                    ' A name is added when Session(Ts_Key) is "True", or when
                    ' Session("myCustomers") contains the name wrapped in single quotes. For
                    ' example, 'AB' does not match inside 'ABC'. VB's Or evaluates both sides, so
                    ' "myCustomers" must exist in Session even when Ts_Key is "True", or ToString
                    ' throws.
                    If Session(Ts_Key) = "True" Or Session("myCustomers").ToString.Contains("'" & fns("customerName").ToString & "'") Then
                        cmbCompanyBGC.Items.Add(fns("customerName").ToString & "")
                    End If
                End While
                fns.Close()

            End If
        Catch ex As Exception
            ' Errors are reported through ShowMessage with this method's label. Items added before
            ' the failure stay in the dropdown.
            ShowMessage(ex.Message, "LoadCompany", True)
        Finally
            ' con and fns start as Nothing, so this cleanup also works when the connection failed
            ' to open or the reader was never created.
            If fns IsNot Nothing Then
                fns.Close()
            End If
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Resets the Nordea panel and fills its company list. strType only sets the where fragment,
    ''' and every branch sets it to an empty string. Layout and query are chosen by
    ''' Session("for_Nordea_ReconMethod").
    ''' </summary>
    Private Sub NORDEA_LoadCompany(ByVal strType As String)
        Dim da As SqlCommand
        Dim con As SqlConnection = Nothing
        Dim fns As SqlDataReader = Nothing

        da = New SqlCommand
        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()


            Session("for_BGC_wherequery") = ""
            Select Case strType
                Case "FIX"
                    Session("for_BGC_wherequery") = ""
                Case "CD-OT-DB"
                    Session("for_BGC_wherequery") = ""
                Case "CD-DB"
                    Session("for_BGC_wherequery") = ""
                Case "SWE-DB"
                    Session("for_BGC_wherequery") = ""
                Case Manual_Reconcile
                    Session("for_BGC_wherequery") = ""
                Case "SWE-ALL"
                    Session("for_BGC_wherequery") = ""
                Case "STO-ALL"
                    Session("for_BGC_wherequery") = ""
                Case Else
            End Select

            gridFNSnordea.Visible = False
            cmdDownloadReportNordea.Enabled = False

            panelRequestReportNordea.Visible = True
            panelViewReportNordea.Visible = False
            cmbFilesNordea.Items.Clear()
            cmbFilesNordea.Enabled = False
            cmbQuickSelectNORDEA.Items.Clear()
            Dim headerName As String = ""
            ' The header suffix depends on the method. "SWE-DB" is shown as " PG-B", and methods
            ' not listed get no suffix. File controls are made visible for "CD-OT-DB" and "CD-DB"
            ' and are left as they are otherwise.
            Select Case Session("for_Nordea_ReconMethod")
                Case "CD-OT-DB"
                    lblFileNordea.Visible = True
                    cmbFilesNordea.Visible = True
                    headerName = headerName & " CD-OT-DB"
                Case "CD-DB"
                    lblFileNordea.Visible = True
                    cmbFilesNordea.Visible = True
                    headerName = headerName & " CD-DB"
                Case "SWE-DB"
                    headerName = headerName & " PG-B"
            End Select

            lblReportNordeaHeader.Text = header & headerName
            ViewState("NORDEA_strOtherReferenceDateFile") = Nothing

            cmbCompanyNordea.Items.Clear()

            ' Both branches add "everyone", but only "SWE-DB" selects it, because that method
            ' loads without a company list.
            If Session("for_Nordea_ReconMethod") = "SWE-DB" Then
                cmbCompanyNordea.Items.Add(everyone)
                cmbCompanyNordea.Text = everyone
            Else
                cmbCompanyNordea.Items.Add(everyone)

            End If


            ' "CD-OT-DB" looks back 5 days on dateTo. "CD-DB" looks back 60 days on dateFrom.
            Select Case Session("for_Nordea_ReconMethod")

                Case "CD-OT-DB"
                    da = New SqlCommand("SELECT DISTINCT customerName FROM tblReconcileNORDEAnew WHERE dateTo >= DATEADD(day, -5, GETDATE()) " & Session("for_BGC_wherequery") & " ORDER BY customerName", con)

                Case "CD-DB"

                    da = New SqlCommand("SELECT DISTINCT customerName FROM tblReconcileNORDEAnew WHERE dateFrom >= DATEADD(day, -60, GETDATE()) " & Session("for_BGC_wherequery") & " ORDER BY customerName", con)

            End Select

            ' "SWE-DB" runs the company-change handler directly instead of reading customer names.
            If Session("for_Nordea_ReconMethod") = "SWE-DB" Then
                CompanyNordea_SelectedIndexChanged()
            Else
                'load companies
                fns = da.ExecuteReader
                While fns.Read
                    If Session(Ts_Key) = "True" Or Session("myCustomers").ToString.Contains("'" & fns("customerName").ToString & "'") Then
                        cmbCompanyNordea.Items.Add(fns("customerName").ToString & "")
                    End If
                End While
                fns.Close()
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "NORDEA_LoadCompany", True)
        Finally
            If fns IsNot Nothing Then
                fns.Close()
            End If
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
    Private Sub SUS_LoadCompany(ByVal strType As String)
        Dim da As SqlCommand
        Dim con As SqlConnection = Nothing
        Dim fns As SqlDataReader = Nothing

        da = New SqlCommand
        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()

            Session("for_BGC_wherequery") = strType

            cmdDownloadReportSUS.Enabled = False
            panelRequestReportSUS.Visible = True
            panelViewReportSUS.Visible = False
            cmbFilesSUS.Items.Clear()
            cmbFilesSUS.Enabled = False
            ' Requires an item to be selected in cmbType. Otherwise SelectedItem is Nothing, the
            ' call throws, and the Catch reports it.
            Dim txt As String = cmbType.SelectedItem.Text
            lblReportSUSheader.Text = header & txt
            ViewState("SUS_strOtherReferenceDateFile") = Nothing

            cmbCompanySUS.Items.Clear()
            cmbCompanySUS.Items.Add(everyone)


            ' "FIX" and "PG-B" build the same SQL text.
            Select Case Session("for_Sus_ReconMethod")

                Case "FIX"
                    da = New SqlCommand("SELECT DISTINCT tblReconcileSUSrecords.customerName,tblReconcileSUSrecords.categoryType AS Expr1,tblReconcileSUSrecords.categorySubType AS Expr2 FROM tblReconcileSUSrecords INNER JOIN tblCategoriesSUS ON tblReconcileSUSrecords.categoryType = tblCategoriesSUS.categoryType AND tblReconcileSUSrecords.categorySubType = tblCategoriesSUS.categorySubType WHERE  tblReconcileSUSrecords.conclusionTypeID=1 AND tblReconcileSUSrecords.categoryType = @categoryType ORDER BY customerName", con)
                Case "PG-B"
                    da = New SqlCommand("SELECT DISTINCT tblReconcileSUSrecords.customerName,tblReconcileSUSrecords.categoryType AS Expr1,tblReconcileSUSrecords.categorySubType AS Expr2 FROM tblReconcileSUSrecords INNER JOIN tblCategoriesSUS ON tblReconcileSUSrecords.categoryType = tblCategoriesSUS.categoryType AND tblReconcileSUSrecords.categorySubType = tblCategoriesSUS.categorySubType WHERE tblReconcileSUSrecords.conclusionTypeID=1 AND tblReconcileSUSrecords.categoryType = @categoryType ORDER BY customerName", con)
            End Select
            ' The parameter is added after the Select, so it binds to whichever command was built.
            ' A Nothing strType is sent as an empty string.
            da.Parameters.AddWithValue("@categoryType", If(strType, ""))


            'load companies
            fns = da.ExecuteReader
            ' DISTINCT covers name, type and subtype, and each row adds an item. A customer with
            ' two subtypes in the category therefore appears twice.
            While fns.Read
                If Session(Ts_Key) = "True" Or Session("myCustomers").ToString.Contains("'" & fns("customerName").ToString & "'") Then
                    cmbCompanySUS.Items.Add(fns("customerName").ToString & "")
                End If
            End While
            fns.Close()
        Catch ex As Exception
            ShowMessage(ex.Message, "SUS_LoadCompany", True)
        Finally
            If fns IsNot Nothing Then
                fns.Close()
            End If
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Resets the BGMAX panel. When strType equals Manual_Reconcile, it lists customers whose
    ''' dateFrom falls within the last five days, filtered by the same visibility rule as the other
    ''' loaders.
    ''' </summary>
    Private Sub BGMAX_LoadCompany(ByVal strType As String)
        Dim da As SqlCommand
        Dim con As SqlConnection = Nothing
        Dim fns As SqlDataReader = Nothing

        da = New SqlCommand
        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()

            cmdDownloadReportBGMAX.Enabled = False
            panelRequestReportBGMAX.Visible = True
            panelViewReportBGMAX.Visible = False
            cmbFilesBGMAX.Items.Clear()
            cmbFilesBGMAX.Enabled = False
            Session("for_BGC_wherequery") = ""
            Select Case strType
                Case Manual_Reconcile
                    Session("for_BGC_wherequery") = ""
            End Select

            ' The header shows strType as passed in.
            lblReportBGMAXheader.Text = header & strType
            ViewState("BGMAX_strOtherReferenceDateFile") = Nothing

            cmbCompanyBGMAX.Items.Clear()
            cmbCompanyBGMAX.Items.Add(everyone)

            Select Case strType
                Case Manual_Reconcile
                    da = New SqlCommand("SELECT DISTINCT customerName FROM tblReconcileBGMAXrecords WHERE dateFrom >= DATEADD(day, -5, GETDATE()) " & Session("for_BGC_wherequery") & " ORDER BY customerName", con)

            End Select

            'load companies
            fns = da.ExecuteReader
            While fns.Read
                If Session(Ts_Key) = "True" Or Session("myCustomers").ToString.Contains("'" & fns("customerName").ToString & "'") Then
                    cmbCompanyBGMAX.Items.Add(fns("customerName").ToString & "")
                End If
            End While
            fns.Close()
        Catch ex As Exception
            ShowMessage(ex.Message, "BGMAX_LoadCompany", True)
        Finally
            If fns IsNot Nothing Then
                fns.Close()
            End If
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Resets the TOTALIN panel. The company query is chosen by Session("for_TOTALIN_ReconMethod")
    ''' and not by strType; strType only sets the header and an always-empty where fragment.
    ''' </summary>
    Private Sub TOTALIN_LoadCompany(ByVal strType As String)
        Dim da As SqlCommand
        Dim con As SqlConnection = Nothing
        Dim fns As SqlDataReader = Nothing

        da = New SqlCommand
        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()

            Session("for_BGC_wherequery") = ""
            Select Case strType
                Case "Manual"
                    Session("for_BGC_wherequery") = ""
            End Select

            'finns något??
            cmdDownloadReportTOTALIN.Enabled = False

            panelRequestReportTOTALIN.Visible = True
            panelViewReportTOTALIN.Visible = False
            cmbFilesTOTALIN.Items.Clear()
            cmbFilesTOTALIN.Enabled = False
            Dim Text As String = ""
            Select Case Session("for_TOTALIN_ReconMethod")
                Case Manual_Reconcile
                    Text = Text & "Manual"
            End Select

            lblReportTOTALINheader.Text = header & strType
            ViewState("TOTALIN_strOtherReferenceDateFile") = Nothing

            cmbCompanyTOTALIN.Items.Clear()
            cmbCompanyTOTALIN.Items.Add(everyone)


            Select Case Session("for_TOTALIN_ReconMethod")
                Case Manual_Reconcile

                    ' The date window has both ends: paymentDate from 5 days ago up to now, so
                    ' rows dated in the future are left out.
                    da = New SqlCommand("SELECT DISTINCT customerName FROM tblReconcileTOINrecords WHERE (paymentDate >= DATEADD(day, -5, GETDATE())) AND (paymentDate <= GETDATE()) " & Session("for_BGC_wherequery") & " ORDER BY customerName", con)

            End Select

            'load companies
            fns = da.ExecuteReader
            While fns.Read
                If Session(Ts_Key) = "True" Or Session("myCustomers").ToString.Contains("'" & fns("customerName").ToString & "'") Then
                    cmbCompanyTOTALIN.Items.Add(fns("customerName").ToString & "")
                End If
            End While
            fns.Close()

        Catch ex As Exception
            ShowMessage(ex.Message, "TOTALIN_LoadCompany", True)
        Finally
            If fns IsNot Nothing Then
                fns.Close()
            End If
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Refills the BGC date dropdown for the selected company. It filters on the column that
    ''' BGC_LoadCompany stored in Session. For CreditDate, rows are chosen by CreditDate but their
    ''' PaymentDate values are listed, newest first, as yyyy-MM-dd.
    ''' </summary>
    Private Sub LoadPaymentDates()
        Dim da As SqlCommand
        Dim con As SqlConnection = Nothing
        Dim fns As SqlDataReader = Nothing
        da = New SqlCommand

        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()

            'finns något??
            cmdDownloadReport.Enabled = False
            panelRequestReportBGC.Visible = True
            panelViewReport.Visible = False
            cmbPaymentDate.Items.Clear()
            cmbPaymentDate.Enabled = False
            cmbFilesBGC.Items.Clear()
            cmbFilesBGC.Enabled = False
            cmbQuickSelectBGC.Items.Clear()
            ViewState("BGC_strOtherReferenceDateFile") = Nothing
            cmbPaymentDate.Items.Clear()
            cmbPaymentDate.Items.Add(everyDepositDate)
            ' With "everyone" selected, the dropdown keeps only the all-dates entry and stays
            ' disabled. If no company is selected at all, SelectedItem is Nothing and the Catch
            ' reports the error.
            If cmbCompanyBGC.SelectedItem.Text <> everyone Then

                ' deploymentDate is inserted as a quoted SQL literal, while the company name is
                ' passed as a parameter.
                da = New SqlCommand("SELECT DISTINCT PaymentDate FROM tblReconcileBGCrecords WHERE " & Session("for_BGC_PaymentDateOrCreditDateField") & " > '" & deploymentDate & "' AND (customerName = @customerName) ORDER BY PaymentDate DESC", con)
                da.Parameters.AddWithValue("@customerName", cmbCompanyBGC.SelectedItem.Text)

                fns = da.ExecuteReader
                While fns.Read
                    cmbPaymentDate.Items.Add(Format(fns("PaymentDate"), "yyyy-MM-dd"))
                End While
                fns.Close()
                cmbPaymentDate.Enabled = True
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "LoadPaymentDates", True)
        Finally
            If fns IsNot Nothing Then
                fns.Close()
            End If
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Shows BGC match statistics. The helper must set gridFNS.DataSource before DataBind runs. If
    ''' the helper fails, it reports its own error, and binding still runs with whatever DataSource
    ''' the grid already had.
    ''' </summary>
    Private Sub LoadFNSbgc()
        Try
            ViewState("BGC_strOtherReferenceDateFile") = Nothing
            phReport.Controls.Clear() 'Dynamic controls MUST be recreated on every page!
            lblReportHeader.Text = "Match statistics by Company and Month"
            LoadFNSloaddataBGC()
            gridFNS.DataBind()
            gridFNS.Visible = True
            panelViewReport.Visible = True
        Catch ex As Exception
            ShowMessage(ex.Message, "LoadFNSbgc", True)
        End Try
    End Sub
    ''' <summary>
    ''' Nordea counterpart of LoadFNSbgc, using its own placeholder, grid and panel.
    ''' </summary>
    Private Sub LoadFNSnordea()
        Try
            ViewState("NORDEA_strOtherReferenceDateFile") = Nothing
            phReportNordea.Controls.Clear() 'Dynamic controls MUST be recreated on every page!
            lblReportHeaderNordea.Text = "Match statistics by Company and Month"
            LoadFNSloaddataNORDEA()
            gridFNSnordea.DataBind()
            gridFNSnordea.Visible = True
            panelViewReportNordea.Visible = True
        Catch ex As Exception
            ShowMessage(ex.Message, "LoadFNSnordea", True)
        End Try
    End Sub
    ''' <summary>
    ''' Fills a DataSet from the statistics view for the BGC table, restricted to rows whose chosen
    ''' date column is after deploymentDate, and assigns it as the grid's source. Binding is left to
    ''' the caller. The grid binds the DataSet's first table.
    ''' </summary>
    Private Sub LoadFNSloaddataBGC()
        Dim adapter As SqlDataAdapter
        Dim con As SqlConnection = Nothing
        adapter = Nothing

        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()

            adapter = New SqlDataAdapter("SELECT * FROM viw_fns_statistics WHERE (" & Session("for_BGC_PaymentDateOrCreditDateField") & ">'" & deploymentDate & "') AND  tableName='tblReconcileBGCrecords'", con)

            Dim ds As New DataSet
            Dim iNumRows As Integer = adapter.Fill(ds)

            gridFNS.DataSource = ds

        Catch ex As Exception
            ' This label is shared with the Nordea helper, so the message alone does not tell the
            ' two apart.
            ShowMessage(ex.Message, "LoadFNSloaddata", True)
        Finally
            If Not con Is Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same as LoadFNSloaddataBGC but for the Nordea table, with no date restriction: every
    ''' statistics row for that table is loaded.
    ''' </summary>
    Private Sub LoadFNSloaddataNORDEA()
        Dim adapter As SqlDataAdapter
        Dim con As SqlConnection = Nothing
        adapter = Nothing

        Try
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("con").ConnectionString)
            con.Open()

            adapter = New SqlDataAdapter("SELECT * FROM viw_fns_statistics WHERE  tableName='tblReconcileNORDEAnew'", con)


            Dim ds As New DataSet
            Dim iNumRows As Integer = adapter.Fill(ds)

            gridFNSnordea.DataSource = ds

        Catch ex As Exception
            ShowMessage(ex.Message, "LoadFNSloaddata", True)
        Finally
            If Not con Is Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub
End Class
