' Builds an HTML salary-payment report from the records already held in gNORDEA, producing one
' HtmlTable and returning its rendered markup. The loop visits the records in collection order and
' writes a titled block of label/value rows for each recognized record type through
' ReportTableAddRow. Salary (clsNORDEA_L10) records also add to a running count and to gross and
' paid totals, which the trailer (clsNORDEA_S99) block prints. Those totals therefore cover only
' salary records that come before the trailer. Any exception is logged and turns the result into
' an empty string.
Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Partial Module modPaymentAnalyze_NORDEA

    ''' <summary>
    ''' Returns the table's HTML, or "" after an error, so callers can only tell failure apart from
    ''' success through the log entry.
    ''' </summary>
    Private Function TO_NORDEA_CreateReportHtml_SALARY() As String
        ' Creates a html using html tables.
        Try
            ' Every ReportTableAddRow call receives this same value of 5, so all rows get the same
            ' first argument no matter which block they belong to.
            Dim iColspan As Integer = 5
            Dim oTable As New HtmlControls.HtmlTable
            ' The count and both totals are never reset inside the loop. A second trailer in the
            ' collection would therefore show totals that include the salary records counted for
            ' the first one.
            Dim dGross As Double = 0
            Dim dAmount As Double = 0
            Dim iCount As Integer = 0

            oTable.Attributes.Add("cellpadding", "0")
            oTable.Attributes.Add("cellspacing", "0")
            oTable.Attributes.Add("width", "100%")
            ' The named anchor 'top' in the first row, together with the 'bottom' anchor added
            ' after the loop, gives in-page links fixed targets at both ends of the table.
            oTable.Rows.Add(ReportTableAddRow(iColspan, 1, "<a name='top'></a>", "pa_report_header"))

            ' The collection's order sets the row order of the report. Objects of any type not
            ' tested below add no rows and are skipped without notice.
            For Each o As Object In gNORDEA
                If TypeOf o Is clsNORDEA_I00 Then
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 1, "Header", "pa_report_header"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Supplier Number: " & DirectCast(o, clsNORDEA_I00).SupplierNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Serial Number: " & DirectCast(o, clsNORDEA_I00).SerialNumber, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_L10 Then
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Salary", "pa_report_section"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Employer Identification Number: " & DirectCast(o, clsNORDEA_L10).EmployerIdentificationNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Serial Number: " & DirectCast(o, clsNORDEA_L10).SerialNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Personal Identity Number: " & DirectCast(o, clsNORDEA_L10).PersonalIdentityNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Employee Number: " & DirectCast(o, clsNORDEA_L10).EmployeeNumber, "pa_report_entry"))

                    ' The counter goes up once for each salary record, before its amounts are
                    ' parsed. If parsing then throws, the Catch discards the whole report, so a
                    ' partly updated count never reaches the output.
                    iCount = iCount + 1
                    ' The amount strings use a comma as the decimal mark. Replacing it with the
                    ' current culture's separator lets Double.Parse, which uses that culture, read
                    ' them. For example, "1234,50" becomes "1234.50" under a period-decimal
                    ' culture and parses to 1234.5. Under a comma-decimal culture the text stays
                    ' unchanged. An empty or non-numeric string throws, and the whole report falls
                    ' through to "".
                    dGross = dGross + Double.Parse(DirectCast(o, clsNORDEA_L10).GrossSalary.Replace(",", System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator))
                    ' The row shows the original string exactly as stored, not the parsed number,
                    ' so the displayed figure keeps its comma.
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Gross Salary: " & DirectCast(o, clsNORDEA_L10).GrossSalary, "pa_report_entry"))
                    ' Paid amounts are normalized and summed the same way as gross salary, into a
                    ' separate total.
                    dAmount = dAmount + Double.Parse(DirectCast(o, clsNORDEA_L10).AmountPaid.Replace(",", System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Amount Paid: " & DirectCast(o, clsNORDEA_L10).AmountPaid, "pa_report_entry"))

                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Deduction Founding: " & DirectCast(o, clsNORDEA_L10).DeductionFounding, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Textcode: " & DirectCast(o, clsNORDEA_L10).Textcode, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Payment Day: " & DirectCast(o, clsNORDEA_L10).PaymentDay, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Currency: " & DirectCast(o, clsNORDEA_L10).Currency, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Payslip: " & DirectCast(o, clsNORDEA_L10).Payslip, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Type: " & DirectCast(o, clsNORDEA_L10).Type, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Employee Type: " & DirectCast(o, clsNORDEA_L10).EmployeeType, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "C/O Address: " & DirectCast(o, clsNORDEA_L10).coAddress, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Address1: " & DirectCast(o, clsNORDEA_L10).Address1, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Address2: " & DirectCast(o, clsNORDEA_L10).Address2, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "ZipCode: " & DirectCast(o, clsNORDEA_L10).ZipCode, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Place: " & DirectCast(o, clsNORDEA_L10).Place, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Country Code: " & DirectCast(o, clsNORDEA_L10).CountryCode, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_U00 Then
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Löntagaruppgift", "pa_report_section"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Employer Number: " & DirectCast(o, clsNORDEA_U00).EmployerNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Serial Number: " & DirectCast(o, clsNORDEA_U00).SerialNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Personal Identity Number: " & DirectCast(o, clsNORDEA_U00).PersonalIdentityNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Employee Number: " & DirectCast(o, clsNORDEA_U00).EmployeeNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Employee Number2: " & DirectCast(o, clsNORDEA_U00).EmployeeNumber2, "pa_report_entry"))
                    ' The isNew value is joined to the label through string concatenation, so it
                    ' appears in whatever text form that conversion gives it.
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "New: " & DirectCast(o, clsNORDEA_U00).isNew, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Employee Name: " & DirectCast(o, clsNORDEA_U00).EmployeeName, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "C/O Address: " & DirectCast(o, clsNORDEA_U00).coAddress, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Address1: " & DirectCast(o, clsNORDEA_U00).Address1, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Address2: " & DirectCast(o, clsNORDEA_U00).Address2, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "ZipCode: " & DirectCast(o, clsNORDEA_U00).ZipCode, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Place: " & DirectCast(o, clsNORDEA_U00).Place, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Country Code: " & DirectCast(o, clsNORDEA_U00).CountryCode, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Account: " & DirectCast(o, clsNORDEA_U00).Account, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_S99 Then
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 1, "Trailer", "pa_report_header"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Supplier Number: " & DirectCast(o, clsNORDEA_S99).SupplierNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Serial Number: " & DirectCast(o, clsNORDEA_S99).SerialNumber, "pa_report_entry"))
                    ' The trailer's count and totals come from the accumulators built in this
                    ' loop, not from any field of the trailer record itself.
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Number of Payments: " & iCount.ToString, "pa_report_entry"))
                    ' The "N2" format rounds to two decimals and adds group separators for the
                    ' current culture. For example, 1234.5 shows as "1,234.50" under a culture
                    ' using commas for grouping.
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Total Gross Amount: " & Format(dGross, "N2"), "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Total Paid Amount: " & Format(dAmount, "N2"), "pa_report_entry"))
                End If
            Next
            ' This closing anchor row is added even when the loop found no records. An empty
            ' collection still produces a table containing only the two anchor rows.
            oTable.Rows.Add(ReportTableAddRow(iColspan, 1, "<a name='bottom'></a>", "pa_report_entry"))

            ' Rendering into a StringWriter through an HtmlTextWriter turns the control tree into
            ' markup without needing a page or an HTTP response.
            Dim stringWriter As New StringWriter()
            Dim writer As New HtmlTextWriter(stringWriter)
            oTable.RenderControl(writer)
            Return stringWriter.ToString()

        Catch ex As Exception
            ' After logging, execution leaves the Catch and reaches the final Return, so the
            ' caller gets an empty string rather than an exception.
            LogMessage(">>> ERROR in TO_NORDEA_CreateReportHtml_SALARY: " & ex.Message, LogMessageEnum.eError, True)

        End Try
        Return ""
    End Function

End Module
