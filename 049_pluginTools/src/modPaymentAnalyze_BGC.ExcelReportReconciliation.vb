' Builds an Excel reconciliation report from the parsed BGC segments held in gBGC, using EPPlus
' (OfficeOpenXml) to write one worksheet. A single sub walks gBGC in collection order and writes a
' labelled block of rows for each recognised segment type. The shared row cursor iRow is advanced
' before every write, so each block starts directly below the previous one. Sections therefore
' appear in whatever order the segments sit in gBGC. Any exception is logged instead of being
' raised to the caller.
Imports OfficeOpenXml

Partial Module modPaymentAnalyze_BGC

    ' Collection with payment lines from all payment files

#Region "BGC reports"

    ''' <summary>
    ''' Writes the title, then one block per TK11, TK40_RR, TK41_RR, TK42_RR, TK43_RR or TK29
    ''' segment, and saves the file. Segments of any other type produce no rows.
    ''' </summary>
    Private Sub BGC_CreateReport_Reconciliation_Report(ByVal strOutputfile As String, ByVal strOption As String)
        Dim xlWorkSheet As ExcelWorksheet = Nothing
        Dim iMaxColumns As Integer
        Dim iRow As Integer
        Dim xTK11 As clsBGC_TK11

        Try
            ' Removing the old file makes the ExcelPackage below start from an empty workbook.
            ' Otherwise EPPlus would open the existing file, and adding a second "BGC REPORT"
            ' sheet to it would fail.
            If FileExists(strOutputfile) Then
                System.IO.File.Delete(strOutputfile)
            End If
            ' Section header rows (Introduction, End Record) get a gray fill across columns 1
            ' through 9, which is columns A to I.
            iMaxColumns = 9

            ' Save must be called inside this Using block, because the package is disposed when
            ' the block ends.
            Using xlWorkBook As ExcelPackage = New ExcelPackage(New IO.FileInfo(strOutputfile))
                xlWorkSheet = xlWorkBook.Workbook.Worksheets.Add("BGC REPORT")

                iRow = 1
                xlWorkSheet.Cells(iRow, 1).Value = "Payment Analyze - From BGC Reconciliation Report"
                xlWorkSheet.Cells(iRow, 1).Style.Font.Size = 16
                xlWorkSheet.Cells(iRow, 1).Style.Font.Bold = True

                ' Moves the cursor to row 2. Each block increments again before writing, so row 2
                ' stays empty as a gap under the title.
                iRow = iRow + 1

                ' The segment's runtime type picks the branch. Because the checks form a single
                ' If/ElseIf chain, each segment is written by at most one branch.
                For Each xSegment In gBGC
                    If TypeOf xSegment Is clsBGC_TK11 Then
                        xTK11 = CType(xSegment, clsBGC_TK11)

                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 1).Value = "Introduction"
                        xlWorkSheet.Cells(iRow, 1).Style.Font.Size = 14
                        xlWorkSheet.Cells(iRow, 1).Style.Font.Bold = True
                        For iCol = 1 To iMaxColumns
                            xlWorkSheet.Cells(iRow, iCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            xlWorkSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iRow = iRow + 1
                        ' PadLeft fills to 10 characters with leading zeros, so "12345" becomes
                        ' "0000012345". Longer values are left unchanged. If the value is Nothing,
                        ' the call throws, and the Catch below logs it before anything is saved.
                        xlWorkSheet.Cells(iRow, 2).Value = "Senders Giro Number: " & xTK11.SendersGiroNumber.PadLeft(10, "0"c)
                        iRow = iRow + 1
                        ' DateDiff with Year counts calendar-year boundaries crossed. A default
                        ' Date of 0001-01-01 gives a difference in the thousands, so only the
                        ' label is written. Future dates give a negative difference and are
                        ' printed.
                        If DateDiff(DateInterval.Year, xTK11.SendersCreationDate, Now) < 50 Then
                            xlWorkSheet.Cells(iRow, 2).Value = "Creation Date: " & Format(xTK11.SendersCreationDate, "yyyy-MM-dd")
                        Else
                            xlWorkSheet.Cells(iRow, 2).Value = "Creation Date: "
                        End If
                        iRow = iRow + 1
                        If DateDiff(DateInterval.Year, xTK11.PaymentDate, Now) < 50 Then
                            xlWorkSheet.Cells(iRow, 2).Value = "Payment Date: " & Format(xTK11.PaymentDate, "yyyy-MM-dd")
                        Else
                            xlWorkSheet.Cells(iRow, 2).Value = "Payment Date: "
                        End If
                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 2).Value = "Product: " & xTK11.Product
                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 2).Value = "Currency Code: " & xTK11.CurrencyCode
                        ' This trailing increment leaves an empty row after the Introduction
                        ' block.
                        iRow = iRow + 1
                    ElseIf TypeOf xSegment Is clsBGC_TK40_RR Then
                        Dim xTK40_RR As clsBGC_TK40_RR
                        xTK40_RR = CType(xSegment, clsBGC_TK40_RR)

                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 3).Value = "- Opening Balance -"
                        xlWorkSheet.Cells(iRow, 3).Style.Font.Bold = True
                        ' In Visual Basic, a Nothing string compares equal to "", so both empty
                        ' and Nothing fields are skipped and get no row. Only the section heading
                        ' row is written.
                        If xTK40_RR.OpeningBalance <> "" Then
                            iRow = iRow + 1
                            ' The sign field is concatenated directly in front of the amount, for
                            ' example "-" & "1500" gives "-1500". The cell receives a String, so
                            ' Excel stores it as text, not as a number.
                            xlWorkSheet.Cells(iRow, 4).Value = "Opening Balance: " & xTK40_RR.NegativeOpeningBalance & xTK40_RR.OpeningBalance
                        End If
                        If xTK40_RR.OpeningBalanceDeductions <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Opening Balance Deductions: " & xTK40_RR.OpeningBalanceDeductions
                        End If
                        If xTK40_RR.TotalAmountProcessedInvoices <> "" Then
                            iRow = iRow + 1
                            ' The sign comes from NegativeTotalAmount, but whether the row is
                            ' written depends only on TotalAmountProcessedInvoices being
                            ' non-empty.
                            xlWorkSheet.Cells(iRow, 4).Value = "Total Amount Processed Invoices: " & xTK40_RR.NegativeTotalAmount & xTK40_RR.TotalAmountProcessedInvoices
                        End If
                        If xTK40_RR.TotalAmountProcessedDeductions <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Total Amount Processed Deductions: " & xTK40_RR.TotalAmountProcessedDeductions
                        End If
                    ElseIf TypeOf xSegment Is clsBGC_TK41_RR Then
                        Dim xTK41_RR As clsBGC_TK41_RR
                        xTK41_RR = CType(xSegment, clsBGC_TK41_RR)

                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 3).Value = "- Paid Out And Cancellations -"
                        xlWorkSheet.Cells(iRow, 3).Style.Font.Bold = True
                        If xTK41_RR.TotalAmountPaidInvoices <> "" Then
                            iRow = iRow + 1
                            ' The TK41 amounts have no sign field and are written exactly as held
                            ' in the segment.
                            xlWorkSheet.Cells(iRow, 4).Value = "Total Amount Paid Invoices: " & xTK41_RR.TotalAmountPaidInvoices
                        End If
                        If xTK41_RR.CreditInvoices <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Credit Invoices: " & xTK41_RR.CreditInvoices
                        End If
                        If xTK41_RR.TotalAmountCancelledInvoices <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Total Amount Cancelled Invoices: " & xTK41_RR.TotalAmountCancelledInvoices
                        End If
                    ElseIf TypeOf xSegment Is clsBGC_TK42_RR Then
                        Dim xTK42_RR As clsBGC_TK42_RR
                        xTK42_RR = CType(xSegment, clsBGC_TK42_RR)

                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 3).Value = "- Closing Balance And Reported Invoices -"
                        xlWorkSheet.Cells(iRow, 3).Style.Font.Bold = True
                        If xTK42_RR.TotalAmountReportedInvoices <> "" Then
                            iRow = iRow + 1
                            ' The same sign-plus-amount concatenation as in the opening balance
                            ' block, with NegativeTotalAmountReportedInvoices as the prefix.
                            xlWorkSheet.Cells(iRow, 4).Value = "Total Amount Reported Invoices: " & xTK42_RR.NegativeTotalAmountReportedInvoices & xTK42_RR.TotalAmountReportedInvoices
                        End If
                        If xTK42_RR.ReportedDeductions <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Reported Deductions: " & xTK42_RR.ReportedDeductions
                        End If
                        If xTK42_RR.ClosingBalance <> "" Then
                            iRow = iRow + 1
                            ' Closing balance text is NegativeClosingBalance followed by
                            ' ClosingBalance. It is written only when ClosingBalance is non-empty.
                            xlWorkSheet.Cells(iRow, 4).Value = "Closing Balance: " & xTK42_RR.NegativeClosingBalance & xTK42_RR.ClosingBalance
                        End If
                        If xTK42_RR.ClosingBalanceDeductions <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Closing Balance Deductions: " & xTK42_RR.ClosingBalanceDeductions
                        End If
                    ElseIf TypeOf xSegment Is clsBGC_TK43_RR Then
                        Dim xTK43_RR As clsBGC_TK43_RR
                        xTK43_RR = CType(xSegment, clsBGC_TK43_RR)

                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 3).Value = "- Monitored Instructions -"
                        xlWorkSheet.Cells(iRow, 3).Style.Font.Bold = True
                        ' Unlike the other balance fields, the date row is always written, with
                        ' only the label when the date falls outside the 50-year window.
                        iRow = iRow + 1

                        ' The same 50-year DateDiff check as the TK11 dates. It keeps default or
                        ' very old dates from being printed.
                        If DateDiff(DateInterval.Year, xTK43_RR.DateOfPaymentDeduction, Now) < 50 Then
                            xlWorkSheet.Cells(iRow, 4).Value = "Date Of Payment Deduction: " & Format(xTK43_RR.DateOfPaymentDeduction, "yyyy-MM-dd")
                        Else
                            xlWorkSheet.Cells(iRow, 4).Value = "Date Of Payment Deduction: "
                        End If
                        If xTK43_RR.AmountOfInvoicesAndDeductions <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Amount Of Invoices And Deductions: " & xTK43_RR.AmountOfInvoicesAndDeductions
                        End If
                        If xTK43_RR.AmountOfCreditInvoices <> "" Then
                            iRow = iRow + 1
                            xlWorkSheet.Cells(iRow, 4).Value = "Amount Of Credit Invoices: " & xTK43_RR.AmountOfCreditInvoices
                        End If
                        If xTK43_RR.CommentCode <> "" Then
                            iRow = iRow + 1
                            ' CommentCode is written as it stands, with no translation into text.
                            xlWorkSheet.Cells(iRow, 4).Value = "Comment: " & xTK43_RR.CommentCode
                        End If
                    ElseIf TypeOf xSegment Is clsBGC_TK29 Then
                        Dim xTK29 As clsBGC_TK29
                        xTK29 = CType(xSegment, clsBGC_TK29)
                        ' The End Record header uses the same 1 to 9 gray band as Introduction,
                        ' but it is bold only and keeps the default font size.
                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 1).Value = "End Record"
                        xlWorkSheet.Cells(iRow, 1).Style.Font.Bold = True
                        For iCol = 1 To iMaxColumns
                            xlWorkSheet.Cells(iRow, iCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            xlWorkSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iRow = iRow + 1
                        ' The three end-record values are written with no empty check. An empty
                        ' field still gets its own row, showing just the label.
                        xlWorkSheet.Cells(iRow, 2).Value = "Number of Payment Records: " & xTK29.NumberOfPaymentRecords
                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 2).Value = "Total Amount: " & xTK29.TotalAmount
                        iRow = iRow + 1
                        xlWorkSheet.Cells(iRow, 2).Value = "Negative Total Amount: " & xTK29.NegativeTotalAmount
                        ' Leaves an empty row after the end block, so a following Introduction
                        ' block in gBGC starts after a gap.
                        iRow = iRow + 1
                    End If
                Next

                ' Save is reached only if every segment was written without an exception. On any
                ' failure, no workbook is saved, and the old file has already been deleted.
                xlWorkBook.Save()
            End Using
        Catch ex As Exception
            ' The error is logged at error level with the exception message. The caller receives
            ' no exception and no indication that the report was not written.
            LogMessage(">>> ERROR in BGC_CreateReport_Reconciliation_Report: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
#End Region

End Module
