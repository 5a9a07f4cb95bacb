#Region "Imports"
#End Region

Partial Module modPaymentAnalyze_NORDEA

#Region "NORDEA PO3 DP"
    Private Function TO_NORDEA_CreateReportHtml_PO3_DP() As String
        Try

            ' Add html table and rows, 5 columns
            Dim iCols As Integer = 5
            Dim o As New System.Web.UI.HtmlControls.HtmlTable
            Dim sNames As String = "::"
            o.Attributes.Add("cellpadding", "0")
            o.Attributes.Add("cellspacing", "0")
            o.Attributes.Add("width", "100%")
            o.Rows.Add(ReportTableAddRow(iCols, 1, "<a name='top'></a>", "pa_report_header"))

            For Each oNORDEA In gNORDEA
                If TypeOf oNORDEA Is clsNORDEA_MH00 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 1, "Header", "pa_report_header"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Sender's Corporate Id Number: " & CType(oNORDEA, clsNORDEA_MH00).SendersCorporateIDnumber.PadLeft(10, "0"c), "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Sender's Account Number: " & CType(oNORDEA, clsNORDEA_MH00).SendersAccountNumber.PadLeft(10, "0"c), "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Currency For The Ordered Amount: " & CType(oNORDEA, clsNORDEA_MH00).CurrencyOrderedAmount, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Currency Pocket For The Sender's Account: " & CType(oNORDEA, clsNORDEA_MH00).CurrencyPocketSendersAccount, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_MH10 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Sender's Corporate Id Number: " & CType(oNORDEA, clsNORDEA_MH10).SendersCorporateIdNumber, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Currency For The Ordered Amount: " & CType(oNORDEA, clsNORDEA_MH10).CurrencyOrderedAmount, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Sender's Account Number (IBAN): " & CType(oNORDEA, clsNORDEA_MH10).SendersAccountNumber, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Currency Pocket For The Sender's Account: " & CType(oNORDEA, clsNORDEA_MH10).CurrencyPocketSendersAccount, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_00 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Giro Payment to a PlusGiro Account", "pa_report_section"))
                    If CType(oNORDEA, clsNORDEA_PI00_00).BeneficiaryPlusGiroAccount <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's PlusGiro Account: " & CType(oNORDEA, clsNORDEA_PI00_00).BeneficiaryPlusGiroAccount, "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_PI00_00).BookingDate, Now) < 50 Then ' Check for a valid date
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: " & CType(oNORDEA, clsNORDEA_PI00_00).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Ordered Amount: " & CType(oNORDEA, clsNORDEA_PI00_00).OrderedAmount, "pa_report_entry"))
                    If CType(oNORDEA, clsNORDEA_PI00_00).MessageToBeneficiary <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Message to the Beneficiary/OCR Reference/Invoice Number: " & CType(oNORDEA, clsNORDEA_PI00_00).MessageToBeneficiary, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_02 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Money Order", "pa_report_section"))
                    If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_PI00_02).BookingDate, Now) < 50 Then ' Check for a valid date
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: " & CType(oNORDEA, clsNORDEA_PI00_02).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Ordered Amount: " & CType(oNORDEA, clsNORDEA_PI00_02).OrderedAmount, "pa_report_entry"))
                    If CType(oNORDEA, clsNORDEA_PI00_02).BlankOrReturnAccount <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Return Account: " & CType(oNORDEA, clsNORDEA_PI00_02).BlankOrReturnAccount, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_05 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Giro Payment to a bankgiro Number", "pa_report_section"))
                    If CType(oNORDEA, clsNORDEA_PI00_05).BeneficiaryBankgiroNumber <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's Bankgiro Number: " & CType(oNORDEA, clsNORDEA_PI00_05).BeneficiaryBankgiroNumber, "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_PI00_05).BookingDate, Now) < 50 Then ' Check for a valid date
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: " & CType(oNORDEA, clsNORDEA_PI00_05).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Ordered Amount: " & CType(oNORDEA, clsNORDEA_PI00_05).OrderedAmount, "pa_report_entry"))
                    If CType(oNORDEA, clsNORDEA_PI00_05).MessageToBeneficiary <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Message to the Beneficiary/OCR Reference/Invoice Number: " & CType(oNORDEA, clsNORDEA_PI00_05).MessageToBeneficiary, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_06 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Pension payment", "pa_report_section"))
                    If CType(oNORDEA, clsNORDEA_PI00_06).ClearingNumber <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Clearing Number: " & CType(oNORDEA, clsNORDEA_PI00_06).ClearingNumber, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_PI00_06).BeneficiaryAccountNumber <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's Account Number: " & CType(oNORDEA, clsNORDEA_PI00_06).BeneficiaryAccountNumber, "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_PI00_06).BookingDate, Now) < 50 Then ' Check for a valid date
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: " & CType(oNORDEA, clsNORDEA_PI00_06).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Ordered Amount: " & CType(oNORDEA, clsNORDEA_PI00_06).OrderedAmount, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_08 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Salary payment", "pa_report_section"))
                    If CType(oNORDEA, clsNORDEA_PI00_08).ClearingNumber <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Clearing Number: " & CType(oNORDEA, clsNORDEA_PI00_08).ClearingNumber, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_PI00_08).BeneficiaryAccountNumber <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's Account Number: " & CType(oNORDEA, clsNORDEA_PI00_08).BeneficiaryAccountNumber, "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_PI00_08).BookingDate, Now) < 50 Then ' Check for a valid date
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: " & CType(oNORDEA, clsNORDEA_PI00_08).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Ordered Amount: " & CType(oNORDEA, clsNORDEA_PI00_08).OrderedAmount, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_09 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Deposit to a bank account", "pa_report_section"))
                    If CType(oNORDEA, clsNORDEA_PI00_09).ClearingNumber <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Clearing Number: " & CType(oNORDEA, clsNORDEA_PI00_09).ClearingNumber, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_PI00_09).BeneficiaryAccountNumber <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's Account Number: " & CType(oNORDEA, clsNORDEA_PI00_09).BeneficiaryAccountNumber, "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_PI00_09).BookingDate, Now) < 50 Then ' Check for a valid date
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: " & CType(oNORDEA, clsNORDEA_PI00_09).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Ordered Amount: " & CType(oNORDEA, clsNORDEA_PI00_09).OrderedAmount, "pa_report_entry"))
                    If CType(oNORDEA, clsNORDEA_PI00_09).MessageToBeneficiary <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Message to the Beneficiary: " & CType(oNORDEA, clsNORDEA_PI00_09).MessageToBeneficiary, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA00 Then
                    If CType(oNORDEA, clsNORDEA_BA00).SendersOwnNotes <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Sender's Own Notes: " & CType(oNORDEA, clsNORDEA_BA00).SendersOwnNotes, "pa_report_entry"))
                    End If
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Own Reference: " & CType(oNORDEA, clsNORDEA_BA00).OwnReference, "pa_report_entry"))
                    If bIncludeRemittId Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "RemittId: " & CType(oNORDEA, clsNORDEA_BA00).RemittId, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA01 Then
                    If Not sNames.Contains("::" & modPaymentAnalyze.StringReverse(CType(oNORDEA, clsNORDEA_BA01).SendersName) & "::") Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(modPaymentAnalyze.StringReverse(CType(oNORDEA, clsNORDEA_BA01).SendersName)) & "'></a>Sender's Name: " & System.Web.HttpUtility.HtmlEncode(CType(oNORDEA, clsNORDEA_BA01).SendersName), "pa_report_entry"))
                        sNames = sNames & modPaymentAnalyze.StringReverse(CType(oNORDEA, clsNORDEA_BA01).SendersName) & "::"
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Sender's Name: " & System.Web.HttpUtility.HtmlEncode(CType(oNORDEA, clsNORDEA_BA01).SendersName), "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA02 Then
                    If CType(oNORDEA, clsNORDEA_BA02).SendersPostalCode <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Sender's Postal Code: " & CType(oNORDEA, clsNORDEA_BA02).SendersPostalCode, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_BA02).SendersPostalAddress <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Sender's Postal Address: " & CType(oNORDEA, clsNORDEA_BA02).SendersPostalAddress, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA03 Then
                    If CType(oNORDEA, clsNORDEA_BA03).SendersStreetAddress <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Payment Sender's Street Address: " & CType(oNORDEA, clsNORDEA_BA03).SendersStreetAddress, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_BA03).SendersStreetAddressRow2 <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Payment Sender's Street Address: " & CType(oNORDEA, clsNORDEA_BA03).SendersStreetAddressRow2, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BE01 Then
                    If Not sNames.Contains("::" & modPaymentAnalyze.StringReverse(CType(oNORDEA, clsNORDEA_BE01).BeneficiaryName) & "::") Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(modPaymentAnalyze.StringReverse(CType(oNORDEA, clsNORDEA_BE01).BeneficiaryName)) & "'></a>Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(oNORDEA, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                        sNames = sNames & modPaymentAnalyze.StringReverse(CType(oNORDEA, clsNORDEA_BE01).BeneficiaryName) & "::"
                    Else
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's Name: " & System.Web.HttpUtility.HtmlEncode(CType(oNORDEA, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BE02 Then
                    If CType(oNORDEA, clsNORDEA_BE02).PostalCode <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Postal Code: " & CType(oNORDEA, clsNORDEA_BE02).PostalCode, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_BE02).PostalAddress <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Postal Address: " & CType(oNORDEA, clsNORDEA_BE02).PostalAddress, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BE03 Then
                    If CType(oNORDEA, clsNORDEA_BE03).BeneficiaryStreetAddress <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's Street Address: " & CType(oNORDEA, clsNORDEA_BE03).BeneficiaryStreetAddress, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_BE03).BeneficiaryStreetAddressRow2 <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Beneficiary's Street Address: " & CType(oNORDEA, clsNORDEA_BE03).BeneficiaryStreetAddressRow2, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BM99 Then
                    If CType(oNORDEA, clsNORDEA_BM99).MessageRow1 <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Message row 1: " & CType(oNORDEA, clsNORDEA_BM99).MessageRow1, "pa_report_entry"))
                    End If
                    If CType(oNORDEA, clsNORDEA_BM99).MessageRow2 <> "" Then
                        o.Rows.Add(ReportTableAddRow(iCols, 3, "Message row 2: " & CType(oNORDEA, clsNORDEA_BM99).MessageRow2, "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_CNDB Then
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Reference: " & CType(oNORDEA, clsNORDEA_CNDB).Reference, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Debit Invoice Amount: " & CType(oNORDEA, clsNORDEA_CNDB).DebitInvoiceAmount, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Own Reference: " & CType(oNORDEA, clsNORDEA_CNDB).OwnReference, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_CNKR Then
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Reference: " & CType(oNORDEA, clsNORDEA_CNKR).Reference, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Credit Invoice Amount: " & CType(oNORDEA, clsNORDEA_CNKR).CreditInvoiceAmount, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 3, "Own Reference: " & CType(oNORDEA, clsNORDEA_CNKR).OwnReference, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_MT00 Then
                    o.Rows.Add(ReportTableAddRow(iCols, 1, "Trailer", "pa_report_section"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Number of Payments: " & CType(oNORDEA, clsNORDEA_MT00).NumberOfPayments, "pa_report_entry"))
                    o.Rows.Add(ReportTableAddRow(iCols, 2, "Total Amount: " & CType(oNORDEA, clsNORDEA_MT00).TotalAmount, "pa_report_entry"))

                    o.Rows.Add(ReportTableAddRow(iCols, 2, "&nbsp;", "pa_report_entry"))

                End If
            Next
            o.Rows.Add(ReportTableAddRow(iCols, 1, "<a name='bottom'></a>", "pa_report_entry"))
            Dim sw = New System.IO.StringWriter
            Dim writer = New System.Web.UI.HtmlTextWriter(sw)
            o.RenderControl(writer)
            Return sw.ToString()

        Catch ex As Exception
            LogMessage(">>> ERROR in TO_NORDEA_CreateReportHtml_PO3_DP: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function
#End Region

End Module
