' Builds a one-sheet Excel workbook that shows, in input order, the parsed records of a Nordea
' debit advice for domestic payments, taken from the shared collection gNORDEA. The single method
' deletes any earlier output file, opens an EPPlus package on that path, then walks gNORDEA once,
' choosing a block layout from each record's runtime type and moving one shared row counter down
' as it writes labelled text cells. Deeper record kinds are indented into later columns, so the
' header title sits in column 1, payment details in column 3, and beneficiary and credit note
' lines in column 5. The workbook is saved only after the loop ends; any exception is logged
' instead, and nothing is saved. Option Strict Off is what lets the string "0" be passed where
' PadLeft expects a Char.
Option Strict Off
Option Explicit On

Imports System.Net.Mail
Imports System.Data.OleDb
Imports OfficeOpenXml

Imports System.IO
Imports System.Data.SqlClient

Partial Module modPaymentAnalyze_NORDEA


    ''' <summary>
    ''' gNORDEA must already be filled before this runs; elements of any type not tested below are
    ''' skipped, and they write nothing and use no rows.
    ''' </summary>
    Private Sub FROM_NORDEA_CreateReport_DA1_DP(ByVal strOutputfile As String)
        'this creates an report for the content

        Dim lngRow As Integer
        Dim lngCol As Integer
        Try

            ' The old file is removed so that the package starts empty; if the file were left in
            ' place, EPPlus would open that workbook, and adding a sheet with the same name would
            ' fail.
            If FileExists(strOutputfile) Then
                File.Delete(strOutputfile)
            End If

            ' Column 9 is where every grey title band ends; each band starts at the column of its
            ' own title, so deeper sections get shorter bands.
            lngCol = 9

            Using excelPackage As New ExcelPackage(New System.IO.FileInfo(strOutputfile))

                ' Add worksheets to the empty workbook
                Dim oWorksheet As ExcelWorksheet = excelPackage.Workbook.Worksheets.Add("FROM_NORDEA_REPORT_DA1_DP")

                ' Add Header names
                lngRow = 1
                oWorksheet.Cells(lngRow, 1).Value = "Payment Analyze - From NORDEA Debit Advice for Domestic Payments Report"
                oWorksheet.Cells(lngRow, 1).Style.Font.Size = 16
                oWorksheet.Cells(lngRow, 1).Style.Font.Bold = True

                ' Row 2 is left blank, because the first header block advances again before
                ' writing its title on row 3.
                lngRow = lngRow + 1
                For Each o In gNORDEA
                    ' Worked trace for a header first in the file: title on row 3, five detail
                    ' lines on rows 4 to 8, and then the final increment leaves lngRow at 9, still
                    ' unwritten.
                    If TypeOf o Is clsNORDEA_MH01 Then
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 1).Value = "Header"
                        oWorksheet.Cells(lngRow, 1).Style.Font.Size = 14
                        oWorksheet.Cells(lngRow, 1).Style.Font.Bold = True
                        For i As Integer = 1 To lngCol
                            oWorksheet.Cells(lngRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(lngRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next i

                        lngRow = lngRow + 1
                        ' PadLeft brings shorter values up to 10 characters with leading zeros, so
                        ' "12345" becomes "0000012345"; values of 10 or more characters are left
                        ' unchanged.
                        oWorksheet.Cells(lngRow, 2).Value = "Payment Sender's Corporate Id Number: " & CType(o, clsNORDEA_MH01).PaymentSendersCorporateIdNumber.PadLeft(10, "0")
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 2).Value = "Sender's Account Number: " & CType(o, clsNORDEA_MH01).SendersAccountNumber.PadLeft(10, "0")
                        lngRow = lngRow + 1
                        ' DateDiff by year compares only the calendar years, so a booking date 50
                        ' or more years back prints an empty value. For example, an unset Date in
                        ' year 1 shows as blank, while future dates give a negative difference and
                        ' are printed.
                        If DateDiff(DateInterval.Year, CType(o, clsNORDEA_MH01).BookingDate, Now()) < 50 Then
                            oWorksheet.Cells(lngRow, 2).Value = "Booking Date: " & Format$(CType(o, clsNORDEA_MH01).BookingDate, "yyyy-MM-dd")
                        Else
                            oWorksheet.Cells(lngRow, 2).Value = "Booking Date: "
                        End If
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 2).Value = "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH01).CurrencyOrderedAmount
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 2).Value = "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH01).CurrencyPocketSendersAccount

                        lngRow = lngRow + 1

                    ElseIf TypeOf o Is clsNORDEA_MH10 Then
                        ' Unlike the other blocks, this one writes on the current row without
                        ' advancing first, so its first line uses the row that the MH01 block's
                        ' trailing increment leaves free.
                        oWorksheet.Cells(lngRow, 2).Value = "Sender's Corporate Id Number: " & CType(o, clsNORDEA_MH10).SendersCorporateIdNumber

                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 2).Value = "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH10).CurrencyOrderedAmount

                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 2).Value = "Sender's Account Number (IBAN): " & CType(o, clsNORDEA_MH10).SendersAccountNumber
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 2).Value = "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH10).CurrencyPocketSendersAccount

                        lngRow = lngRow + 1
                        ' The same 50-year rule as for the MH01 header decides whether a booking
                        ' date is shown.
                        If DateDiff(DateInterval.Year, CType(o, clsNORDEA_MH10).BookingDate, Now()) < 50 Then
                            oWorksheet.Cells(lngRow, 2).Value = "Booking Date: " & Format$(CType(o, clsNORDEA_MH10).BookingDate, "yyyy-MM-dd")
                        Else
                            oWorksheet.Cells(lngRow, 2).Value = "Booking Date: "
                        End If

                    ElseIf TypeOf o Is clsNORDEA_DR00 Then
                        ' Each payment record opens with a title in column 2, shaded from column 2
                        ' to 9, and its details are indented to column 3.
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 2).Value = "Payment record"
                        oWorksheet.Cells(lngRow, 2).Style.Font.Bold = True
                        For i As Integer = 2 To lngCol
                            oWorksheet.Cells(lngRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(lngRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next i

                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 3).Value = "Clearing Number: " & CType(o, clsNORDEA_DR00).ClearingNumber
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 3).Value = "Beneficiary Account Number: " & CType(o, clsNORDEA_DR00).BeneficiaryAccountNumber
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 3).Value = "Debited Amount in the Account's/Pocket's Currency: " & CType(o, clsNORDEA_DR00).DebitedAmount
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 3).Value = "Bank's Internal Reference: " & CType(o, clsNORDEA_DR00).BankInternalReference

                        ' The three info lines have no label and each takes a row only when it is
                        ' non-empty, so a payment block uses from 5 to 8 rows.
                        If CType(o, clsNORDEA_DR00).Info1 <> "" Then
                            lngRow = lngRow + 1
                            oWorksheet.Cells(lngRow, 3).Value = CType(o, clsNORDEA_DR00).Info1
                        End If
                        If CType(o, clsNORDEA_DR00).Info2 <> "" Then
                            lngRow = lngRow + 1
                            oWorksheet.Cells(lngRow, 3).Value = CType(o, clsNORDEA_DR00).Info2
                        End If
                        If CType(o, clsNORDEA_DR00).Info3 <> "" Then
                            lngRow = lngRow + 1
                            oWorksheet.Cells(lngRow, 3).Value = CType(o, clsNORDEA_DR00).Info3
                        End If

                    ElseIf TypeOf o Is clsNORDEA_DR01 Then
                        lngRow = lngRow + 1
                        ' An exchange record nests one level under the payment: its title goes in
                        ' column 3, its band runs from 3 to 9, and its values are in column 4.
                        oWorksheet.Cells(lngRow, 3).Value = "Exchange record"
                        oWorksheet.Cells(lngRow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To lngCol
                            oWorksheet.Cells(lngRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(lngRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next i

                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 4).Value = "Ordered Amount: " & CType(o, clsNORDEA_DR01).OrderedAmount
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 4).Value = "Exchange Rate: " & CType(o, clsNORDEA_DR01).ExchangeRate
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 4).Value = "Currency for the Ordered Amount: " & CType(o, clsNORDEA_DR01).CurrencyOrderedAmount

                    ElseIf TypeOf o Is clsNORDEA_BA00 Then
                        ' This record has no title row of its own; its up to two lines are added
                        ' in column 4 under whatever block came before. If both values are empty,
                        ' it uses no rows.
                        If CType(o, clsNORDEA_BA00).SendersOwnNotes <> "" Then
                            lngRow = lngRow + 1
                            oWorksheet.Cells(lngRow, 4).Value = "Sender's Own Notes: " & CType(o, clsNORDEA_BA00).SendersOwnNotes
                        End If
                        If CType(o, clsNORDEA_BA00).OwnReference <> "" Then
                            lngRow = lngRow + 1
                            oWorksheet.Cells(lngRow, 4).Value = "Own Reference: " & CType(o, clsNORDEA_BA00).OwnReference
                        End If

                    ElseIf TypeOf o Is clsNORDEA_BE01 Then
                        ' The beneficiary title goes in column 4 with its band from 4 to 9, and
                        ' its four detail lines are indented to column 5.
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 4).Value = "Beneficiary"
                        oWorksheet.Cells(lngRow, 4).Style.Font.Bold = True
                        For i As Integer = 4 To lngCol
                            oWorksheet.Cells(lngRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(lngRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next i

                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Beneficiary's Account: " & CType(o, clsNORDEA_BE01).BeneficiaryAccount
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Beneficiary Name or Beneficiary Bank's Name: " & CType(o, clsNORDEA_BE01).BeneficiaryName
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Country Code: " & CType(o, clsNORDEA_BE01).CountryCode
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Payment Type: " & CType(o, clsNORDEA_BE01).PaymentTypePlainText

                    ElseIf TypeOf o Is clsNORDEA_CNDB Then
                        lngRow = lngRow + 1
                        ' Credit note details use the same indent as the beneficiary block: the
                        ' title in column 4, and the reference, amount and optional own reference
                        ' in column 5.
                        oWorksheet.Cells(lngRow, 4).Value = "Credit note details"
                        oWorksheet.Cells(lngRow, 4).Style.Font.Bold = True
                        For i As Integer = 4 To lngCol
                            oWorksheet.Cells(lngRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(lngRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next i

                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Reference: " & CType(o, clsNORDEA_CNDB).Reference
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Debit Invoice Amount: " & CType(o, clsNORDEA_CNDB).DebitInvoiceAmount
                        If CType(o, clsNORDEA_CNDB).OwnReference <> "" Then
                            lngRow = lngRow + 1
                            oWorksheet.Cells(lngRow, 5).Value = "Own Reference: " & CType(o, clsNORDEA_CNDB).OwnReference
                        End If

                    ElseIf TypeOf o Is clsNORDEA_CNKR Then
                        ' A credit-side note writes no title; its lines go straight into column 5
                        ' beneath the preceding block, and the own reference appears only when it
                        ' is non-empty.
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Reference: " & CType(o, clsNORDEA_CNKR).Reference
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 5).Value = "Credit Invoice Amount: " & CType(o, clsNORDEA_CNKR).CreditInvoiceAmount
                        If CType(o, clsNORDEA_CNKR).OwnReference <> "" Then
                            lngRow = lngRow + 1
                            oWorksheet.Cells(lngRow, 5).Value = "Own Reference: " & CType(o, clsNORDEA_CNKR).OwnReference
                        End If

                    ElseIf TypeOf o Is clsNORDEA_MT01 Then
                        ' The trailer title goes on the row after the previous block's last line.
                        lngRow = lngRow + 1
                        ' The trailer title goes back to column 2, the same level as a payment
                        ' record, with its band running to column 9.
                        oWorksheet.Cells(lngRow, 2).Value = "Trailer"
                        oWorksheet.Cells(lngRow, 2).Style.Font.Bold = True
                        For i As Integer = 2 To lngCol
                            oWorksheet.Cells(lngRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(lngRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next i

                        lngRow = lngRow + 1
                        ' The number of payments and the total amount are written as text exactly
                        ' as the trailer record holds them; nothing here counts or sums the
                        ' payment rows.
                        oWorksheet.Cells(lngRow, 3).Value = "Number of Payments: " & CType(o, clsNORDEA_MT01).NumberOfPayments
                        lngRow = lngRow + 1
                        oWorksheet.Cells(lngRow, 3).Value = "Total Amount: " & CType(o, clsNORDEA_MT01).TotalAmount

                        ' This final increment leaves one unwritten row after the trailer. A
                        ' following header advances once more, so a blank row separates successive
                        ' header blocks.
                        lngRow = lngRow + 1

                    End If
                Next

                ' Save is reached only when the whole loop finishes, so an exception part way
                ' through leaves no output file, since the old one was already deleted.
                excelPackage.Save()
            End Using

        Catch ex As Exception
            ' The error is logged with its message and not rethrown, so a caller gets no failure
            ' signal other than the log entry and the missing file.
            LogMessage(">>> ERROR in FROM_NORDEA_CreateReport_DA1_DP: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
