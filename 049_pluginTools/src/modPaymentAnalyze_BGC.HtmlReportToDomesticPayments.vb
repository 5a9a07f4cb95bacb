Imports QueryADataSet.QueryDataSet
Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Runtime.CompilerServices

Partial Module modPaymentAnalyze_BGC

    Private Function BGC_CreateReportHtml_To_Domestic_Payments() As String

        Try
            Dim iNumberOfColumns As Integer = 5

            'Create a table
            Dim objHtmlTabel As New HtmlTable
            Dim sAccountNumber As String = ""
            Dim sAllPayees As String = "::"

            objHtmlTabel.Attributes.Add("cellpadding", "0")
            objHtmlTabel.Attributes.Add("cellspacing", "0")
            objHtmlTabel.Attributes.Add("width", "100%")

            objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 1, "<a name='top'></a>", "pa_report_header"))

            'Loop through the collection
            For Each obj In gBGC
                If (TypeOf obj Is clsBGC_TK11) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 1, "Introduction", "pa_report_header"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Senders Giro Number: " & CType(obj, clsBGC_TK11).SendersGiroNumber.PadLeft(10, "0"c), "pa_report_entry"))

                    If DateDiff(DateInterval.Year, CType(obj, clsBGC_TK11).SendersCreationDate, Now) < 50 Then '50 years
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Creation Date: " & CType(obj, clsBGC_TK11).SendersCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Creation Date: ", "pa_report_entry"))
                    End If

                    If DateDiff(DateInterval.Year, CType(obj, clsBGC_TK11).PaymentDate, Now) < 50 Then '50 years
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Payment Date: " & CType(obj, clsBGC_TK11).PaymentDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Payment Date: ", "pa_report_entry"))
                    End If

                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Product: " & CType(obj, clsBGC_TK11).Product, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Currency Code: " & CType(obj, clsBGC_TK11).CurrencyCode, "pa_report_entry"))


                ElseIf (TypeOf obj Is clsBGC_TK12) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "End Date: " & CType(obj, clsBGC_TK12).EndDate, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Information: " & CType(obj, clsBGC_TK12).Information, "pa_report_entry"))

                ElseIf (TypeOf obj Is clsBGC_TK13) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Headers for Payment: " & CType(obj, clsBGC_TK13).HeadersForPayment, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Header for Net Amount: " & CType(obj, clsBGC_TK13).HeaderForNetAmount, "pa_report_entry"))

                ElseIf (TypeOf obj Is clsBGC_TK26) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Name record", "pa_report_section"))
                    If sAllPayees.Contains("::" & StringReverse(CType(obj, clsBGC_TK26).PayeeName) & "::") = False Then
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "<a name='" & System.Net.WebUtility.HtmlEncode(StringReverse(CType(obj, clsBGC_TK26).PayeeName)) & "'></a>Payee's Name: " & System.Net.WebUtility.HtmlEncode(CType(obj, clsBGC_TK26).PayeeName), "pa_report_entry"))
                        sAllPayees &= StringReverse(CType(obj, clsBGC_TK26).PayeeName) & "::"
                    Else
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Name: " & System.Net.WebUtility.HtmlEncode(CType(obj, clsBGC_TK26).PayeeName), "pa_report_entry"))
                    End If
                    sAccountNumber = CType(obj, clsBGC_TK26).PayeeCreditTransferNumber.PadLeft(10, "0"c)
                    If CType(obj, clsBGC_TK26).ExtraInformation.Trim <> "" Then
                        sAccountNumber &= " (" & CType(obj, clsBGC_TK26).ExtraInformation.Trim & ")"
                    End If
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Bankgiro Number: " & sAccountNumber, "pa_report_entry"))

                ElseIf (TypeOf obj Is clsBGC_TK14) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Payment record", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Bankgiro Number: " & CType(obj, clsBGC_TK14).PayeeCreditTransferNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "OCR/Invoice Number: " & CType(obj, clsBGC_TK14).InvoiceNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Amount: " & CType(obj, clsBGC_TK14).Amount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payment Date: " & CType(obj, clsBGC_TK14).PaymentDate, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Information To Sender: " & CType(obj, clsBGC_TK14).InformationToSender, "pa_report_entry"))

                    If bIncludeRemittId AndAlso CType(obj, clsBGC_TK14).InformationToSender.Length >= 10 Then
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Remitt Id: " & CType(obj, clsBGC_TK14).InformationToSender.Substring(2, 8), "pa_report_entry"))
                    End If


                ElseIf (TypeOf obj Is clsBGC_TK25) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Information: " & CType(obj, clsBGC_TK25).Information, "pa_report_entry"))


                ElseIf (TypeOf obj Is clsBGC_TK54) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Payment record", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's PlusGiro Number: " & CType(obj, clsBGC_TK54).PayeePlusGiroNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "OCR/Invoice Number: " & CType(obj, clsBGC_TK54).InvoiceNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Amount: " & CType(obj, clsBGC_TK54).Amount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payment Date: " & CType(obj, clsBGC_TK54).PaymentDate, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Information to Sender: " & CType(obj, clsBGC_TK54).Information, "pa_report_entry"))


                ElseIf (TypeOf obj Is clsBGC_TK65) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Information: " & CType(obj, clsBGC_TK65).Information, "pa_report_entry"))


                ElseIf (TypeOf obj Is clsBGC_TK15) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Deduction record", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "OCR/Invoice Number: " & CType(obj, clsBGC_TK15).InvoiceNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Deduction Amount: " & CType(obj, clsBGC_TK15).DeductionAmount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Deduction Date: " & CType(obj, clsBGC_TK15).DeductionDate, "pa_report_entry"))
                    If CType(obj, clsBGC_TK15).Information.Trim <> "" Then
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Information: " & CType(obj, clsBGC_TK15).Information.Trim, "pa_report_entry"))
                    End If


                ElseIf (TypeOf obj Is clsBGC_TK16) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Credit invoice record with monitoring", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "OCR/Invoice Number: " & CType(obj, clsBGC_TK16).InvoiceNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Amount: " & CType(obj, clsBGC_TK16).Amount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Final Monitoring Date: " & CType(obj, clsBGC_TK16).FinalMonitoringDate, "pa_report_entry"))

                ElseIf (TypeOf obj Is clsBGC_TK17) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Credit invoice record with monitoring of entire amount", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "OCR/Invoice Number: " & CType(obj, clsBGC_TK17).InvoiceNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Amount: " & CType(obj, clsBGC_TK17).Amount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Final Monitoring Date: " & CType(obj, clsBGC_TK17).FinalMonitoringDate, "pa_report_entry"))

                ElseIf (TypeOf obj Is clsBGC_TK40) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Account number record", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Credit Transfer Number: " & CType(obj, clsBGC_TK40).PayeeCreditTransferNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Clearing Number: " & CType(obj, clsBGC_TK40).PayeeClearingNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Account Number: " & CType(obj, clsBGC_TK40).PayeeAccountNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payment Identification: " & CType(obj, clsBGC_TK40).PaymentIdentification, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Code For Salary: " & CType(obj, clsBGC_TK40).CodeForSalary, "pa_report_entry"))

                ElseIf (TypeOf obj Is clsBGC_TK27) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Address: " & CType(obj, clsBGC_TK27).PayeeAddress, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Postal Code: " & CType(obj, clsBGC_TK27).PayeePostalCode, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Town: " & CType(obj, clsBGC_TK27).PayeeTown, "pa_report_entry"))


                ElseIf (TypeOf obj Is clsBGC_TKLB) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Cancellation and date amendment record", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Amendment Code: " & CType(obj, clsBGC_TKLB).AmendmentCode, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Sender's Customer Number: " & CType(obj, clsBGC_TKLB).SendersCustomerNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Sender's Bankgiro Number: " & CType(obj, clsBGC_TKLB).SendersBankgiroNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Payee's Bankgiro Number: " & CType(obj, clsBGC_TKLB).PayeeBankNumber, "pa_report_entry"))

                    If DateDiff(DateInterval.Year, CType(obj, clsBGC_TKLB).SpecifiedDate, Now) < 50 Then '50 years
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Specified Date: " & CType(obj, clsBGC_TKLB).SpecifiedDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Specified Date: ", "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(obj, clsBGC_TKLB).NewDate, Now) < 50 Then '50 years
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "New Date: " & CType(obj, clsBGC_TKLB).NewDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "New Date: ", "pa_report_entry"))
                    End If
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Amount: " & CType(obj, clsBGC_TKLB).Amount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Code For Plusgiro Number: " & CType(obj, clsBGC_TKLB).CodeForPlusGiroNumber, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 3, "Currency: " & CType(obj, clsBGC_TKLB).Currency, "pa_report_entry"))

                ElseIf (TypeOf obj Is clsBGC_TK29) Then
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 1, "Total Amount", "pa_report_section"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Number of Payment Records: " & CType(obj, clsBGC_TK29).NumberOfPaymentRecords, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Total Amount: " & CType(obj, clsBGC_TK29).TotalAmount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 2, "Negative Total Amount: " & CType(obj, clsBGC_TK29).NegativeTotalAmount, "pa_report_entry"))
                    objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 1, "&nbsp;", "pa_report_entry"))

                End If
            Next

            objHtmlTabel.Rows.Add(ReportTableAddRow(iNumberOfColumns, 1, "<a name='bottom'></a>", "pa_report_entry"))

            'Create the report
            Dim objStringWriter As New StringWriter
            Dim objHtmlTextWriter As New HtmlTextWriter(objStringWriter)
            objHtmlTabel.RenderControl(objHtmlTextWriter)

            'Get the html code.
            Return objStringWriter.ToString()

        Catch ex As Exception
            LogMessage(">>> ERROR in BGC_CreateReportHtml_To_Domestic_Payments: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""

    End Function
End Module
