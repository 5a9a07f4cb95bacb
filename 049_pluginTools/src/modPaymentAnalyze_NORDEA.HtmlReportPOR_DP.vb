' Builds an HTML report of the payment records held in gNORDEA by walking that list once, in its
' stored order, and turning each recognised record into one or more rows of a single HtmlTable.
' The runtime type of each record picks its branch, so the report follows the records' own order:
' header rows, then a section title per payment record followed by the detail records after it,
' and finally the trailer totals. The table is framed by top and bottom named anchors, and sender
' and beneficiary names get an anchor the first time each appears, tracked in one string shared
' across the whole loop. The finished table is rendered to markup and returned, or an empty string
' is returned if anything throws.
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Partial Module modPaymentAnalyze_NORDEA

    ''' <summary>
    ''' Always returns a string: the rendered table on success, or an empty string after logging if
    ''' any step throws, so callers cannot tell an empty record list from a failure by the result
    ''' alone.
    ''' </summary>
    Private Function FROM_NORDEA_CreateReportHtml_POR_DP() As String
        '--- Create logroll on formatted output from FROM_NORDEA_Analyze_POR_DP

        Try

            ' Passed unchanged to every ReportTableAddRow call, so all rows are built against the
            ' same five-column width.
            Const noOfColumns = 5

            Dim reportTable As New HtmlTable
            ' Holds every anchor key already emitted, joined as "::key1::key2::". Starting with
            ' "::" means every stored key is wrapped by "::" on both sides, so the Contains checks
            ' below match a whole key and not part of a longer one. For example, after one name
            ' with key K it reads "::K::", and a later record with the same key finds "::K::" and
            ' gets no second anchor.
            Dim aNameTemp As String = "::"

            ' These become attributes on the rendered table tag, giving a full-width table with no
            ' cell gaps or padding.
            reportTable.Attributes.Add("cellpadding", "0")
            reportTable.Attributes.Add("cellspacing", "0")
            reportTable.Attributes.Add("width", "100%")

            ' A named anchor that in-page links can target as #top. It is the first row, whatever
            ' the records contain.
            reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 1, "<a name='top'></a>", "pa_report_header"))
            '--- Nordea payment report analysing begins
            For Each oNORDEA In gNORDEA

                ' Each record goes through this If/ElseIf chain, so it matches at most one branch.
                ' A record of any type not listed here falls through and adds no rows.
                If TypeOf oNORDEA Is clsNORDEA_MH00 Then
                    Dim el As clsNORDEA_MH00 = oNORDEA
                    ' Only MH00 emits the "Header" title row. MH10 below adds its fields at the
                    ' same level without a title.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 1, "Header", "pa_report_header"))
                    ' ReportTableAddRow takes markup, as the anchor and "&nbsp;" rows show. Field
                    ' values are therefore HTML-encoded, while the fixed labels are not.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Bank Internal Reference: " & HttpUtility.HtmlEncode(el.BankInternalReference1), "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Bank Internal Reference: " & HttpUtility.HtmlEncode(el.BankInternalReference2), "pa_report_entry"))
                    ' Left-pads with zeros to ten characters: "12345" becomes "0000012345". A
                    ' value of ten or more characters is left unchanged. A Nothing value would
                    ' throw here and end in the Catch block.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Sender's Account Number: " & HttpUtility.HtmlEncode(el.SendersAccountNumber.PadLeft(10, "0"c)), "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Currency For The Ordered Amount: " & HttpUtility.HtmlEncode(el.CurrencyOrderedAmount), "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Currency Pocket For The Sender's Account: " & HttpUtility.HtmlEncode(el.CurrencyPocketSendersAccount), "pa_report_entry"))
                ElseIf TypeOf oNORDEA Is clsNORDEA_MH10 Then
                    Dim el As clsNORDEA_MH10 = oNORDEA
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Currency For The Ordered Amount: " & HttpUtility.HtmlEncode(el.CurrencyOrderedAmount), "pa_report_entry"))
                    ' Unlike the MH00 account number, the IBAN form is printed as stored, without
                    ' padding.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Sender's Account Number (IBAN): " & HttpUtility.HtmlEncode(el.SendersAccountNumber), "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Currency Pocket For The Sender's Account: " & HttpUtility.HtmlEncode(el.CurrencyPocketSendersAccount), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_00 Then
                    Dim el As clsNORDEA_PI00_00 = oNORDEA
                    ' The second argument follows a fixed pattern in this method: 1 for the
                    ' anchors and the Header and Trailer titles, 2 for record-level rows and
                    ' payment section titles, and 3 for detail rows under a section.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Giro Payment to a PlusGiro Account", "pa_report_section"))
                    ' Optional fields get a row only when they are non-empty, while Booking Date
                    ' and Ordered Amount always produce a row in each payment branch.
                    If el.BeneficiaryPlusGiroAccount <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's PlusGiro Account: " & HttpUtility.HtmlEncode(el.BeneficiaryPlusGiroAccount), "pa_report_entry"))
                    ' DateDiff with DateInterval.Year counts calendar-year boundaries, not full
                    ' years. A BookingDate left at DateTime's default in year 1 gives a difference
                    ' of about two thousand, so only the label is printed. A date in the calendar
                    ' year fifty years before the current one is also blanked, even if it lies
                    ' less than fifty full years back. A future date gives a negative difference
                    ' and is shown.
                    If DateDiff(DateInterval.Year, el.BookingDate, Now) < 50 Then
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: " & el.BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        ' The label row is still added with no value, so every payment section
                        ' keeps the same set of rows.
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Ordered Amount: " & el.OrderedAmount, "pa_report_entry"))
                    If el.MessageToBeneficiary <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Message to the Beneficiary/OCR Reference/Invoice Number: " & HttpUtility.HtmlEncode(el.MessageToBeneficiary), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_02 Then
                    Dim el As clsNORDEA_PI00_02 = oNORDEA
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Money Order", "pa_report_section"))
                    ' Uses the same fifty-year rule as the other payment branches to print or
                    ' blank the date.
                    If DateDiff(DateInterval.Year, el.BookingDate, Now) < 50 Then
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: " & el.BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Ordered Amount: " & el.OrderedAmount, "pa_report_entry"))
                    ' For money orders the account field is shown only when set. Otherwise no
                    ' Return Account row appears.
                    If el.BlankOrReturnAccount <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Return Account: " & HttpUtility.HtmlEncode(el.BlankOrReturnAccount), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_05 Then
                    Dim el As clsNORDEA_PI00_05 = oNORDEA
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Giro Payment to a bankgiro Number", "pa_report_section"))
                    If el.BeneficiaryBankgiroNumber <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Bankgiro Number: " & HttpUtility.HtmlEncode(el.BeneficiaryBankgiroNumber), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, el.BookingDate, Now) < 50 Then
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: " & el.BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Ordered Amount: " & el.OrderedAmount, "pa_report_entry"))
                    If el.MessageToBeneficiary <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Message to the Beneficiary/OCR Reference/Invoice Number: " & HttpUtility.HtmlEncode(el.MessageToBeneficiary), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_06 Then
                    Dim el As clsNORDEA_PI00_06 = oNORDEA
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Pension payment", "pa_report_section"))
                    ' Pension, salary and deposit payments share this layout: an optional clearing
                    ' number and account number, followed by the date and the amount.
                    If el.ClearingNumber <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Clearing Number: " & HttpUtility.HtmlEncode(el.ClearingNumber), "pa_report_entry"))
                    If el.BeneficiaryAccountNumber <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Account Number: " & HttpUtility.HtmlEncode(el.BeneficiaryAccountNumber), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, el.BookingDate, Now) < 50 Then
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: " & el.BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Ordered Amount: " & el.OrderedAmount, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_08 Then
                    Dim el As clsNORDEA_PI00_08 = oNORDEA
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Salary payment", "pa_report_section"))
                    If el.ClearingNumber <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Clearing Number: " & HttpUtility.HtmlEncode(el.ClearingNumber), "pa_report_entry"))
                    If el.BeneficiaryAccountNumber <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Account Number: " & HttpUtility.HtmlEncode(el.BeneficiaryAccountNumber), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, el.BookingDate, Now) < 50 Then
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: " & el.BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Ordered Amount: " & el.OrderedAmount, "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_PI00_09 Then
                    Dim el As clsNORDEA_PI00_09 = oNORDEA
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Deposit to a bank account", "pa_report_section"))
                    If el.ClearingNumber <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Clearing Number: " & HttpUtility.HtmlEncode(el.ClearingNumber), "pa_report_entry"))
                    If el.BeneficiaryAccountNumber <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Account Number: " & HttpUtility.HtmlEncode(el.BeneficiaryAccountNumber), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, el.BookingDate, Now) < 50 Then
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: " & el.BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Booking Date: ", "pa_report_entry"))
                    End If
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Ordered Amount: " & el.OrderedAmount, "pa_report_entry"))
                    ' Only this branch labels the message without the OCR and invoice wording used
                    ' by the two giro branches.
                    If el.MessageToBeneficiary <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Message to the Beneficiary: " & HttpUtility.HtmlEncode(el.MessageToBeneficiary), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA00 Then
                    Dim el As clsNORDEA_BA00 = oNORDEA
                    ' The notes row is conditional, but Own Reference always gets a row, even when
                    ' it is empty.
                    If el.SendersOwnNotes <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Sender's Own Notes: " & HttpUtility.HtmlEncode(el.SendersOwnNotes), "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Own Reference: " & HttpUtility.HtmlEncode(el.OwnReference), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA01 Then
                    Dim el As clsNORDEA_BA01 = oNORDEA
                    ' The anchor key is StringReverse of the name, and the check is against the
                    ' list shared with beneficiary names. A sender whose key was already emitted
                    ' for an earlier sender or beneficiary gets no anchor.
                    If aNameTemp.Contains("::" & StringReverse(el.SendersName) & "::") = False Then
                        ' The key is HTML-encoded for the name attribute and the readable name for
                        ' the cell text, so links to #key land on the first row that shows this
                        ' name.
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "<a name='" & HttpUtility.HtmlEncode(StringReverse(el.SendersName)) & "'></a>Sender's Name: " & HttpUtility.HtmlEncode(el.SendersName), "pa_report_entry"))
                        ' The key is appended with a trailing "::" so the list keeps its "::key::"
                        ' framing for the next Contains check.
                        aNameTemp = aNameTemp & StringReverse(el.SendersName) & "::"
                    Else
                        ' Repeat occurrences still show the name, only without an anchor, so each
                        ' key is the target of at most one anchor on the page.
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Sender's Name: " & HttpUtility.HtmlEncode(el.SendersName), "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA02 Then
                    Dim el As clsNORDEA_BA02 = oNORDEA
                    If el.SendersPostalCode <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Sender's Postal Code: " & HttpUtility.HtmlEncode(el.SendersPostalCode), "pa_report_entry"))
                    If el.SendersPostalAddress <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Sender's Postal Address: " & HttpUtility.HtmlEncode(el.SendersPostalAddress), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_BA03 Then
                    Dim el As clsNORDEA_BA03 = oNORDEA
                    If el.SendersStreetAddress <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Payment Sender's Street Address: " & HttpUtility.HtmlEncode(el.SendersStreetAddress), "pa_report_entry"))
                    ' The second address line uses the same label as the first, so a two-line
                    ' address shows as two rows with the same label.
                    If el.SendersStreetAddressRow2 <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Payment Sender's Street Address: " & HttpUtility.HtmlEncode(el.SendersStreetAddressRow2), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_BE01 Then
                    Dim el As clsNORDEA_BE01 = oNORDEA
                    ' Shares aNameTemp with the sender branch, so a beneficiary whose key matches
                    ' an earlier sender or beneficiary gets no anchor of its own.
                    If aNameTemp.Contains("::" & StringReverse(el.BeneficiaryName) & "::") = False Then
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "<a name='" & HttpUtility.HtmlEncode(StringReverse(el.BeneficiaryName)) & "'></a>Beneficiary's Name: " & HttpUtility.HtmlEncode(el.BeneficiaryName), "pa_report_entry"))
                        aNameTemp = aNameTemp & StringReverse(el.BeneficiaryName) & "::"
                    Else
                        reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Name: " & HttpUtility.HtmlEncode(el.BeneficiaryName), "pa_report_entry"))
                    End If

                ElseIf TypeOf oNORDEA Is clsNORDEA_BE02 Then
                    Dim el As clsNORDEA_BE02 = oNORDEA
                    If el.PostalCode <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Postal Code: " & HttpUtility.HtmlEncode(el.PostalCode), "pa_report_entry"))
                    If el.PostalAddress <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Postal Address: " & HttpUtility.HtmlEncode(el.PostalAddress), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_BE03 Then
                    Dim el As clsNORDEA_BE03 = oNORDEA
                    If el.BeneficiaryStreetAddress <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Street Address: " & HttpUtility.HtmlEncode(el.BeneficiaryStreetAddress), "pa_report_entry"))
                    If el.BeneficiaryStreetAddressRow2 <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Beneficiary's Street Address: " & HttpUtility.HtmlEncode(el.BeneficiaryStreetAddressRow2), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_BM99 Then
                    Dim el As clsNORDEA_BM99 = oNORDEA
                    If el.MessageRow1 <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Message row 1: " & HttpUtility.HtmlEncode(el.MessageRow1), "pa_report_entry"))
                    If el.MessageRow2 <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Message row 2: " & HttpUtility.HtmlEncode(el.MessageRow2), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_CNDB Then
                    Dim el As clsNORDEA_CNDB = oNORDEA
                    ' Debit and credit invoice records always emit all three rows, whether or not
                    ' the fields are empty.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Reference: " & HttpUtility.HtmlEncode(el.Reference), "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Debit Invoice Amount: " & el.DebitInvoiceAmount, "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Own Reference: " & HttpUtility.HtmlEncode(el.OwnReference), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_CNKR Then
                    Dim el As clsNORDEA_CNKR = oNORDEA
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Reference: " & HttpUtility.HtmlEncode(el.Reference), "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Credit Invoice Amount: " & el.CreditInvoiceAmount, "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Own Reference: " & HttpUtility.HtmlEncode(el.OwnReference), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_FE00 Then
                    Dim el As clsNORDEA_FE00 = oNORDEA
                    ' Error rows appear only for non-empty values, so an error record with both
                    ' fields empty adds nothing.
                    If el.ErrorCode <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Error Code: " & HttpUtility.HtmlEncode(el.ErrorCode), "pa_report_entry"))
                    If el.ErrorMessage <> "" Then reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 3, "Error Message: " & HttpUtility.HtmlEncode(el.ErrorMessage), "pa_report_entry"))

                ElseIf TypeOf oNORDEA Is clsNORDEA_MT00 Then
                    Dim el As clsNORDEA_MT00 = oNORDEA
                    ' The trailer title uses level 1 with the section style, unlike the MH00
                    ' "Header" title, which uses the header style.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 1, "Trailer", "pa_report_section"))
                    ' The count and total are printed as the record holds them, with no
                    ' recomputation from the payment rows above.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Number of Payments: " & el.NumberOfPayments, "pa_report_entry"))
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "Total Amount: " & el.TotalAmount, "pa_report_entry"))
                    ' An empty spacer row after the totals. "&nbsp;" keeps the cell from
                    ' collapsing.
                    reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 2, "&nbsp;", "pa_report_entry"))

                End If

            Next

            ' A named anchor for #bottom, added after the loop so it is always the last row.
            ' Unlike the top anchor, it uses the entry style.
            reportTable.Rows.Add(ReportTableAddRow(noOfColumns, 1, "<a name='bottom'></a>", "pa_report_entry"))

            ' The table is rendered through an HtmlTextWriter into an in-memory StringWriter, so
            ' the whole report, anchors and attributes included, comes back as one markup string.
            Dim writer As New StringWriter
            Dim htmlWriter As New HtmlTextWriter(writer)
            reportTable.RenderControl(htmlWriter)

            Return writer.ToString

        Catch ex As Exception
            ' Any exception, such as a Nothing field passed to PadLeft or HtmlEncode's caller,
            ' abandons the partly built table. Only the message is logged, tagged with this
            ' function's name.
            LogMessage(">>> ERROR in FROM_NORDEA_CreateReportHtml_POR_DP: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        ' Reached only after the Catch block, since the Try block returns on success.
        Return ""

    End Function

End Module
