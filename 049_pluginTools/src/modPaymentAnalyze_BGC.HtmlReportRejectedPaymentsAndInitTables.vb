Partial Module modPaymentAnalyze_BGC

    Private Function BGC_CreateReportHtml_Rejected_Payments() As String
        Try
            Dim tCol As Integer = 5
            Dim t As New System.Web.UI.HtmlControls.HtmlTable
            Dim strPG As String = ""
            Dim strPGNames As String = "::"
            t.Attributes.Add("cellpadding", "0")
            t.Attributes.Add("cellspacing", "0")
            t.Attributes.Add("width", "100%")

            t.Rows.Add(ReportTableAddRow(tCol, 1, "<a name='top'></a>", "pa_report_header"))

            Dim strPaymentDate As String = ""

            For Each o As Object In gBGC
                If TypeOf o Is clsBGC_TK11 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 1, "Introduction", "pa_report_header"))
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Senders Giro Number: " & CType(o, clsBGC_TK11).SendersGiroNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK11).SendersCreationDate, Now) < 50 Then
                        t.Rows.Add(ReportTableAddRow(tCol, 2, "Creation Date: " & CType(o, clsBGC_TK11).SendersCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        t.Rows.Add(ReportTableAddRow(tCol, 2, "Creation Date: ", "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK11).PaymentDate, Now) < 50 Then
                        t.Rows.Add(ReportTableAddRow(tCol, 2, "Payment Date: " & CType(o, clsBGC_TK11).PaymentDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                        strPaymentDate = CType(o, clsBGC_TK11).PaymentDate.ToString("yyyy-MM-dd")
                    Else
                        t.Rows.Add(ReportTableAddRow(tCol, 2, "Payment Date: ", "pa_report_entry"))
                        strPaymentDate = ""
                    End If
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Product: " & CType(o, clsBGC_TK11).Product, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Currency Code: " & CType(o, clsBGC_TK11).CurrencyCode, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK12 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "End Date: " & CType(o, clsBGC_TK12).EndDate, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Information: " & CType(o, clsBGC_TK12).Information, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK14_FROM Then
                    '; Rejected payment record
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Rejected payment record", "pa_report_section"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Bankgiro Number: " & CType(o, clsBGC_TK14_FROM).PayeeCreditTransferNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK14_FROM).InvoiceNumber, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Amount: " & CType(o, clsBGC_TK14_FROM).Amount, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payment Date: " & strPaymentDate, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payment Type Code: " & CType(o, clsBGC_TK14_FROM).PaymentTypeCode, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Referenced Bankgiro Number: " & CType(o, clsBGC_TK14_FROM).ReferencedBankgiroNumber, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Information To Sender: " & CType(o, clsBGC_TK14_FROM).InformationToSender, "pa_report_entry"))
                    If bIncludeRemittId Then
                        If CType(o, clsBGC_TK14_FROM).InformationToSender.Length >= 10 Then
                            t.Rows.Add(ReportTableAddRow(tCol, 3, "Remitt Id: " & CType(o, clsBGC_TK14_FROM).InformationToSender.Substring(2, 8), "pa_report_entry"))
                        End If
                    End If

                ElseIf TypeOf o Is clsBGC_TK54 Then
                    'Rejected payment record for plusgiro number
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Rejected payment record for plusgiro number", "pa_report_section"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's PlusGiro Number: " & CType(o, clsBGC_TK54).PayeePlusGiroNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK54).InvoiceNumber, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Amount: " & CType(o, clsBGC_TK54).Amount, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payment Date: " & CType(o, clsBGC_TK54).PaymentDate, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Information to Sender: " & CType(o, clsBGC_TK54).Information, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK15_FROM Then
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Rejected deduction record", "pa_report_section"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK15_FROM).InvoiceNumber, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Deduction Amount: " & CType(o, clsBGC_TK15_FROM).DeductionAmount, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Deduction Date: " & strPaymentDate, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payment Type Code: " & CType(o, clsBGC_TK15_FROM).PaymentTypeCode, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Referenced Bankgiro Number: " & CType(o, clsBGC_TK15_FROM).ReferencedBankgiroNumber, "pa_report_entry"))
                    If CType(o, clsBGC_TK15_FROM).Information.Trim <> "" Then
                        t.Rows.Add(ReportTableAddRow(tCol, 3, "Information: " & CType(o, clsBGC_TK15_FROM).Information.Trim, "pa_report_entry"))
                    End If
                ElseIf TypeOf o Is clsBGC_TK16 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Rejected credit invoice record with monitoring", "pa_report_section"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK16).InvoiceNumber, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Amount: " & CType(o, clsBGC_TK16).Amount, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Final Monitoring Date: " & CType(o, clsBGC_TK16).FinalMonitoringDate, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK17 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Rejected credit invoice record with monitoring of entire amount", "pa_report_section"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK17).InvoiceNumber, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Amount: " & CType(o, clsBGC_TK17).Amount, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Final Monitoring Date: " & CType(o, clsBGC_TK17).FinalMonitoringDate, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK25 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Information: " & CType(o, clsBGC_TK25).Information, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK65 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Information: " & CType(o, clsBGC_TK65).Information, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK26 Then
                    If strPGNames.Contains("::" & StringReverse(CType(o, clsBGC_TK26).PayeeName) & "::") = False Then
                        t.Rows.Add(ReportTableAddRow(tCol, 3, "<" & "a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(o, clsBGC_TK26).PayeeName)) & "'></a>Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsBGC_TK26).PayeeName), "pa_report_entry"))
                        strPGNames &= StringReverse(CType(o, clsBGC_TK26).PayeeName) & "::"
                    Else
                        t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsBGC_TK26).PayeeName), "pa_report_entry"))
                    End If
                    strPG = CType(o, clsBGC_TK26).PayeeCreditTransferNumber.PadLeft(10, "0"c)
                    If CType(o, clsBGC_TK26).ExtraInformation.Trim <> "" Then
                        strPG &= " (" & CType(o, clsBGC_TK26).ExtraInformation.Trim & ")"
                    End If
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Bankgiro Number: " & strPG, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK27 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Address: " & CType(o, clsBGC_TK27).PayeeAddress, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Postal Code: " & CType(o, clsBGC_TK27).PayeePostalCode, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Town: " & CType(o, clsBGC_TK27).PayeeTown, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK40 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Rejected name record", "pa_report_section"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Credit Transfer Number: " & CType(o, clsBGC_TK40).PayeeCreditTransferNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Clearing Number: " & CType(o, clsBGC_TK40).PayeeClearingNumber, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payee's Account Number: " & CType(o, clsBGC_TK40).PayeeAccountNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Payment Identification: " & CType(o, clsBGC_TK40).PaymentIdentification, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Code For Salary: " & CType(o, clsBGC_TK40).CodeForSalary, "pa_report_entry"))

                ElseIf TypeOf o Is clsBGC_TK49 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 3, "Error: " & CType(o, clsBGC_TK49).ErrorDescription & " (" & CType(o, clsBGC_TK49).AlphabeticalErrorCode & CType(o, clsBGC_TK49).NumericErrorCode & ")", "pa_report_entry"))
                    If CType(o, clsBGC_TK49).Comment <> "" Then
                        t.Rows.Add(ReportTableAddRow(tCol, 3, "Error comment: " & CType(o, clsBGC_TK49).Comment, "pa_report_entry"))
                    End If

                ElseIf TypeOf o Is clsBGC_TK29 Then
                    t.Rows.Add(ReportTableAddRow(tCol, 1, "Total Amount", "pa_report_section"))
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Number of Payment Records: " & CType(o, clsBGC_TK29).NumberOfPaymentRecords, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Total Amount: " & CType(o, clsBGC_TK29).TotalAmount, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 2, "Negative Total Amount: " & CType(o, clsBGC_TK29).NegativeTotalAmount, "pa_report_entry"))
                    t.Rows.Add(ReportTableAddRow(tCol, 1, "&nbsp;", "pa_report_entry"))
                End If
            Next

            t.Rows.Add(ReportTableAddRow(tCol, 1, "<a name='bottom'></a>", "pa_report_entry"))

            Dim tw As New System.IO.StringWriter
            Dim hw As New System.Web.UI.HtmlTextWriter(tw)
            t.RenderControl(hw)
            Return tw.ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in BGC_CreateReportHtml_Rejected_Payments: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

    Private Sub BGC_InitTables(strOption As String)
        Try
            Dim prefix As String = ""
            Select Case strOption
                Case "From BGC Payments", "From BGC Cancellations", "From BGC Rejected Payments", "From BGC Reconciliation Report", "From BGC Returned Money Orders", "From BGC Stopped Payments"
                    prefix = "PA_FROM_BGC"
                Case "To BGC Domestic Payments", "To BGC International Payments", "To BGC Salary"
                    prefix = "PA_TO_BGC"
                Case Else
                    LogMessage(">>> ERROR: unknown type: " & strOption, LogMessageEnum.eError, True)
                    Exit Sub
            End Select

            BGCdata = New DataTable
            BGCdata.TableName = prefix & "_DATA"
            BGCdata.Columns.Add(New DataColumn("Company", GetType(System.String)))
            BGCdata.Columns.Add(New DataColumn("Reference", GetType(System.String)))
            BGCdata.Columns.Add(New DataColumn("Created", GetType(System.DateTime)))
            BGCdata.Columns.Add(New DataColumn("PaymentDate", GetType(System.DateTime)))
            BGCdata.Columns.Add(New DataColumn("ExtraType", GetType(System.String)))
            BGCdata.Columns.Add(New DataColumn("LastReportData", GetType(System.String)))
            BGCdata.Columns.Add(New DataColumn("QuickSelect", GetType(System.String)))
            BGCdata.Columns.Add(New DataColumn("Inputfile", GetType(System.String)))
            BGCdata.Columns.Add(New DataColumn("ReportFile", GetType(System.String)))

            BGCfns = New DataTable
            BGCfns.TableName = prefix & "_FNS"
            BGCfns.Columns.Add(New DataColumn("Reference", GetType(System.String)))
            BGCfns.Columns.Add(New DataColumn("Created", GetType(System.DateTime)))
            BGCfns.Columns.Add(New DataColumn("Company", GetType(System.String)))
            BGCfns.Columns.Add(New DataColumn("CreationDate", GetType(System.DateTime)))
            BGCfns.Columns.Add(New DataColumn("FromBankaccount", GetType(System.String)))
            BGCfns.Columns.Add(New DataColumn("ToBankaccount", GetType(System.String)))
            BGCfns.Columns.Add(New DataColumn("Amount", GetType(System.String)))
            BGCfns.Columns.Add(New DataColumn("RemittId", GetType(System.String)))

            gCommentCodes = New Collection

            Dim cc As clsBGC_CommentCode
            cc = New clsBGC_CommentCode
            cc.Description = "No comment"
            gCommentCodes.Add(cc, "K00")

            cc = New clsBGC_CommentCode
            cc.Description = "Other credit invoices, there are unmatched credit invoices being monitored"
            gCommentCodes.Add(cc, "K07")

            cc = New clsBGC_CommentCode
            cc.Description = "Payments stopped until further notice"
            gCommentCodes.Add(cc, "K10")

        Catch ex As Exception
            LogMessage(">>> ERROR in BGC_InitTables: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
