Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.IO

Partial Module modPaymentAnalyze_NORDEA

#Region "TO NORDEA"

    ' XNET - 13.01.2011 - Ny funksjon, for å bruke i PI00_PO3_CBP (Cross-Border_Payment)
    ' -----------------------------------------------------------------------------------------
    Private Function TO_NORDEA_CreateReportHtml_PO3_CBP() As String
        Try
            Dim oTable As HtmlTable
            Dim intColSpan As Integer
            Dim sTempBeneficiary As String = "::"

            intColSpan = 5

            oTable = New HtmlTable()
            oTable.Attributes.Add("cellpadding", "0")
            oTable.Attributes.Add("cellspacing", "0")
            oTable.Attributes.Add("width", "100%")

            oTable.Rows.Add(ReportTableAddRow(intColSpan, 1, "<a name='top'></a>", "pa_report_header"))

            For Each nn As Object In gNORDEA

                If TypeOf nn Is clsNORDEA_MH00 Then 'Header record
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 1, "Header", "pa_report_header"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Sender's Account Number: " & CType(nn, clsNORDEA_MH00).SendersAccountNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Currency For The Ordered Amount: " & CType(nn, clsNORDEA_MH00).CurrencyOrderedAmount, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Currency Pocket For The Sender's Account: " & CType(nn, clsNORDEA_MH00).CurrencyPocketSendersAccount, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_MH10 Then
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Currency For The Ordered Amount: " & CType(nn, clsNORDEA_MH10).CurrencyOrderedAmount, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Sender's Account Number (IBAN): " & CType(nn, clsNORDEA_MH10).SendersAccountNumber, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Currency Pocket For The Sender's Account: " & CType(nn, clsNORDEA_MH10).CurrencyPocketSendersAccount, "pa_report_entry"))


                ElseIf TypeOf nn Is clsNORDEA_PI00_03 Then
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Cross-border Payment", "pa_report_section"))

                    ' XokNET 27.09.2011 - Bruker DateDiff i år (under 50) i stedet for <> "19000101", som er enklere å lese
                    If DateDiff(DateInterval.Year, (CType(nn, clsNORDEA_PI00_03).BookingDate), Now) < 50 Then
                        oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Booking Date: " & CType(nn, clsNORDEA_PI00_03).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Ordered Amount: " & CType(nn, clsNORDEA_PI00_03).OrderedAmount, "pa_report_entry"))
                    If CType(nn, clsNORDEA_PI00_03).TransferPurpose <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Transfer Purpose: " & CType(nn, clsNORDEA_PI00_03).TransferPurpose, "pa_report_entry"))
                    If CType(nn, clsNORDEA_PI00_03).PaymentMethod <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Payment Method: " & CType(nn, clsNORDEA_PI00_03).PaymentMethod, "pa_report_entry"))
                    If CType(nn, clsNORDEA_PI00_03).CurrencyOrderedAmount <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Currency for the Ordered Amount: " & CType(nn, clsNORDEA_PI00_03).CurrencyOrderedAmount, "pa_report_entry"))
                    If CType(nn, clsNORDEA_PI00_03).Charges <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Charges: " & CType(nn, clsNORDEA_PI00_03).Charges, "pa_report_entry"))
                    If CType(nn, clsNORDEA_PI00_03).SendInCurrency <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Send in Currenecy: " & CType(nn, clsNORDEA_PI00_03).SendInCurrency, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_BA00 Then
                    ' XokNET 27.09.2011 - Tar nå også med ren referanse
                    If CType(nn, clsNORDEA_BA00).SendersOwnNotes <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Sender's Own Notes: " & CType(nn, clsNORDEA_BA00).SendersOwnNotes, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Own Reference: " & CType(nn, clsNORDEA_BA00).OwnReference, "pa_report_entry"))
                    If bIncludeRemittId Then
                        oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "RemittId: " & CType(nn, clsNORDEA_BA00).RemittId, "pa_report_entry"))
                    End If

                ElseIf TypeOf nn Is clsNORDEA_BE00 Then
                    If CType(nn, clsNORDEA_BE00).PaymentMethod <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Payment Method: " & CType(nn, clsNORDEA_BE00).PaymentMethod, "pa_report_entry"))
                    If CType(nn, clsNORDEA_BE00).SortingCode <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Sorting Code: " & CType(nn, clsNORDEA_BE00).SortingCode, "pa_report_entry"))
                    If CType(nn, clsNORDEA_BE00).BeneficiaryAccount <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Beneficiary Account Number (or IBAN): " & CType(nn, clsNORDEA_BE00).BeneficiaryAccount, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_BE01 Then
                    If sTempBeneficiary.Contains("::" & StringReverse(CType(nn, clsNORDEA_BE01).BeneficiaryName) & "::") = False Then
                        oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "<a name='" & System.Web.HttpUtility.HtmlAttributeEncode(StringReverse(CType(nn, clsNORDEA_BE01).BeneficiaryName)) & "'></a>Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(nn, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                        sTempBeneficiary = sTempBeneficiary & StringReverse(CType(nn, clsNORDEA_BE01).BeneficiaryName) & "::"
                    Else
                        oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(nn, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                    End If
                    If CType(nn, clsNORDEA_BE01).CountryCode <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Country Code: " & CType(nn, clsNORDEA_BE01).CountryCode, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_BE03 Then
                    If CType(nn, clsNORDEA_BE03).BeneficiaryStreetAddress <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Beneficiary's Street Address: " & CType(nn, clsNORDEA_BE03).BeneficiaryStreetAddress, "pa_report_entry"))
                    If CType(nn, clsNORDEA_BE03).BeneficiaryStreetAddressRow2 <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Beneficiary's Street Address: " & CType(nn, clsNORDEA_BE03).BeneficiaryStreetAddressRow2, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_BM99 Then
                    If CType(nn, clsNORDEA_BM99).MessageRow1 <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Message row 1: " & CType(nn, clsNORDEA_BM99).MessageRow1, "pa_report_entry"))
                    If CType(nn, clsNORDEA_BM99).MessageRow2 <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Message row 2: " & CType(nn, clsNORDEA_BM99).MessageRow2, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_IB01 Then
                    If CType(nn, clsNORDEA_IB01).BIC <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "BIC (SWIFT Address): " & CType(nn, clsNORDEA_IB01).BIC, "pa_report_entry"))
                    If CType(nn, clsNORDEA_IB01).BeneficiaryBankName <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Beneficiary Bank's Name: " & CType(nn, clsNORDEA_IB01).BeneficiaryBankName, "pa_report_entry"))
                    If CType(nn, clsNORDEA_IB01).BankCode <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Bank Code: " & CType(nn, clsNORDEA_IB01).BankCode, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_IB02 Then
                    If CType(nn, clsNORDEA_IB02).LocationReceivingBank <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Location of the Receiving Bank: " & CType(nn, clsNORDEA_IB02).LocationReceivingBank, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_IB03 Then
                    If CType(nn, clsNORDEA_IB03).BeneficiaryBankAddressRow1 <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Beneficiary Bank's Address: " & CType(nn, clsNORDEA_IB03).BeneficiaryBankAddressRow1, "pa_report_entry"))
                    If CType(nn, clsNORDEA_IB03).BeneficiaryBankAddressRow2 <> "" Then oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Beneficiary Bank's Address: " & CType(nn, clsNORDEA_IB03).BeneficiaryBankAddressRow2, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_CNDB Then
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Reference: " & CType(nn, clsNORDEA_CNDB).Reference, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Debit Invoice Amount: " & CType(nn, clsNORDEA_CNDB).DebitInvoiceAmount, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Own Reference: " & CType(nn, clsNORDEA_CNDB).OwnReference, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_CNKR Then
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Reference: " & CType(nn, clsNORDEA_CNKR).Reference, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Credit Invoice Amount: " & CType(nn, clsNORDEA_CNKR).CreditInvoiceAmount, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 3, "Own Reference: " & CType(nn, clsNORDEA_CNKR).OwnReference, "pa_report_entry"))

                ElseIf TypeOf nn Is clsNORDEA_MT00 Then
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 1, "Trailer", "pa_report_section"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Number of Incorrect Payments: " & CType(nn, clsNORDEA_MT00).NumberOfPayments, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "Total Amount: " & CType(nn, clsNORDEA_MT00).TotalAmount, "pa_report_entry"))
                    oTable.Rows.Add(ReportTableAddRow(intColSpan, 2, "&nbsp;", "pa_report_entry"))

                End If
            Next

            oTable.Rows.Add(ReportTableAddRow(intColSpan, 1, "<a name='bottom'></a>", "pa_report_entry"))

            Dim oStringWriter As StringWriter = New StringWriter()
            Dim oHtmlTextWriter As HtmlTextWriter = New HtmlTextWriter(oStringWriter)

            oTable.RenderControl(oHtmlTextWriter)

            TO_NORDEA_CreateReportHtml_PO3_CBP = oStringWriter.ToString()
        Catch ex As Exception
            LogMessage(">>> ERROR in TO_NORDEA_CreateReportHtml_PO3_CBP: " & ex.Message, LogMessageEnum.eError, True)
            TO_NORDEA_CreateReportHtml_PO3_CBP = ""
        End Try

    End Function

#End Region

End Module
