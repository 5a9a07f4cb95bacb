' Builds the HTML body of a Bankgiro cancellations report by walking the parsed records in gBGC in
' their stored order and adding table rows for each record whose runtime type it recognises. Every
' row goes through ReportTableAddRow with the same column count, a level of 1 to 3 and a CSS class
' that marks headers, sections or entries. The table is framed by 'top' and 'bottom' anchor rows
' and rendered to one string. Any exception is logged and turns the whole result into an empty
' string, so callers never receive a partial table.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Collection
Imports System.IO
Imports GemBox.Spreadsheet
Imports System.Web.UI.HtmlControls
Imports System.Web.UI

Partial Module modPaymentAnalyze_BGC

    ''' <summary>
    ''' Returns the rendered table markup on success, or "" after any exception; rows appear in
    ''' exactly the order the records sit in gBGC.
    ''' </summary>
    Private Function BGC_CreateReportHtml_Cancellations() As String

        Try
            ' Passed unchanged to every ReportTableAddRow call, so all rows share one column
            ' count; change it here rather than per row.
            Dim numberofcolumns As Integer = 5

            'Prepare the HTML table
            Dim tbl As New HtmlTable
            ' Zero padding and spacing plus full width make the rendered table fill its container
            ' without gaps between cells.
            tbl.Attributes.Add("cellpadding", "0")
            tbl.Attributes.Add("cellspacing", "0")
            tbl.Attributes.Add("width", "100%")

            ' The 'top' anchor row comes first and pairs with the 'bottom' anchor added after the
            ' loop, so in-page links can jump to either end of the report.
            tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 1, "<a name='top'></a>", "pa_report_header"))

            ' Each record is matched by its runtime type in an ElseIf chain, so it produces rows
            ' from at most one branch; a record whose type is not listed adds no rows and raises
            ' no error.
            For Each o In gBGC

                If TypeOf (o) Is clsBGCSP_TK11 Then
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 1, "Introduction", "pa_report_header"))
                    ' PadLeft pads with zeros to 10 characters, so "123456" becomes "0000123456";
                    ' values of 10 or more characters are left unchanged.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Senders Giro Number: " & DirectCast(o, clsBGCSP_TK11).SendersGiroNumber.PadLeft(10, "0"), "pa_report_entry"))
                    ' DateDiff by year counts calendar-year boundaries, so the date is printed
                    ' only when the current year minus the date's year is below 50. An unset Date
                    ' (year 1) gives a difference in the thousands and prints an empty label
                    ' instead. A future date gives a negative difference and is printed.
                    If DateDiff(DateInterval.Year, DirectCast(o, clsBGCSP_TK11).BankgiroCreationDate, Now()) < 50 Then
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Bankgiro Creation Date: " & DirectCast(o, clsBGCSP_TK11).BankgiroCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Bankgiro Creation Date: ", "pa_report_entry"))
                    End If
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Product: " & DirectCast(o, clsBGCSP_TK11).Product, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Report Code: " & DirectCast(o, clsBGCSP_TK11).ReportCode, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Currency Code: " & DirectCast(o, clsBGCSP_TK11).CurrencyCode, "pa_report_entry"))

                ElseIf TypeOf (o) Is clsBGC_TKLB Then
                    ' Cancellation records open their own section at level 2, and their fields sit
                    ' one level deeper at 3.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Cancellation and date amendment record", "pa_report_section"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Amendment Code: " & DirectCast(o, clsBGC_TKLB).AmendmentCode, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Sender's Customer Number: " & DirectCast(o, clsBGC_TKLB).SendersCustomerNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Sender's Bankgiro Number: " & DirectCast(o, clsBGC_TKLB).SendersBankgiroNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Payee's Bankgiro Number: " & DirectCast(o, clsBGC_TKLB).PayeeBankNumber, "pa_report_entry"))
                    ' Same 50-year rule as the creation date: a far-past or unset SpecifiedDate is
                    ' shown as an empty value instead of a misleading date.
                    If DateDiff(DateInterval.Year, DirectCast(o, clsBGC_TKLB).SpecifiedDate, Now()) < 50 Then
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Specified Date: " & DirectCast(o, clsBGC_TKLB).SpecifiedDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Specified Date: ", "pa_report_entry"))
                    End If
                    ' NewDate is checked on its own, so one of the two dates can print while the
                    ' other is blank.
                    If DateDiff(DateInterval.Year, DirectCast(o, clsBGC_TKLB).NewDate, Now()) < 50 Then
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "New Date: " & DirectCast(o, clsBGC_TKLB).NewDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "New Date: ", "pa_report_entry"))
                    End If
                    ' Amount is joined through default string conversion, so its format follows
                    ' the value's type and the current culture rather than a fixed pattern.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Amount: " & DirectCast(o, clsBGC_TKLB).Amount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Code For Plusgiro Number: " & DirectCast(o, clsBGC_TKLB).CodeForPlusGiroNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Currency: " & DirectCast(o, clsBGC_TKLB).Currency, "pa_report_entry"))

                ElseIf TypeOf (o) Is clsBGC_TK49 Then
                    ' The alphabetical and numeric codes are joined with no separator, so a
                    ' description "X" with codes "AB" and "12" renders as "X (AB12)". Error rows
                    ' sit at level 3 under the preceding record.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Error: " & DirectCast(o, clsBGC_TK49).ErrorDescription & " (" & DirectCast(o, clsBGC_TK49).AlphabeticalErrorCode & DirectCast(o, clsBGC_TK49).NumericErrorCode & ")", "pa_report_entry"))
                    ' In Visual Basic string comparison, Nothing equals "", so a missing comment
                    ' is skipped in the same way as an empty one.
                    If DirectCast(o, clsBGC_TK49).Comment <> "" Then
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Error comment: " & DirectCast(o, clsBGC_TK49).Comment, "pa_report_entry"))
                    End If

                ElseIf TypeOf (o) Is clsBGC_TK14_FROM Then
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Payment record", "pa_report_section"))
                    ' Zero-padded to 10 characters in the same way as the sender's giro number in
                    ' the introduction.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Payee's Bankgiro Number: " & DirectCast(o, clsBGC_TK14_FROM).PayeeCreditTransferNumber.PadLeft(10, "0"), "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK14_FROM).InvoiceNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Amount: " & DirectCast(o, clsBGC_TK14_FROM).Amount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Payment Type Code: " & DirectCast(o, clsBGC_TK14_FROM).PaymentTypeCode, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Referenced Bankgiro Number: " & DirectCast(o, clsBGC_TK14_FROM).ReferencedBankgiroNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Information To Sender: " & DirectCast(o, clsBGC_TK14_FROM).InformationToSender, "pa_report_entry"))
                    'If the RemittId is requested then add it here.
                    If bIncludeRemittId Then
                        ' The length check guarantees that Substring(2, 8) stays in range, since
                        ' it reads indexes 2 through 9. For example, "AB12345678XY" yields
                        ' "12345678", while a 9-character value adds no row.
                        If DirectCast(o, clsBGC_TK14_FROM).InformationToSender.Length >= 10 Then
                            tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Remitt Id: " & DirectCast(o, clsBGC_TK14_FROM).InformationToSender.Substring(2, 8), "pa_report_entry"))
                        End If
                    End If

                ElseIf TypeOf (o) Is clsBGC_TK15_FROM Then
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Deduction record", "pa_report_section"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK15_FROM).InvoiceNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Deduction Amount: " & DirectCast(o, clsBGC_TK15_FROM).DeductionAmount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Payment Type Code: " & DirectCast(o, clsBGC_TK15_FROM).PaymentTypeCode, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Referenced Bankgiro Number: " & DirectCast(o, clsBGC_TK15_FROM).ReferencedBankgiroNumber, "pa_report_entry"))
                    ' Trimming is applied both to the test and to the output, so information made
                    ' only of spaces is omitted and printed text has no padding.
                    If DirectCast(o, clsBGC_TK15_FROM).Information.Trim <> "" Then
                        tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Information: " & DirectCast(o, clsBGC_TK15_FROM).Information.Trim, "pa_report_entry"))
                    End If

                ElseIf TypeOf (o) Is clsBGC_TK16 Then
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Credit invoice record with monitoring", "pa_report_section"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK16).InvoiceNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Amount: " & DirectCast(o, clsBGC_TK16).Amount, "pa_report_entry"))
                    ' Unlike the dates in the introduction and cancellation sections, this date
                    ' gets neither the 50-year check nor yyyy-MM-dd formatting, so it appears in
                    ' its default string form.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Final Monitoring Date: " & DirectCast(o, clsBGC_TK16).FinalMonitoringDate, "pa_report_entry"))

                ElseIf TypeOf (o) Is clsBGC_TK20 Then
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Record for credit invoice remainder", "pa_report_section"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Payee's Bankgiro or Credit Transfer Number: " & DirectCast(o, clsBGC_TK20).PayeeCreditTransferNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Credit Invoice Processing Date: " & DirectCast(o, clsBGC_TK20).CreditInvoiceProcessingDate, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Original Amount: " & DirectCast(o, clsBGC_TK20).OriginalAmount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Remainder Still Monitored: " & DirectCast(o, clsBGC_TK20).Remainder, "pa_report_entry"))

                ElseIf TypeOf (o) Is clsBGC_TK17 Then
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Credit invoice record with monitoring of entire amount", "pa_report_section"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK17).InvoiceNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Amount: " & DirectCast(o, clsBGC_TK17).Amount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Final Monitoring Date: " & DirectCast(o, clsBGC_TK17).FinalMonitoringDate, "pa_report_entry"))

                ElseIf TypeOf (o) Is clsBGC_TK54 Then
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Payment record for plusgiro number", "pa_report_section"))
                    ' PlusGiro numbers are zero-padded to 10 characters like the Bankgiro numbers
                    ' above.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Payee's PlusGiro Number: " & DirectCast(o, clsBGC_TK54).PayeePlusGiroNumber.PadLeft(10, "0"), "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK54).InvoiceNumber, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Amount: " & DirectCast(o, clsBGC_TK54).Amount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Payment Date: " & DirectCast(o, clsBGC_TK54).PaymentDate, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 3, "Information to Sender: " & DirectCast(o, clsBGC_TK54).Information, "pa_report_entry"))

                ElseIf TypeOf (o) Is clsBGC_TK29 Then
                    ' Totals use level 1 like the introduction header, and the trailing &nbsp; row
                    ' adds a blank line before whatever follows.
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 1, "Total Amount", "pa_report_section"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Number of Payment Records: " & DirectCast(o, clsBGC_TK29).NumberOfPaymentRecords, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Total Amount: " & DirectCast(o, clsBGC_TK29).TotalAmount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 2, "Negative Total Amount: " & DirectCast(o, clsBGC_TK29).NegativeTotalAmount, "pa_report_entry"))
                    tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 1, "&nbsp;", "pa_report_entry"))
                End If

            Next

            ' Closing anchor that matches the 'top' anchor added before the loop.
            tbl.Rows.Add(ReportTableAddRow(numberofcolumns, 1, "<a name='bottom'></a>", "pa_report_entry"))

            ' The HtmlTable is rendered into an in-memory StringWriter, so the output contains
            ' only the table markup, with no page wrapper around it.
            Dim sw As New StringWriter
            Dim writer As New HtmlTextWriter(sw)
            tbl.RenderControl(writer)
            BGC_CreateReportHtml_Cancellations = sw.ToString
            ' Leaving here skips the fallback assignment below, which must only take effect after
            ' an exception.
            Exit Function

        Catch ex As Exception
            ' The message carries the function name, so the log shows where the report failed even
            ' though the caller only receives an empty string.
            LogMessage(">>> ERROR in BGC_CreateReportHtml_Cancellations: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        ' Reached only through the catch block, and it replaces any partial output with an empty
        ' report.
        BGC_CreateReportHtml_Cancellations = ""

    End Function

End Module
