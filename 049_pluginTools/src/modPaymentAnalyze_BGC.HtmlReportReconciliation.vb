' Builds the HTML reconciliation report for a parsed payment file by walking the records in gBGC
' in order and adding table rows for each record type it recognises. The TK11 record supplies the
' introduction and opens the "Reconciliation Reports" section, TK40 to TK43 records add balance,
' payout, closing and monitoring subsections, and TK29 adds the totals; any other record type is
' skipped. Rows are built by ReportTableAddRow, and the finished table is rendered to a string. On
' any exception the error is logged and an empty string is returned, so callers get "" rather than
' a partial report.
Imports System.Data.OleDb
Imports System.Web.UI.HtmlControls

Partial Module modPaymentAnalyze_BGC

#Region "Reports & Accounting"

    ' ---- HTML report -------------------------------------------------------------------------------------
    Private Function BGC_CreateReportHtml_Reconciliation_Report() As String
        Try

            ' Column count passed to every ReportTableAddRow call so all rows share one table
            ' width; the second argument in those calls runs from 1 for top headers to 4 for
            ' detail lines under a subsection.
            Dim iReportColumns As Integer = 5

            Dim oTable As New HtmlTable()
            oTable.Attributes.Add("cellpadding", "0")
            oTable.Attributes.Add("cellspacing", "0")
            oTable.Attributes.Add("width", "100%")

            ' Named anchor at the start of the table, paired with the 'bottom' anchor added after
            ' the loop, so the report can be linked to in-page.
            oTable.Rows.Add(ReportTableAddRow(iReportColumns, 1, "<a name='top'></a>", "pa_report_header"))

            ' Rows come out in the same order as the records in gBGC, so the subsection rows only
            ' fall under the "Reconciliation Reports" header if the TK11 record comes before them
            ' in the list.
            For Each o In gBGC
                If TypeOf o Is clsBGC_TK11 Then
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 1, "Introduction", "pa_report_header"))
                    ' Giro number is left-padded with zeros to ten characters, e.g. "12345"
                    ' becomes "0000012345"; a longer value is left unchanged.
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Senders Giro Number: " & CType(o, clsBGC_TK11).SendersGiroNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    ' Dates 50 or more years before now print as a bare label. An unset Date (year
                    ' 1) yields a difference of about two thousand years, so it shows blank
                    ' instead of 0001-01-01; future dates give a negative difference and are
                    ' printed.
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK11).SendersCreationDate, Now) < 50 Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Creation Date: " & CType(o, clsBGC_TK11).SendersCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Creation Date: ", "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK11).PaymentDate, Now) < 50 Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Payment Date: " & CType(o, clsBGC_TK11).PaymentDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Payment Date: ", "pa_report_entry"))
                    End If
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Product: " & CType(o, clsBGC_TK11).Product, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Currency Code: " & CType(o, clsBGC_TK11).CurrencyCode, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Reconciliation Reports", "pa_report_section"))
                ElseIf TypeOf o Is clsBGC_TK40_RR Then
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 3, "<b>- Opening Balance -</b>", "pa_report_entry"))
                    ' Each amount line is added only when its text is non-empty, so missing fields
                    ' drop their whole line rather than showing an empty label.
                    If CType(o, clsBGC_TK40_RR).OpeningBalance <> "" Then
                        ' The Negative... value is joined directly in front of the amount with no
                        ' separator, so whatever text that property holds becomes the prefix of
                        ' the displayed figure.
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Opening Balance: " & CType(o, clsBGC_TK40_RR).NegativeOpeningBalance & CType(o, clsBGC_TK40_RR).OpeningBalance, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK40_RR).OpeningBalanceDeductions <> "" Then
                        ' The deduction amounts in this record have no sign prefix joined to them,
                        ' unlike the opening balance and processed invoice totals.
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Opening Balance Deductions: " & CType(o, clsBGC_TK40_RR).OpeningBalanceDeductions, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK40_RR).TotalAmountProcessedInvoices <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Total Amount Processed Invoices: " & CType(o, clsBGC_TK40_RR).NegativeTotalAmount & CType(o, clsBGC_TK40_RR).TotalAmountProcessedInvoices, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK40_RR).TotalAmountProcessedDeductions <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Total Amount Processed Deductions: " & CType(o, clsBGC_TK40_RR).TotalAmountProcessedDeductions, "pa_report_entry"))
                    End If
                ElseIf TypeOf o Is clsBGC_TK41_RR Then
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 3, "<b>- Paid Out And Cancellations -</b>", "pa_report_entry"))
                    If CType(o, clsBGC_TK41_RR).TotalAmountPaidInvoices <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Total Amount Paid Invoices: " & CType(o, clsBGC_TK41_RR).TotalAmountPaidInvoices, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK41_RR).CreditInvoices <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Credit Invoices: " & CType(o, clsBGC_TK41_RR).CreditInvoices, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK41_RR).TotalAmountCancelledInvoices <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Total Amount Cancelled Invoices: " & CType(o, clsBGC_TK41_RR).TotalAmountCancelledInvoices, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK41_RR).TotalAmountCancelledDeductions <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Total Amount Cancelled Deductions: " & CType(o, clsBGC_TK41_RR).TotalAmountCancelledDeductions, "pa_report_entry"))
                    End If
                ElseIf TypeOf o Is clsBGC_TK42_RR Then
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 3, "<b>- Closing Balance And Reported Invoices -</b>", "pa_report_entry"))
                    If CType(o, clsBGC_TK42_RR).TotalAmountReportedInvoices <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Total Amount Reported Invoices: " & CType(o, clsBGC_TK42_RR).NegativeTotalAmountReportedInvoices & CType(o, clsBGC_TK42_RR).TotalAmountReportedInvoices, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK42_RR).ReportedDeductions <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Reported Deductions: " & CType(o, clsBGC_TK42_RR).ReportedDeductions, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK42_RR).ClosingBalance <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Closing Balance: " & CType(o, clsBGC_TK42_RR).NegativeClosingBalance & CType(o, clsBGC_TK42_RR).ClosingBalance, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK42_RR).ClosingBalanceDeductions <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Closing Balance Deductions: " & CType(o, clsBGC_TK42_RR).ClosingBalanceDeductions, "pa_report_entry"))
                    End If
                ElseIf TypeOf o Is clsBGC_TK43_RR Then
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 3, "<b>- Monitored Instructions -</b>", "pa_report_entry"))
                    ' Same 50-year rule as in the introduction: an unset or very old payment date
                    ' leaves the label empty.
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK43_RR).DateOfPaymentDeduction, Now) < 50 Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Date Of Payment: " & CType(o, clsBGC_TK43_RR).DateOfPaymentDeduction.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Date Of Payment: ", "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK43_RR).AmountOfInvoicesAndDeductions <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Amount Of Invoices And Deductions: " & CType(o, clsBGC_TK43_RR).AmountOfInvoicesAndDeductions, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK43_RR).AmountOfCreditInvoices <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Amount Of Credit Invoices: " & CType(o, clsBGC_TK43_RR).AmountOfCreditInvoices, "pa_report_entry"))
                    End If
                    If CType(o, clsBGC_TK43_RR).CommentCode <> "" Then
                        oTable.Rows.Add(ReportTableAddRow(iReportColumns, 4, "Comment: " & CType(o, clsBGC_TK43_RR).CommentCode, "pa_report_entry"))
                    End If
                ElseIf TypeOf o Is clsBGC_TK29 Then
                    ' Unlike the subsection records, the totals are printed without an empty
                    ' check, so their labels always appear even when a value is empty.
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 1, "Total Amount", "pa_report_section"))
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Number of Payment Records: " & CType(o, clsBGC_TK29).NumberOfPaymentRecords, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Total Amount: " & CType(o, clsBGC_TK29).TotalAmount, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 2, "Negative Total Amount: " & CType(o, clsBGC_TK29).NegativeTotalAmount, "pa_report_entry"))
                    ' Blank spacer row (a non-breaking space keeps the cell from collapsing)
                    ' separating the totals from whatever follows.
                    oTable.Rows.Add(ReportTableAddRow(iReportColumns, 1, "&nbsp;", "pa_report_entry"))
                End If
            Next

            ' Closing anchor, the target for links to the end of the report.
            oTable.Rows.Add(ReportTableAddRow(iReportColumns, 1, "<a name='bottom'></a>", "pa_report_entry"))

            ' ---------------------------------------------------------------------------------------------------------------
            Dim sw As New System.IO.StringWriter()
            ' The table is rendered through an HtmlTextWriter wrapped around a StringWriter, so
            ' the markup is collected in memory and returned as a string rather than written to a
            ' page response.
            Dim hw As New System.Web.UI.HtmlTextWriter(sw)

            oTable.RenderControl(hw)
            Return sw.ToString()

        Catch ex As Exception
            ' The logged text names BGC_CreateReportHtml_RR, not this function's full name, so
            ' search logs for that text; execution then falls through to the empty-string return
            ' below.
            LogMessage(">>> ERROR in BGC_CreateReportHtml_RR: " + ex.Message, LogMessageEnum.eError, True)
        End Try

        ' Reached only when an exception was caught, because the normal path returns the rendered
        ' markup inside the Try.
        Return ""
    End Function

#End Region

End Module
