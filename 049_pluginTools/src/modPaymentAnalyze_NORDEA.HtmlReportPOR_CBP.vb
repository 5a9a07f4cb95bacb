' Builds an HTML report from the parsed bank records held in gNORDEA. It walks those records in
' their stored order and turns each known record type into one or more rows of a single HtmlTable.
' The rows come from ReportTableAddRow, called with the shared column count, a second argument of
' 1, 2 or 3, the row content and a CSS class. The only state carried from one record to the next
' is controlTxt, a delimited list of beneficiary names already given an anchor. The finished table
' is rendered to a string and returned; any exception is logged and an empty string is returned
' instead.
Option Strict Off
Option Explicit On


Partial Module modPaymentAnalyze_NORDEA

    '---------------------------------------------------------------------------------------
    ' Procedure : FROM_NORDEA_CreateReportHtml_POR_CBP
    ' Purpose   : Create a report from NORDEA data
    ' A bank payment is not an error if it is like this:
    ' BM...
    ' BM...
    ' MT00000000002
    ' where the structure is: HEADER__BM...BM...___TRAILER
    '---------------------------------------------------------------------------------------
    '
    Private Function FROM_NORDEA_CreateReportHtml_POR_CBP() As String

        ' EBCDIC Byte and Message Format
        ' Mergefield   BytePos   Length   Description   Value   Status
        ' *** HEADER ***   ...   ..   ...   ...   ...   ...
        ' 2.1.1   MH00   ...   ..   ...   ...   ...   ...
        ' <SNDRACCT>   ........   2-11   10   Sender's account number (10 positions)   ...   01
        ' <CNT_ORDER_AMT>   ........   12-14   3   Currency for the ordered amount, three-digit currency code according to ISO 4217   ...   01
        ' <CNT_SNDR_ACCT>   ........   15-17   3   Currency pocket for the sender's account, three-digit currency code according to ISO 4217   ...   01
        ' *** PAYMENT INFORMATION ***   ...   ..   ...   ...   ...   ...
        ' 2.3.1   PI00   ...   ..   ...   ...   ...   ...
        ' <BOOK_DATE>   ........   2-9   8   Booking date, format ccyymmdd   ...   02
        ' <AMOUNT>   ........   10-27   18   Ordered amount, right justified, filled with zeros * right justified, filled with zeros   ...   01
        ' <PMNT_PUR>   ........   28-31   4   Transfer purpose   ...   02
        ' <PMNT_METHOD>   ........   32-38   7   Payment method   ...   02
        ' <CNT_ORDER_AMT>   ........   39-41   3   Currency for the ordered amount, three-digit currency code according to ISO 4217   ...   01
        ' <CHRG_TO_CST>   ........   42   1   Charges   ...   02
        ' *** PAYMENT ORDER EXTENSION ***   ...   ..   ...   ...   ...   ...
        ' 2.4.1   BA00   ...   ..   ...   ...   ...   ...
        ' <BKNOTESSNDR>   ........   2-36   35   Sender's own notes. Left justified   ...   02
        ' <OWN_REF>   ...   ..   ...   ...   ...   ...
        ' <BE00>   ...   ..   ...   ...   ...   ...
        ' <MCC_TRAN_CD>   ........   2-9   8   Payment method.**   ...   02
        ' <SRTCODE>   ........   10-18   9   Sorting code.   ...   02
        ' <BENEACCT>   ........   19-53   35   Beneficiary account number.***   ...   01
        ' *** PAYMENT EXTENSION ***   ...   ..   ...   ...   ...   ...
        ' 4.1_BE01   2.7.2   BE01   ...   ..   ...   ...   ...   ...
        ' <BNFCYNAME>   ........   2-36   35   Beneficiary's name   ...   04
        ' <BSCOUNTRY>   ........   37-38   2   Country code according to ISO 3166   ...   04
        ' 4.2_BE03   2.7.4   BE03   ...   ..   ...   ...   ...   ...
        ' <BE_ADDR_ROW1>   ........   2-36   35   Beneficiary's address   ...   04
        ' <BE_ADDR_ROW2>   ........   37-71   35   Continued beneficiary's address   ...   04
        ' *** MESSAGE SEGMENT ***   ...   ..   ...   ...   ...   ...
        ' 2.7.1   BM99   ...   ..   ...   ...   ...   ...
        ' <BKMSGROW1>   ........   2-36   35   Message text   ...   04
        ' <BKMSGROW2>   ........   2-36   35   Message text   ...   04
        ' *** BANK PAYMENT ***   ...   ..   ...   ...   ...   ...   ...
        ' *** BENEFICIARY BANK IDENTIFICATION SEGMENT **   ...   ..   ...   ...   ...   ...
        ' 4.2.1   IB01   ...   ..   ...   ...   ...   ...
        ' <BIC>   ........   2-12   11   BIC (SWIFT Address)   ...   02
        ' <CLRG_MEM_ID>   ........   13-18   6   Beneficiary Bank Code   ...   02 IB13
        ' <BANKADDR>   ........   19-53   35   Beneficiary bank's address. Left justified (New line "\n" or carriage shift "\r" = , but line can never end with "/")   ...   04
        ' 4.2.2   IB02   ...   ..   ...   ...   ...   ...
        ' <LOC_RECV_BNK>   ........   3-24   22   Location of the receiving bank. Left justified. The location can take the form of e.g., city and province   ...   02
        ' 4.2.3   IB03   ...   ..   ...   ...   ...   ...
        ' <BNFBNKADR1>   ........   2-36   35   Beneficiary bank's name   ...   04
        ' <BNFBNKADR2>   ........   37-71   35   Beneficiary bank's address   ...   04
        ' *** ERROR SEGMENT ***   ...   ..   ...   ...   ...   ...
        ' 2.7.8   FE00   ...   ..   ...   ...   ...   ...
        ' <ERR_CODE>   ........   2-3   2   Error code   ...   04 FE91
        ' <ERROR_MSG>   ........   4-58   55   Error message   ...   04 FE91 FE92
        ' *** TRAILER ***   ...   ..   ...   ...   ...   ...
        ' 2.8   MT00   ...   ..   ...   ...   ...   ...
        ' <CNT_MSGS>   ........   2-12   11   Number of incorrect payments.   ...   02
        ' <HASH_TOT_AMT>   ........   13-30   18   Total amount; right justified, filled with zeros   ...   01

        Try
            ' Every row is built with this same column count, so all rows of the table share one
            ' layout whatever their second argument is.
            Dim maxTableColumns As Integer = 5
            ' The table is only used to build markup: it is never placed on a page and is rendered
            ' straight into a string at the end of the function.
            Dim tblTmp As New System.Web.UI.HtmlControls.HtmlTable
            ' The list starts with "::" so that every stored name has the delimiter on both sides.
            ' A lookup for "::name::" then matches only whole entries. For example, after "CBA" is
            ' stored the list is "::CBA::", and a search for "::CB::" finds nothing.
            Dim controlTxt As String = "::"
            ' These attributes give the table no padding or spacing and make it fill the full
            ' width of its container.
            tblTmp.Attributes.Add("cellpadding", "0")
            tblTmp.Attributes.Add("cellspacing", "0")
            tblTmp.Attributes.Add("width", "100%")

            ' This first row holds a named anchor so that links in the report can jump back to the
            ' start. The anchor markup is passed unencoded, while record values elsewhere go
            ' through HtmlEncode.
            tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 1, "<a name='top'></a>", "pa_report_header"))

            ' Records are handled in the order they are stored, so the report follows the record
            ' order of the file. An object of a type not matched below has no Else branch and adds
            ' no rows.
            For Each o As Object In gNORDEA
                If TypeOf o Is clsNORDEA_MH00 Then
                    ' Label only
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 1, "Header", "pa_report_header"))

                    ' PadLeft puts back the leading zeros of the 10-position account number, so
                    ' "12345" is shown as "0000012345". A value already 10 characters or longer is
                    ' left as it is.
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Sender's Account Number: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MH00).SendersAccountNumber.PadLeft(10, "0"c)), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Currency For The Ordered Amount: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MH00).CurrencyOrderedAmount), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Currency Pocket For The Sender's Account: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MH00).CurrencyPocketSendersAccount), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_MH10 Then
                    ' This header variant adds no "Header" label row of its own. Its account
                    ' number is shown under an IBAN label and is not zero-padded.
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Currency For The Ordered Amount: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MH10).CurrencyOrderedAmount), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Sender's Account Number (IBAN): " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MH10).SendersAccountNumber), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Currency Pocket For The Sender's Account: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MH10).CurrencyPocketSendersAccount), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_PI00_03 Then

                    ' Label only
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Cross-border Payment", "pa_report_section"))

                    ' DateDiff by year counts the year boundaries between BookingDate and now. A
                    ' booking 3 years back gives 3 and the date is shown as yyyy-MM-dd. A date 60
                    ' or more years back gives 60 or more, and the row is shown with the label
                    ' only. A future date gives a negative count, which is below 50, so the date
                    ' is shown.
                    If DateDiff(DateInterval.Year, CType(o, clsNORDEA_PI00_03).BookingDate, Now) < 50 Then
                        tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Booking Date: " + CType(o, clsNORDEA_PI00_03).BookingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Booking Date: ", "pa_report_entry"))
                    End If

                    ' The ordered amount is always shown, even when empty, and is printed exactly
                    ' as stored, without any number formatting.
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Ordered Amount: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_PI00_03).OrderedAmount), "pa_report_entry"))

                    ' Each optional field gets a row only when it is not empty. A Nothing string
                    ' also counts as equal to "" in a Visual Basic string comparison, so it is
                    ' skipped the same way.
                    If CType(o, clsNORDEA_PI00_03).TransferPurpose <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Transfer Purpose: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_PI00_03).TransferPurpose), "pa_report_entry"))
                    If CType(o, clsNORDEA_PI00_03).PaymentMethod <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Payment Method: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_PI00_03).PaymentMethod), "pa_report_entry"))
                    If CType(o, clsNORDEA_PI00_03).CurrencyOrderedAmount <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Currency for the Ordered Amount: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_PI00_03).CurrencyOrderedAmount), "pa_report_entry"))
                    If CType(o, clsNORDEA_PI00_03).Charges <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Charges: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_PI00_03).Charges), "pa_report_entry"))
                    If CType(o, clsNORDEA_PI00_03).SendInCurrency <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Send in Currenecy: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_PI00_03).SendInCurrency), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BA00 Then
                    ' The sender's notes are optional, but the own reference below is always
                    ' shown, even when it is empty.
                    If CType(o, clsNORDEA_BA00).SendersOwnNotes <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Sender's Own Notes: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BA00).SendersOwnNotes), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Own Reference: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BA00).OwnReference), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BE00 Then
                    ' Each of the three fields of this record is shown only when it holds a value,
                    ' so a record with no values adds no rows.
                    If CType(o, clsNORDEA_BE00).PaymentMethod <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Payment Method: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE00).PaymentMethod), "pa_report_entry"))
                    If CType(o, clsNORDEA_BE00).SortingCode <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Sorting Code: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE00).SortingCode), "pa_report_entry"))
                    If CType(o, clsNORDEA_BE00).BeneficiaryAccount <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Beneficiary Account Number (or IBAN): " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE00).BeneficiaryAccount), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BE01 Then

                    ' Only the first time a beneficiary name appears does its row get a named
                    ' anchor. The anchor name is the name passed through StringReverse, and the
                    ' same reversed form is what controlTxt stores. This keeps every anchor name
                    ' unique in the output, even when several payments go to the same beneficiary.
                    If Not controlTxt.Contains("::" + StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName) + "::") Then
                        ' The anchor name is HtmlEncoded together with the reversed name. Any link
                        ' that targets this row has to build its name the same way, or it will not
                        ' match.
                        tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "<a name='" + System.Web.HttpUtility.HtmlEncode(StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName)) + "'></a>" + "Beneficiary's Name: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                        ' The trailing "::" keeps the delimiter rule for the next lookup. For
                        ' example, "::CBA::" becomes "::CBA::FED::" after a second name is added.
                        controlTxt += StringReverse(CType(o, clsNORDEA_BE01).BeneficiaryName) + "::"
                    Else
                        ' For a repeated name, the row shows the same text but without an anchor.
                        tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Beneficiary's Name: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE01).BeneficiaryName), "pa_report_entry"))
                    End If

                    ' The country code is shown only when present, and it is independent of
                    ' whether the name row got an anchor.
                    If CType(o, clsNORDEA_BE01).CountryCode <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Country Code: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE01).CountryCode), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BE03 Then
                    ' Both address rows use the same label, so the second row reads as a
                    ' continuation of the first.
                    If CType(o, clsNORDEA_BE03).BeneficiaryStreetAddress <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Beneficiary's Street Address: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE03).BeneficiaryStreetAddress), "pa_report_entry"))
                    If CType(o, clsNORDEA_BE03).BeneficiaryStreetAddressRow2 <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Beneficiary's Street Address: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BE03).BeneficiaryStreetAddressRow2), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_BM99 Then
                    ' The two message rows are checked separately, so a message with only a second
                    ' row still shows that row.
                    If CType(o, clsNORDEA_BM99).MessageRow1 <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Message row 1: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BM99).MessageRow1), "pa_report_entry"))
                    If CType(o, clsNORDEA_BM99).MessageRow2 <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Message row 2: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_BM99).MessageRow2), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_IB01 Then
                    ' The BIC, the bank name and the bank code each appear only when non-empty, in
                    ' that fixed order.
                    If CType(o, clsNORDEA_IB01).BIC <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "BIC (SWIFT Address): " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_IB01).BIC), "pa_report_entry"))
                    If CType(o, clsNORDEA_IB01).BeneficiaryBankName <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Beneficiary Bank's Name: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_IB01).BeneficiaryBankName), "pa_report_entry"))
                    If CType(o, clsNORDEA_IB01).BankCode <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Bank Code: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_IB01).BankCode), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_IB02 Then
                    ' The location of the receiving bank is the only field shown for this record.
                    If CType(o, clsNORDEA_IB02).LocationReceivingBank <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Location of the Receiving Bank: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_IB02).LocationReceivingBank), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_IB03 Then
                    ' As with the beneficiary address, both bank address rows share one label.
                    If CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow1 <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Beneficiary Bank's Address: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow1), "pa_report_entry"))
                    If CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow2 <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Beneficiary Bank's Address: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow2), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_CNDB Then
                    ' Unlike most other records, this one and the credit record below always add
                    ' all three rows, even when a value is empty.
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Reference: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_CNDB).Reference), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Debit Invoice Amount: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_CNDB).DebitInvoiceAmount), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Own Reference: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_CNDB).OwnReference), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_CNKR Then
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Reference: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_CNKR).Reference), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Credit Invoice Amount: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_CNKR).CreditInvoiceAmount), "pa_report_entry"))
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Own Reference: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_CNKR).OwnReference), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_FE00 Then
                    ' An error record adds rows only for the parts that are present. An FE00
                    ' record with neither a code nor a message adds nothing.
                    If CType(o, clsNORDEA_FE00).ErrorCode <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Error Code: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_FE00).ErrorCode), "pa_report_entry"))
                    If CType(o, clsNORDEA_FE00).ErrorMessage <> "" Then tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 3, "Error Message: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_FE00).ErrorMessage), "pa_report_entry"))

                ElseIf TypeOf o Is clsNORDEA_MT00 Then

                    ' Label only
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 1, "Trailer", "pa_report_section"))

                    ' The NumberOfPayments value is shown under an incorrect-payments label.
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Number of Incorrect Payments: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MT00).NumberOfPayments), "pa_report_entry"))
                    ' The total is shown as stored, with no formatting, in the same way as the
                    ' ordered amount.
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "Total Amount: " + System.Web.HttpUtility.HtmlEncode(CType(o, clsNORDEA_MT00).TotalAmount), "pa_report_entry"))
                    ' This blank spacer row separates one trailer from whatever follows it, so
                    ' several messages in gNORDEA stay visually apart.
                    tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 2, "&nbsp;", "pa_report_entry"))
                End If
            Next

            ' A closing anchor gives links a target at the end of the report. It is added after
            ' the loop, so it appears even when gNORDEA is empty.
            tblTmp.Rows.Add(ReportTableAddRow(maxTableColumns, 1, "<a name='bottom'></a>", "pa_report_entry"))

            ' The StringWriter collects the markup that the HtmlTextWriter writes while the table
            ' renders itself.
            Dim objStringWriter As New System.IO.StringWriter
            Dim objHtmlTextWriter As New System.Web.UI.HtmlTextWriter(objStringWriter)
            ' Rendering happens only after all rows are added, so the string reflects the complete
            ' table.
            tblTmp.RenderControl(objHtmlTextWriter)

            ' Exit Function returns the rendered HTML right away and skips the empty-string
            ' assignment after the Try block.
            FROM_NORDEA_CreateReportHtml_POR_CBP = objStringWriter.ToString()
            Exit Function

        Catch ex As Exception
            ' An error in any record stops the whole report: nothing of the partly built table is
            ' returned. Only the exception message is passed to LogMessage.
            LogMessage(">>> ERROR in FROM_NORDEA_CreateReportHtml_POR_CBP: " + ex.Message, LogMessageEnum.eError, True)
        Finally
        End Try

        ' This line is reached only after the Catch block, so a caller gets "" rather than partial
        ' HTML whenever building or rendering the report fails.
        FROM_NORDEA_CreateReportHtml_POR_CBP = ""

    End Function


End Module
