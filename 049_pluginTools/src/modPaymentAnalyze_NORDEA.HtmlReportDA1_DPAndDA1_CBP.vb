Imports System.Web.UI.HtmlControls

Partial Module modPaymentAnalyze_NORDEA

#Region "Create Report - HTML"

    Private Function FROM_NORDEA_CreateReportHtml_DA1_DP() As String

        Try
            Dim iColspan As Integer = 5

            Dim myTable As New HtmlTable
            Dim sNames As String = "::"

            myTable.Attributes.Add("cellpadding", "0")
            myTable.Attributes.Add("cellspacing", "0")
            myTable.Attributes.Add("width", "100%")

            ' Header
            myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "<a name='top'></a>", "pa_report_header"))

            For Each o In gNORDEA

                If TypeOf o Is clsNORDEA_MH01 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "Header", "pa_report_header"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Payment Sender's Corporate Id Number: " & CType(o, clsNORDEA_MH01).PaymentSendersCorporateIdNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Sender's Account Number: " & CType(o, clsNORDEA_MH01).SendersAccountNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(o, clsNORDEA_MH01).BookingDate, Now) < 50 Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: " & CType(o, clsNORDEA_MH01).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: ", "pa_report_entry"))
                    End If
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH01).CurrencyOrderedAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH01).CurrencyPocketSendersAccount, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_MH10 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Sender's Corporate Id Number: " & CType(o, clsNORDEA_MH10).SendersCorporateIdNumber, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH10).CurrencyOrderedAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Sender's Account Number (IBAN): " & CType(o, clsNORDEA_MH10).SendersAccountNumber, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH10).CurrencyPocketSendersAccount, "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(o, clsNORDEA_MH10).BookingDate, Now) < 50 Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: " & CType(o, clsNORDEA_MH10).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: ", "pa_report_entry"))
                    End If


                ElseIf TypeOf o Is clsNORDEA_DR00 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Payment Record", "pa_report_section"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Clearing Number: " & CType(o, clsNORDEA_DR00).ClearingNumber, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Beneficiary Account/Bankgiro Number: " & CType(o, clsNORDEA_DR00).BeneficiaryAccountNumber, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Debited Amount in the Account's/Pocket's Currency: " & CType(o, clsNORDEA_DR00).DebitedAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Bank Internal Reference: " & CType(o, clsNORDEA_DR00).BankInternalReference, "pa_report_entry"))
                    If CType(o, clsNORDEA_DR00).Info1 <> "" Then myTable.Rows.Add(ReportTableAddRow(iColspan, 3, CType(o, clsNORDEA_DR00).Info1, "pa_report_entry"))
                    If CType(o, clsNORDEA_DR00).Info2 <> "" Then myTable.Rows.Add(ReportTableAddRow(iColspan, 3, CType(o, clsNORDEA_DR00).Info2, "pa_report_entry"))
                    If CType(o, clsNORDEA_DR00).Info3 <> "" Then myTable.Rows.Add(ReportTableAddRow(iColspan, 3, CType(o, clsNORDEA_DR00).Info3, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_DR01 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Exchange Record", "pa_report_section"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "Ordered Amount: " & CType(o, clsNORDEA_DR01).OrderedAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "Exchange Rate: " & CType(o, clsNORDEA_DR01).ExchangeRate, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "Currency for the Ordered Amount: " & CType(o, clsNORDEA_DR01).CurrencyOrderedAmount, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BA00 Then

                    If CType(o, clsNORDEA_BA00).SendersOwnNotes <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Sender's Own Notes: " & CType(o, clsNORDEA_BA00).SendersOwnNotes, "pa_report_entry"))
                    End If

                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Own Reference: " & CType(o, clsNORDEA_BA00).OwnReference, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BE01 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Beneficiary", "pa_report_section"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "Beneficiary's Account: " & CType(o, clsNORDEA_BE01).BeneficiaryAccount, "pa_report_entry"))
                    If Not sNames.Contains("::" & StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName) & "::") Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName)) & "'></a>Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                        sNames = sNames & StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName) & "::"
                    Else
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                    End If

                    myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "Country Code: " & CType(o, clsNORDEA_BE01).CountryCode, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 4, "Payment Type: " & CType(o, clsNORDEA_BE01).PaymentTypePlainText, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_CNDB Then

                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Reference: " & CType(o, clsNORDEA_CNDB).Reference, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Debit Invoice Amount: " & CType(o, clsNORDEA_CNDB).DebitInvoiceAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Own Reference: " & CType(o, clsNORDEA_CNDB).OwnReference, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_CNKR Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Reference: " & CType(o, clsNORDEA_CNKR).Reference, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Credit Invoice Amount: " & CType(o, clsNORDEA_CNKR).CreditInvoiceAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Own Reference: " & CType(o, clsNORDEA_CNKR).OwnReference, "pa_report_entry"))


                ElseIf TypeOf o Is clsNORDEA_MT01 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Trailer", "pa_report_section"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Number of Payments: " & CType(o, clsNORDEA_MT01).NumberOfPayments, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Total Amount: " & CType(o, clsNORDEA_MT01).TotalAmount, "pa_report_entry"))

                    myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "&nbsp;", "pa_report_entry"))
                End If
            Next

            myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "<a name='bottom'></a>", "pa_report_entry"))

            Dim writer As New System.IO.StringWriter()
            Dim html As New System.Web.UI.HtmlTextWriter(writer)
            myTable.RenderControl(html)
            FROM_NORDEA_CreateReportHtml_DA1_DP = writer.ToString()

            Exit Function
        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in FROM_NORDEA_CreateReportHtml_DA1_DP: " & ex.Message, modCommon.LogMessageEnum.eError, True)
        End Try

        FROM_NORDEA_CreateReportHtml_DA1_DP = ""

    End Function

    Private Function FROM_NORDEA_CreateReportHtml_DA1_CBP() As String

        Try
            Dim iColspan As Integer = 5

            Dim myTable As New HtmlTable
            Dim sNames As String = "::"

            myTable.Attributes.Add("cellpadding", "0")
            myTable.Attributes.Add("cellspacing", "0")
            myTable.Attributes.Add("width", "100%")

            ' Header
            myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "<a name='top'></a>", "pa_report_header"))

            For Each o In gNORDEA

                If TypeOf o Is clsNORDEA_MH01 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "Header", "pa_report_header"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Sender's Corporate Id Number: " & CType(o, clsNORDEA_MH01).PaymentSendersCorporateIdNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Sender's Account Number: " & CType(o, clsNORDEA_MH01).SendersAccountNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(o, clsNORDEA_MH01).BookingDate, Now) < 50 Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: " & CType(o, clsNORDEA_MH01).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: ", "pa_report_entry"))
                    End If
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH01).CurrencyPocketSendersAccount, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_MH10 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Sender's Corporate Id Number: " & CType(o, clsNORDEA_MH10).SendersCorporateIdNumber, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Sender's Account Number (IBAN): " & CType(o, clsNORDEA_MH10).SendersAccountNumber, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH10).CurrencyPocketSendersAccount, "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(o, clsNORDEA_MH10).BookingDate, Now) < 50 Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: " & CType(o, clsNORDEA_MH10).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Booking Date: ", "pa_report_entry"))
                    End If


                ElseIf TypeOf o Is clsNORDEA_DR00 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Debiting Record", "pa_report_section"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Debited Amount in the Account's/Pocket's Currency: " & CType(o, clsNORDEA_DR00).DebitedAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Bank Internal Reference: " & CType(o, clsNORDEA_DR00).BankInternalReference, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Payment Method: " & CType(o, clsNORDEA_DR00).PaymentMethod, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Transfer Purpose: " & CType(o, clsNORDEA_DR00).TransferPurpose, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Charges: " & CType(o, clsNORDEA_DR00).Charges, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_DR01 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Credited/Ordered Amount: " & CType(o, clsNORDEA_DR01).OrderedAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Currenecy Rate: " & CType(o, clsNORDEA_DR01).ExchangeRate, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Currency for the Credited/Ordered Amount: " & CType(o, clsNORDEA_DR01).CurrencyOrderedAmount, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BA00 Then

                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Sender's Own Notes: " & CType(o, clsNORDEA_BA00).SendersOwnNotes, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Own Reference: " & CType(o, clsNORDEA_BA00).OwnReference, "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BE00 Then

                    If CType(o, clsNORDEA_BE00).PaymentMethod <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Payment Method: " & CType(o, clsNORDEA_BE00).PaymentMethod, "pa_report_entry"))
                    End If

                    If CType(o, clsNORDEA_BE00).BIC <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "BIC: " & CType(o, clsNORDEA_BE00).BIC, "pa_report_entry"))
                    End If

                    If CType(o, clsNORDEA_BE00).BeneficiaryAccount <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Beneficiary Account Number: " & CType(o, clsNORDEA_BE00).BeneficiaryAccount, "pa_report_entry"))
                    End If

                ElseIf TypeOf o Is clsNORDEA_BE01 Then
                    If Not sNames.Contains("::" & StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName) & "::") Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName)) & "'></a>Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                        sNames = sNames & StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName) & "::"
                    Else
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                    End If

                    If CType(o, clsNORDEA_BE01).CountryCode <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Country Code: " & CType(o, clsNORDEA_BE01).CountryCode, "pa_report_entry"))
                    End If

                ElseIf TypeOf o Is clsNORDEA_IB01 Then
                    If CType(o, clsNORDEA_IB01).BIC <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "BIC (SWIFT Address): " & CType(o, clsNORDEA_IB01).BIC, "pa_report_entry"))
                    End If
                    If CType(o, clsNORDEA_IB01).BeneficiaryBankName <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Beneficiary Bank's Name: " & CType(o, clsNORDEA_IB01).BeneficiaryBankName, "pa_report_entry"))
                    End If
                    If CType(o, clsNORDEA_IB01).BankCode <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Bank Code: " & CType(o, clsNORDEA_IB01).BankCode, "pa_report_entry"))
                    End If

                ElseIf TypeOf o Is clsNORDEA_IB02 Then
                    If CType(o, clsNORDEA_IB02).AddressReceivingBank1 <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Address to the Receiving Bank: " & CType(o, clsNORDEA_IB02).AddressReceivingBank1, "pa_report_entry"))
                    End If
                    If CType(o, clsNORDEA_IB02).AddressReceivingBank2 <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Address to the Receiving Bank: " & CType(o, clsNORDEA_IB02).AddressReceivingBank2, "pa_report_entry"))
                    End If
                    If CType(o, clsNORDEA_IB02).CountryCode <> "" Then
                        myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Country Code: " & CType(o, clsNORDEA_IB02).CountryCode, "pa_report_entry"))
                    End If

                ElseIf TypeOf o Is clsNORDEA_CNDB Then

                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Reference: " & CType(o, clsNORDEA_CNDB).Reference, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Debit Invoice Amount: " & CType(o, clsNORDEA_CNDB).DebitInvoiceAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Own Reference: " & CType(o, clsNORDEA_CNDB).OwnReference, "pa_report_entry"))


                ElseIf TypeOf o Is clsNORDEA_CNKR Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Reference: " & CType(o, clsNORDEA_CNKR).Reference, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Credit Invoice Amount: " & CType(o, clsNORDEA_CNKR).CreditInvoiceAmount, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Own Reference: " & CType(o, clsNORDEA_CNKR).OwnReference, "pa_report_entry"))


                ElseIf TypeOf o Is clsNORDEA_MT01 Then
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 2, "Trailer", "pa_report_section"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Number of Payments: " & CType(o, clsNORDEA_MT01).NumberOfPayments, "pa_report_entry"))
                    myTable.Rows.Add(ReportTableAddRow(iColspan, 3, "Total Amount: " & CType(o, clsNORDEA_MT01).TotalAmount, "pa_report_entry"))

                    myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "&nbsp;", "pa_report_entry"))
                End If
            Next

            myTable.Rows.Add(ReportTableAddRow(iColspan, 1, "<a name='bottom'></a>", "pa_report_entry"))

            Dim writer As New System.IO.StringWriter()
            Dim html As New System.Web.UI.HtmlTextWriter(writer)
            myTable.RenderControl(html)
            FROM_NORDEA_CreateReportHtml_DA1_CBP = writer.ToString()

            Exit Function
        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in FROM_NORDEA_CreateReportHtml_DA1_CBP: " & ex.Message, modCommon.LogMessageEnum.eError, True)
        End Try

        FROM_NORDEA_CreateReportHtml_DA1_CBP = ""

    End Function

#End Region

End Module
