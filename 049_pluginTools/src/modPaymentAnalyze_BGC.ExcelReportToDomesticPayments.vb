' Writes the Bankgiro payment records held in gBGC to a one-sheet Excel workbook through EPPlus,
' with one labelled block of rows per record. The single routine walks gBGC in order and picks a
' layout from each record's runtime type, so the sheet follows the record order of the source. The
' running row counter iRow is the only layout state. The column used shows the nesting: section
' bands in column 1, file-level fields in column 2, record titles in column 3 and record fields in
' column 4. Failures are logged and not rethrown.
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Module modPaymentAnalyze_BGC

#Region "BGC_CreateReport_To_Domestic_Payments"
    Private Sub BGC_CreateReport_To_Domestic_Payments(ByVal strOutputfile As String, ByVal strOption As String)
        Try
            ' The old file is removed first. An EPPlus package opened on an existing FileInfo
            ' loads that workbook, and adding a second "BGC REPORT" sheet to it would fail on the
            ' duplicate name.
            If modCommon.FileExists(strOutputfile) Then
                IO.File.Delete(strOutputfile)
            End If
            ' Sets the width of the gray band drawn under the Introduction and End Record
            ' headings. Columns 1 through 9 are filled, and nothing is merged.
            Dim iMergeFromCol As Integer = 9
            '---- Create Excel file
            Using w As New ExcelPackage(New IO.FileInfo(strOutputfile))

                Dim ws As ExcelWorksheet = w.Workbook.Worksheets.Add("BGC REPORT")
                Dim iRow As Integer
                ' Row 1 holds the title, and the counter then sits on row 2. Branches that open a
                ' new block step past it first, which leaves a blank spacer row.
                iRow = 1
                ws.Cells(iRow, 1).Value = ("Payment Analyze - To BGC To Domestic Payments Report")
                ws.Cells(iRow, 1).Style.Font.Size = 16
                ws.Cells(iRow, 1).Style.Font.Bold = True
                iRow = iRow + 1
                ' Records are rendered in collection order and matched by type checks. An object
                ' of any type not listed falls through every branch and adds no rows.
                For Each o In gBGC
                    If TypeOf o Is clsBGC_TK11 Then
                        ' Header record 11
                        iRow = iRow + 1
                        ' A blank row is skipped before the heading. The heading row then gets a
                        ' larger bold font and a solid gray band.
                        ws.Cells(iRow, 1).Value = "Introduction"

                        ws.Cells(iRow, 1).Style.Font.Size = 14
                        ws.Cells(iRow, 1).Style.Font.Bold = True

                        For iCol = 1 To iMergeFromCol
                            ws.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1
                        ' PadLeft widens the giro number to ten characters with leading zeros, so
                        ' "123456" becomes "0000123456". Values already ten or more characters
                        ' long are left as they are.
                        ws.Cells(iRow, 2).Value = "Senders Giro Number: " & DirectCast(o, clsBGC_TK11).SendersGiroNumber.PadLeft(10, "0"c)

                        iRow = iRow + 1
                        ' DateDiff with DateInterval.Year counts the calendar-year boundaries
                        ' crossed. A date fifty or more years in the past, such as a never-set
                        ' Date whose year is 1, is shown as an empty label. Future dates give a
                        ' negative count and are printed.
                        If DateDiff(DateInterval.Year, DirectCast(o, clsBGC_TK11).SendersCreationDate, Now()) < 50 Then
                            ws.Cells(iRow, 2).Value = "Creation Date: " & Format(DirectCast(o, clsBGC_TK11).SendersCreationDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 2).Value = "Creation Date: "
                        End If
                        iRow = iRow + 1
                        ' Applies the same fifty-year test as the creation date above.
                        If DateDiff(DateInterval.Year, DirectCast(o, clsBGC_TK11).PaymentDate, Now()) < 50 Then
                            ws.Cells(iRow, 2).Value = "Payment Date: " & Format(DirectCast(o, clsBGC_TK11).PaymentDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 2).Value = "Payment Date: "
                        End If
                        iRow = iRow + 1
                        ws.Cells(iRow, 2).Value = "Product: " & DirectCast(o, clsBGC_TK11).Product
                        iRow = iRow + 1
                        ws.Cells(iRow, 2).Value = "Currency Code: " & DirectCast(o, clsBGC_TK11).CurrencyCode
                        ' Leaves the counter on the row after Currency Code, so a following TK12
                        ' or TK13 record continues the header block with no spacer.
                        iRow = iRow + 1
                    ElseIf TypeOf o Is clsBGC_TK12 Then
                        ' Fritext Header
                        ws.Cells(iRow, 2).Value = "End Date: " & DirectCast(o, clsBGC_TK12).EndDate
                        ' The TK12 branch writes on the current row and advances after each field,
                        ' unlike the record branches below, which advance before writing. EndDate
                        ' is concatenated as stored, without the fifty-year check or the
                        ' yyyy-MM-dd format used for TK11.
                        iRow = iRow + 1
                        ws.Cells(iRow, 2).Value = "Information: " & DirectCast(o, clsBGC_TK12).Information
                        iRow = iRow + 1
                    ElseIf TypeOf o Is clsBGC_TK13 Then
                        ' Header record 13
                        ws.Cells(iRow, 2).Value = "Headers for Payment: " & DirectCast(o, clsBGC_TK13).HeadersForPayment
                        ' TK13 follows the same write-then-advance pattern as TK12 and adds two
                        ' more rows to the header block.
                        iRow = iRow + 1
                        ws.Cells(iRow, 2).Value = "Header for Net Amount: " & DirectCast(o, clsBGC_TK13).HeaderForNetAmount
                        iRow = iRow + 1
                    ElseIf TypeOf o Is clsBGC_TK26 Then
                        ' Name record extended payment
                        iRow = iRow + 1
                        ' Record branches from here open with a spacer row and a bold title in
                        ' column 3, then put their fields in column 4, one per row.
                        ws.Cells(iRow, 3).Value = "Name record"

                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Name: " & DirectCast(o, clsBGC_TK26).PayeeName
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Bankgiro Number: " & DirectCast(o, clsBGC_TK26).PayeeCreditTransferNumber
                        ' Non-blank ExtraInformation is appended in parentheses to the bankgiro
                        ' cell itself, read back through Value.ToString(), so it adds no row. The
                        ' counter stays on that row.
                        If DirectCast(o, clsBGC_TK26).ExtraInformation.Trim() <> "" Then
                            ws.Cells(iRow, 4).Value = ws.Cells(iRow, 4).Value.ToString() & " (" & DirectCast(o, clsBGC_TK26).ExtraInformation.Trim() & ")"
                        End If
                    ElseIf TypeOf o Is clsBGC_TK14 Then
                        ' Payment record
                        iRow = iRow + 1
                        ws.Cells(iRow, 3).Value = "Payment record"
                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Bankgiro Number: " & DirectCast(o, clsBGC_TK14).PayeeCreditTransferNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK14).InvoiceNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Amount: " & DirectCast(o, clsBGC_TK14).Amount
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payment Date: " & DirectCast(o, clsBGC_TK14).PaymentDate
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Information To Sender: " & DirectCast(o, clsBGC_TK14).InformationToSender
                        ' When the bIncludeRemittId flag is on, an extra Remitt Id row may follow
                        ' the sender information.
                        If bIncludeRemittId Then
                            ' Substring(2, 8) needs at least ten characters and takes characters 3
                            ' to 10, so "AB12345678XYZ" gives "12345678". Shorter texts add no
                            ' Remitt Id row.
                            If DirectCast(o, clsBGC_TK14).InformationToSender.Length >= 10 Then
                                iRow = iRow + 1
                                ws.Cells(iRow, 4).Value = "Remitt Id: " & DirectCast(o, clsBGC_TK14).InformationToSender.Substring(2, 8)
                            End If
                        End If
                    ElseIf TypeOf o Is clsBGC_TK25 Then
                        ' Payment record extended payment

                        iRow = iRow + 1
                        ' TK25 has no title of its own. Its Information line goes on the next row,
                        ' directly under the fields of the preceding record.
                        ws.Cells(iRow, 4).Value = "Information: " & DirectCast(o, clsBGC_TK25).Information
                    ElseIf TypeOf o Is clsBGC_TK54 Then
                        ' Payment record send funds
                        iRow = iRow + 1
                        ws.Cells(iRow, 3).Value = "Payment record"
                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ' Uses the same layout as the TK14 payment record, but shows a PlusGiro
                        ' number and Information instead, with no Remitt Id extraction.
                        ws.Cells(iRow, 4).Value = "Payee's PlusGiro Number: " & DirectCast(o, clsBGC_TK54).PayeePlusGiroNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK54).InvoiceNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Amount: " & DirectCast(o, clsBGC_TK54).Amount
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payment Date: " & DirectCast(o, clsBGC_TK54).PaymentDate
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Information to Sender: " & DirectCast(o, clsBGC_TK54).Information
                    ElseIf TypeOf o Is clsBGC_TK65 Then
                        ' Payment record send funds extended

                        iRow = iRow + 1
                        ' Like TK25, this is one untitled Information line placed under the
                        ' preceding send-funds record.
                        ws.Cells(iRow, 4).Value = "Information: " & DirectCast(o, clsBGC_TK65).Information
                    ElseIf TypeOf o Is clsBGC_TK15 Then
                        ' Deduction record
                        iRow = iRow + 1
                        ws.Cells(iRow, 3).Value = "Deduction record"
                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK15).InvoiceNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Deduction Amount: " & DirectCast(o, clsBGC_TK15).DeductionAmount
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Deduction Date: " & DirectCast(o, clsBGC_TK15).DeductionDate
                        ' The Information row appears only when the text is non-empty. In VB
                        ' string comparison Nothing also equals "", so a Nothing value is skipped
                        ' as well.
                        If DirectCast(o, clsBGC_TK15).Information <> "" Then
                            iRow = iRow + 1
                            ws.Cells(iRow, 4).Value = "Information: " & DirectCast(o, clsBGC_TK15).Information
                        End If
                    ElseIf TypeOf o Is clsBGC_TK16 Then
                        ' Credit invoice record with monitoring
                        iRow = iRow + 1
                        ' Holds invoice number, amount and final monitoring date, each
                        ' concatenated as stored.
                        ws.Cells(iRow, 3).Value = "Credit invoice record with monitoring"
                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK16).InvoiceNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Amount: " & DirectCast(o, clsBGC_TK16).Amount
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Final Monitoring Date: " & DirectCast(o, clsBGC_TK16).FinalMonitoringDate
                    ElseIf TypeOf o Is clsBGC_TK17 Then
                        ' Credit invoice record with monitoring of entire amount
                        iRow = iRow + 1
                        ' Has the same fields as TK16; only the title tells the two record kinds
                        ' apart.
                        ws.Cells(iRow, 3).Value = "Credit invoice record with monitoring of entire amount"
                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "OCR/Invoice Number: " & DirectCast(o, clsBGC_TK17).InvoiceNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Amount: " & DirectCast(o, clsBGC_TK17).Amount
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Final Monitoring Date: " & DirectCast(o, clsBGC_TK17).FinalMonitoringDate
                    ElseIf TypeOf o Is clsBGC_TK40 Then
                        iRow = iRow + 1
                        ' The account number record shows five fields, each on its own row in
                        ' column 4 under the bold title.
                        ws.Cells(iRow, 3).Value = "Account number record"
                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Credit Transfer Number: " & (DirectCast(o, clsBGC_TK40)).PayeeCreditTransferNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Clearing Number: " & (DirectCast(o, clsBGC_TK40)).PayeeClearingNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Account Number: " & (DirectCast(o, clsBGC_TK40)).PayeeAccountNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payment Identification: " & (DirectCast(o, clsBGC_TK40)).PaymentIdentification
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Code For Salary: " & (DirectCast(o, clsBGC_TK40)).CodeForSalary

                    ElseIf TypeOf o Is clsBGC_TK27 Then
                        iRow = iRow + 1
                        ' Address rows have no title, so they read as part of the record shown
                        ' just above them.
                        ws.Cells(iRow, 4).Value = "Payee's Address: " & (DirectCast(o, clsBGC_TK27)).PayeeAddress

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Post Code: " & (DirectCast(o, clsBGC_TK27)).PayeePostalCode
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Town: " & (DirectCast(o, clsBGC_TK27)).PayeeTown

                    ElseIf TypeOf o Is clsBGC_TKLB Then
                        ' Cancellation and date amendment record
                        iRow = iRow + 1
                        ' Shows nine fields under one title. The two dates below are the only
                        ' fields in this block that get special handling.
                        ws.Cells(iRow, 3).Value = "Cancellation and date amendment record"
                        ws.Cells(iRow, 3).Style.Font.Bold = True

                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Amendment Code: " & (DirectCast(o, clsBGC_TKLB)).AmendmentCode
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Sender's Customer Number: " & (DirectCast(o, clsBGC_TKLB)).SendersCustomerNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Sender's Bankgiro Number: " & (DirectCast(o, clsBGC_TKLB)).SendersBankgiroNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Payee's Bankgiro Number: " & (DirectCast(o, clsBGC_TKLB)).PayeeBankNumber
                        iRow = iRow + 1
                        ' Both dates use the fifty-year cut-off from the TK11 branch.
                        ' ToString("yyyy-MM-dd") gives the same text as the Format call used
                        ' there.
                        If DateDiff(DateInterval.Year, DirectCast(o, clsBGC_TKLB).SpecifiedDate, Now()) < 50 Then
                            ws.Cells(iRow, 4).Value = "Specified Date: " & (DirectCast(o, clsBGC_TKLB)).SpecifiedDate.ToString("yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 4).Value = "Specified Date: "
                        End If
                        iRow = iRow + 1
                        If DateDiff(DateInterval.Year, DirectCast(o, clsBGC_TKLB).NewDate, Now()) < 50 Then
                            ws.Cells(iRow, 4).Value = "New Date: " & (DirectCast(o, clsBGC_TKLB)).NewDate.ToString("yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 4).Value = "New Date: "
                        End If

                        iRow = iRow + 1
                        ' Amount, PlusGiro code and currency are concatenated as stored, with no
                        ' formatting.
                        ws.Cells(iRow, 4).Value = "Amount: " & (DirectCast(o, clsBGC_TKLB)).Amount
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Code For Plusgiro Number: " & (DirectCast(o, clsBGC_TKLB)).CodeForPlusGiroNumber
                        iRow = iRow + 1
                        ws.Cells(iRow, 4).Value = "Currency: " & (DirectCast(o, clsBGC_TKLB)).Currency

                    ElseIf TypeOf o Is clsBGC_TK29 Then
                        ' Sluta record
                        iRow = iRow + 1
                        ' End Record mirrors the Introduction band: a spacer row, a bold column-1
                        ' heading and gray fill across the same nine columns. It keeps the default
                        ' font size.
                        ws.Cells(iRow, 1).Value = "End Record"

                        ws.Cells(iRow, 1).Style.Font.Bold = True

                        For iCol = 1 To iMergeFromCol
                            ws.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1
                        ' The count and totals are printed as stored on the TK29 record. The
                        ' report does not recount or re-add the payment rows above.
                        ws.Cells(iRow, 2).Value = "Number of Payment Records: " & (DirectCast(o, clsBGC_TK29)).NumberOfPaymentRecords
                        iRow = iRow + 1
                        ws.Cells(iRow, 2).Value = "Total Amount: " & (DirectCast(o, clsBGC_TK29)).TotalAmount
                        iRow = iRow + 1
                        ws.Cells(iRow, 2).Value = "Negative Total Amount: " & (DirectCast(o, clsBGC_TK29)).NegativeTotalAmount
                        ' Leaves a trailing step after the totals, so any record that follows
                        ' starts below a gap.
                        iRow = iRow + 1
                    End If
                Next
                ' Save writes the workbook to strOutputfile. It is reached only if every record
                ' was written without an exception.
                w.Save()
            End Using
        Catch ex As Exception
            ' Any failure is logged as an error and swallowed, including a file that cannot be
            ' deleted because it is in use. Callers get no exception, so they cannot tell from the
            ' call whether the file was written.
            LogMessage(">>> ERROR in BGC_CreateReport_To_Domestic_Payments: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

End Module
