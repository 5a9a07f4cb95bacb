' Builds an Excel workbook of the records in the global collection gNORDEA: a title row, then one
' block of labelled rows per record. Records are read in collection order and matched by runtime
' type in a single If/ElseIf chain, so the sheet's layout follows the order of gNORDEA. A single
' row counter r is shared by every branch. The header, payment-type caption and trailer rows are
' shaded grey up to column intLastColumn. Any exception ends the report and is logged instead of
' being raised to the caller.
Option Strict Off
Option Explicit On

Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Xml.XPath

Partial Module modPaymentAnalyze_NORDEA


    ''' <summary>
    ''' Writes the report to strOutputfile, replacing any file already there. The only output is the
    ''' saved file; on error a log entry is written and nothing is returned.
    ''' </summary>
    Private Sub FROM_NORDEA_CreateReport_POR_DP(ByVal strOutputfile As String)

        ' Right-most column that the grey fills reach. Its value is set once before any row is
        ' written.
        Dim intLastColumn As Integer
        ' Current worksheet row (1-based, as EPPlus expects). Most branches advance r before
        ' writing, so r ends on the last row written. The MH00, MH10 and MT00 branches advance it
        ' after writing, so r ends on the next empty row.
        Dim r As Integer

        Try

            ' An existing file is removed first because the EPPlus ExcelPackage(FileInfo)
            ' constructor opens an existing workbook. Adding a sheet with the same name to that
            ' workbook would then fail. Once the file is deleted, the constructor starts an empty
            ' package.
            If FileExists(strOutputfile) Then
                Call System.IO.File.Delete(strOutputfile)
            End If

            ' Fills span columns 1–9 on header and trailer rows and columns 2–9 on payment caption
            ' rows.
            intLastColumn = 9

            ' The Using block disposes the package even when an exception jumps to the Catch. Any
            ' exception before Save leaves no output file, because the old file has already been
            ' deleted.
            Using oEPPPlusPackage As New ExcelPackage(New IO.FileInfo(strOutputfile))

                Dim oEPPPlusSheet As ExcelWorksheet
                oEPPPlusSheet = oEPPPlusPackage.Workbook.Worksheets.Add("FROM_NORDEA_REPORT_POR_DP")

                ' Row 1 holds the report title. Row 2 stays empty because each header block
                ' advances r before writing.
                r = 1
                oEPPPlusSheet.Cells(r, 1).Value = "Payment Analyze - From NORDEA Incorrect Domestic Payments Report"
                oEPPPlusSheet.Cells(r, 1).Style.Font.Size = 16
                oEPPPlusSheet.Cells(r, 1).Style.Font.Bold = True

                r = r + 1
                ' Each record matches at most one branch, the first TypeOf test it passes. A
                ' record whose type matches none of the tests writes nothing and leaves r
                ' unchanged.
                For Each o In gNORDEA
                    If TypeOf o Is clsNORDEA_MH00 Then
                        ' With the title on row 1, the first header caption lands on row 3. Its
                        ' five fields then go on rows 4 to 8.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 1).Value = "Header"
                        oEPPPlusSheet.Cells(r, 1).Style.Font.Size = 14
                        oEPPPlusSheet.Cells(r, 1).Style.Font.Bold = True
                        For i = 1 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Bank Internal Reference: " & CType(o, clsNORDEA_MH00).BankInternalReference1
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Bank Internal Reference: " & CType(o, clsNORDEA_MH00).BankInternalReference2
                        r = r + 1
                        ' PadLeft pads the account number with zeros to 10 characters, so "12345"
                        ' becomes "0000012345". A value of 10 or more characters is left as it is.
                        oEPPPlusSheet.Cells(r, 2).Value = "Sender's Account Number: " & CType(o, clsNORDEA_MH00).SendersAccountNumber.PadLeft(10, "0")
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH00).CurrencyOrderedAmount
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH00).CurrencyPocketSendersAccount
                        ' After this trailing increment, r points at the first unused row below
                        ' the header fields.
                        r = r + 1

                    ElseIf TypeOf o Is clsNORDEA_MH10 Then

                        ' No increment comes first, so these three rows start at row r. This
                        ' relies on r already pointing at an unused row, which the MH00 block
                        ' leaves it doing. If MH00 ended on row 8, r is 9, this block writes rows
                        ' 9–11 and r ends at 12.
                        oEPPPlusSheet.Cells(r, 2).Value = "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH10).CurrencyOrderedAmount
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Sender's Account Number (IBAN): " & CType(o, clsNORDEA_MH10).SendersAccountNumber
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH10).CurrencyPocketSendersAccount
                        r = r + 1

                    ElseIf TypeOf o Is clsNORDEA_PI00_00 Then
                        ' Because MH10 leaves r on an empty row, this increment leaves one blank
                        ' spacer row before the payment caption. In the example above the caption
                        ' goes on row 13 and row 12 stays blank.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Giro payment to a PlusGiro account"
                        oEPPPlusSheet.Cells(r, 2).Style.Font.Bold = True
                        For i = 2 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        ' In VB, a comparison with "" is also True for Nothing. A missing field
                        ' and an empty field therefore both skip the row and do not advance r.
                        If CType(o, clsNORDEA_PI00_00).BeneficiaryPlusGiroAccount <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary's PlusGiro Account: " & CType(o, clsNORDEA_PI00_00).BeneficiaryPlusGiroAccount
                        End If
                        r = r + 1
                        ' DateDiff with DateInterval.Year counts the calendar-year boundaries
                        ' between BookingDate and Now. A booking three years back gives 3 and is
                        ' printed as yyyy-MM-dd. A date with year 1 gives about 2000, so only the
                        ' label is written. A future date gives a negative count and is printed.
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(o, clsNORDEA_PI00_00).BookingDate, Now) < 50 Then
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: " & Format(CType(o, clsNORDEA_PI00_00).BookingDate, "yyyy-MM-dd")
                        Else
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: "
                        End If

                        r = r + 1
                        ' The amount is joined to the label as string concatenation, so its text
                        ' form depends on the property's type and the current culture.
                        oEPPPlusSheet.Cells(r, 3).Value = "Ordered Amount: " & CType(o, clsNORDEA_PI00_00).OrderedAmount
                        If CType(o, clsNORDEA_PI00_00).MessageToBeneficiary <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Message to Beneficiary/OCR Reference/Invoice Nr.: " & CType(o, clsNORDEA_PI00_00).MessageToBeneficiary
                        End If

                    ElseIf TypeOf o Is clsNORDEA_PI00_02 Then
                        ' Money orders have no beneficiary account row. The return account is
                        ' printed only when it is non-empty.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Money order"
                        oEPPPlusSheet.Cells(r, 2).Style.Font.Bold = True
                        For i = 2 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        r = r + 1
                        ' The same 50-year test as the PlusGiro branch decides whether the date is
                        ' printed or left blank.
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(o, clsNORDEA_PI00_02).BookingDate, Now) < 50 Then
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: " & Format(CType(o, clsNORDEA_PI00_02).BookingDate, "yyyy-MM-dd")
                        Else
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: "
                        End If
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Ordered Amount: " & CType(o, clsNORDEA_PI00_02).OrderedAmount
                        If CType(o, clsNORDEA_PI00_02).BlankOrReturnAccount <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Return Account: " & CType(o, clsNORDEA_PI00_02).BlankOrReturnAccount
                        End If

                    ElseIf TypeOf o Is clsNORDEA_PI00_05 Then
                        ' Bankgiro payments follow the same pattern as PlusGiro payments: caption,
                        ' optional account, booking date, amount, then an optional message.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Giro payment to a bankgiro account"
                        oEPPPlusSheet.Cells(r, 2).Style.Font.Bold = True
                        For i = 2 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        If CType(o, clsNORDEA_PI00_05).BeneficiaryBankgiroNumber <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary's Bankgiro Account: " & CType(o, clsNORDEA_PI00_05).BeneficiaryBankgiroNumber
                        End If
                        ' The booking date row is always written, even when the date part is left
                        ' blank.
                        r = r + 1

                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(o, clsNORDEA_PI00_05).BookingDate, Now) < 50 Then
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: " & Format(CType(o, clsNORDEA_PI00_05).BookingDate, "yyyy-MM-dd")
                        Else
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: "
                        End If

                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Ordered Amount: " & CType(o, clsNORDEA_PI00_05).OrderedAmount
                        If CType(o, clsNORDEA_PI00_05).MessageToBeneficiary <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Message to Beneficiary/OCR Reference/Invoice Nr.: " & CType(o, clsNORDEA_PI00_05).MessageToBeneficiary
                        End If

                    ElseIf TypeOf o Is clsNORDEA_PI00_06 Then
                        ' Pension payments print the clearing number and account only when each is
                        ' non-empty. Unlike the giro branches, no message row is written.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Pension payment"
                        oEPPPlusSheet.Cells(r, 2).Style.Font.Bold = True
                        For i = 2 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        If CType(o, clsNORDEA_PI00_06).ClearingNumber <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Clearing Number: " & CType(o, clsNORDEA_PI00_06).ClearingNumber
                        End If
                        If CType(o, clsNORDEA_PI00_06).BeneficiaryAccountNumber <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary's Account NUmber: " & CType(o, clsNORDEA_PI00_06).BeneficiaryAccountNumber
                        End If
                        r = r + 1
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(o, clsNORDEA_PI00_06).BookingDate, Now) < 50 Then
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: " & Format(CType(o, clsNORDEA_PI00_06).BookingDate, "yyyy-MM-dd")
                        Else
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: "
                        End If

                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Ordered Amount: " & CType(o, clsNORDEA_PI00_06).OrderedAmount

                    ElseIf TypeOf o Is clsNORDEA_PI00_08 Then
                        ' Salary payments use the same row pattern as pension payments. Only the
                        ' caption text differs.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Salary payment"
                        oEPPPlusSheet.Cells(r, 2).Style.Font.Bold = True
                        For i = 2 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        If CType(o, clsNORDEA_PI00_08).ClearingNumber <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Clearing Number: " & CType(o, clsNORDEA_PI00_08).ClearingNumber
                        End If
                        If CType(o, clsNORDEA_PI00_08).BeneficiaryAccountNumber <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary's Account NUmber: " & CType(o, clsNORDEA_PI00_08).BeneficiaryAccountNumber
                        End If
                        r = r + 1
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(o, clsNORDEA_PI00_08).BookingDate, Now) < 50 Then
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: " & Format(CType(o, clsNORDEA_PI00_08).BookingDate, "yyyy-MM-dd")
                        Else
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: "
                        End If

                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Ordered Amount: " & CType(o, clsNORDEA_PI00_08).OrderedAmount

                    ElseIf TypeOf o Is clsNORDEA_PI00_09 Then
                        ' Bank account deposits add an optional message row after the amount.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Deposit to a bank account payment"
                        oEPPPlusSheet.Cells(r, 2).Style.Font.Bold = True
                        For i = 2 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        If CType(o, clsNORDEA_PI00_09).ClearingNumber <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Clearing Number: " & CType(o, clsNORDEA_PI00_09).ClearingNumber
                        End If
                        If CType(o, clsNORDEA_PI00_09).BeneficiaryAccountNumber <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary's Account NUmber: " & CType(o, clsNORDEA_PI00_09).BeneficiaryAccountNumber
                        End If
                        r = r + 1
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(o, clsNORDEA_PI00_09).BookingDate, Now) < 50 Then
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: " & Format(CType(o, clsNORDEA_PI00_09).BookingDate, "yyyy-MM-dd")
                        Else
                            oEPPPlusSheet.Cells(r, 3).Value = "Booking Date: "
                        End If

                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Ordered Amount: " & CType(o, clsNORDEA_PI00_09).OrderedAmount
                        If CType(o, clsNORDEA_PI00_09).MessageToBeneficiary <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Message to the Beneficiary: " & CType(o, clsNORDEA_PI00_09).MessageToBeneficiary
                        End If
                    ElseIf TypeOf o Is clsNORDEA_BA00 Then

                        ' The sender detail records (BA00 to BA03) add nothing to the sheet when
                        ' all their fields are empty, because every row here depends on a
                        ' non-empty test.
                        If CType(o, clsNORDEA_BA00).SendersOwnNotes <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Sender's Own Notes: " & CType(o, clsNORDEA_BA00).SendersOwnNotes
                        End If
                        If CType(o, clsNORDEA_BA00).OwnReference <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Own Reference: " & CType(o, clsNORDEA_BA00).OwnReference
                        End If
                    ElseIf TypeOf o Is clsNORDEA_BA01 Then
                        If CType(o, clsNORDEA_BA01).SendersName <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Sender's Name: " & CType(o, clsNORDEA_BA01).SendersName
                        End If
                    ElseIf TypeOf o Is clsNORDEA_BA02 Then
                        If CType(o, clsNORDEA_BA02).SendersPostalCode <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Sender's Postal Code: " & CType(o, clsNORDEA_BA02).SendersPostalCode
                        End If
                        If CType(o, clsNORDEA_BA02).SendersPostalAddress <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Sender's Postal Address: " & CType(o, clsNORDEA_BA02).SendersPostalAddress
                        End If
                    ElseIf TypeOf o Is clsNORDEA_BA03 Then
                        If CType(o, clsNORDEA_BA03).SendersStreetAddress <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Sender's Street Address: " & CType(o, clsNORDEA_BA03).SendersStreetAddress
                        End If
                        ' The second street line reuses the first line's label, so a two-line
                        ' address shows as two "Sender's Street Address" rows.
                        If CType(o, clsNORDEA_BA03).SendersStreetAddressRow2 <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Sender's Street Address: " & CType(o, clsNORDEA_BA03).SendersStreetAddressRow2
                        End If
                    ElseIf TypeOf o Is clsNORDEA_BE01 Then
                        ' Beneficiary detail rows have no emptiness test, so an empty name still
                        ' produces a row with just the label.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary Name: " & CType(o, clsNORDEA_BE01).BeneficiaryName
                    ElseIf TypeOf o Is clsNORDEA_BE02 Then
                        ' Both the postal code and the postal address rows are always written,
                        ' whether or not either value is empty.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Postal Code: " & CType(o, clsNORDEA_BE02).PostalCode
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Postal Address: " & CType(o, clsNORDEA_BE02).PostalAddress

                    ElseIf TypeOf o Is clsNORDEA_BE03 Then
                        ' The first street line is always written. The second is written only when
                        ' non-empty.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary Street Address: " & CType(o, clsNORDEA_BE03).BeneficiaryStreetAddress
                        If CType(o, clsNORDEA_BE03).BeneficiaryStreetAddressRow2 <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Beneficiary Street Address: " & CType(o, clsNORDEA_BE03).BeneficiaryStreetAddressRow2
                        End If
                    ElseIf TypeOf o Is clsNORDEA_BM99 Then
                        ' The first message row is unconditional and the second is optional. This
                        ' mirrors the beneficiary street address handling.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Message: " & CType(o, clsNORDEA_BM99).MessageRow1
                        If CType(o, clsNORDEA_BM99).MessageRow2 <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Message: " & CType(o, clsNORDEA_BM99).MessageRow2
                        End If
                    ElseIf TypeOf o Is clsNORDEA_CNDB Then
                        ' Reference and amount are always written. The own reference row appears
                        ' only when it has a value.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Reference: " & CType(o, clsNORDEA_CNDB).Reference
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Debit Invoice Amount: " & CType(o, clsNORDEA_CNDB).DebitInvoiceAmount
                        If CType(o, clsNORDEA_CNDB).OwnReference <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Own Reference: " & CType(o, clsNORDEA_CNDB).OwnReference
                        End If
                    ElseIf TypeOf o Is clsNORDEA_CNKR Then
                        ' Credit records mirror the debit branch above, with the credit amount in
                        ' place of the debit amount.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Reference: " & CType(o, clsNORDEA_CNKR).Reference
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 3).Value = "Credit Invoice Amount: " & CType(o, clsNORDEA_CNKR).CreditInvoiceAmount
                        If CType(o, clsNORDEA_CNKR).OwnReference <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Own Reference: " & CType(o, clsNORDEA_CNKR).OwnReference
                        End If
                    ElseIf TypeOf o Is clsNORDEA_FE00 Then

                        ' Each error field gets its own row, and only when it is non-empty. A
                        ' record with both fields empty adds nothing.
                        If CType(o, clsNORDEA_FE00).ErrorCode <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Error Code: " & CType(o, clsNORDEA_FE00).ErrorCode
                        End If
                        If CType(o, clsNORDEA_FE00).ErrorMessage <> "" Then
                            r = r + 1
                            oEPPPlusSheet.Cells(r, 3).Value = "Error Message: " & CType(o, clsNORDEA_FE00).ErrorMessage
                        End If
                    ElseIf TypeOf o Is clsNORDEA_MT00 Then
                        ' Starts on the row after the preceding record's last row. The grey fill
                        ' then covers columns 1 to intLastColumn of that row.
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 1).Value = "Trailer"
                        oEPPPlusSheet.Cells(r, 1).Style.Font.Bold = True
                        For i = 1 To intLastColumn
                            oEPPPlusSheet.Cells(r, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oEPPPlusSheet.Cells(r, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        r = r + 1
                        ' The trailer values are printed as they appear in the record. Nothing in
                        ' this routine counts or sums the rows it has written.
                        oEPPPlusSheet.Cells(r, 2).Value = "Number of Incorrect Payments: " & CType(o, clsNORDEA_MT00).NumberOfPayments
                        r = r + 1
                        oEPPPlusSheet.Cells(r, 2).Value = "Total Amount: " & CType(o, clsNORDEA_MT00).TotalAmount
                        ' This trailing increment leaves r on an empty row, like the header block.
                        ' A following header's own increment then leaves a blank row between the
                        ' blocks.
                        r = r + 1

                    End If
                Next

                ' Save writes the package to the FileInfo path given to the constructor. This is
                ' the point where the output file is created.
                oEPPPlusPackage.Save()

            End Using

        Catch ex As Exception
            ' Only the exception message is logged. The routine then returns normally, so callers
            ' cannot tell from the call itself that the report failed.
            LogMessage(">>> ERROR in FROM_NORDEA_CreateReport_POR_DP: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
