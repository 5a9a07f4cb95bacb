' Writes the BGC records held in gBGC to a new Excel workbook as a one-sheet report of a
' cancellations and date amendments file. The single method walks gBGC in order, tests each item's
' type, and writes one labelled line per field, moving down one row each time. R is the only
' position cursor, so rows follow the order of the records in gBGC. Opening and end records get
' headings in column 1, shaded across nine columns; detail records get bold headings in column 3
' and their fields in column 4. Any exception is logged rather than raised to the caller.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports OfficeOpenXml
Imports OfficeOpenXml.Style


Partial Module modPaymentAnalyze_BGC

#Region "BGC Report to Excel"

    ''' <summary>
    ''' Builds the report from the global gBGC collection, so that collection must be filled before
    ''' this is called; bIncludeRemittId adds one more line to each payment record.
    ''' </summary>
    Private Sub BGC_CreateReport_Cancellations(ByVal strOutputfile As String, ByVal strOption As String)
        'Description: Create a report of the BGC file
        'Parameters: 
        '   strOutputfile (in, string): The name of the output file
        '   strOption (in, string)    : Option 1 - Original file
        '                             : Option 2 - Changed severity on all errors and warnings (Not used now)

        Try
            ' Declared as Object so one loop variable can hold every record class; each branch
            ' casts it to the class it has just tested for.
            Dim aString As Object
            Dim iNoOfColumns As Integer

            Dim ws As OfficeOpenXml.ExcelWorksheet
            ' Current worksheet row; every block adds one to R before writing, so R always points
            ' at the last row written.
            Dim R As Integer

            ' Bygg tabellen:

            ' First, check if the file exists
            If FileExists(strOutputfile) Then
                ' Removed first so the package starts empty: opening an existing file would load
                ' its sheets, and adding a second sheet named BGC REPORT would then fail.
                File.Delete(strOutputfile)
            End If

            ' Width of the shaded band on the Introduction and End Record heading rows (columns 1
            ' to 9).
            iNoOfColumns = 9

            ' Using disposes the package even when an exception ends the report early; only the
            ' Save call below writes the file.
            Using wb As New ExcelPackage(New System.IO.FileInfo(strOutputfile))
                ws = wb.Workbook.Worksheets.Add("BGC REPORT")
                R = 1

                ws.Cells(R, 1).Value = "Payment Analyze - From BGC Cancellations and Date Amendments Report"
                ws.Cells(R, 1).Style.Font.Size = 16
                ws.Cells(R, 1).Style.Font.Bold = True
                ' After the title, R is 2. The first block adds one before writing, so row 2 stays
                ' blank and, for example, an Introduction heading lands on row 3 with its five
                ' fields on rows 4 to 8.
                R = R + 1

                ' Items of a type that no branch matches are skipped and use no rows.
                For Each aString In gBGC
                    If TypeOf aString Is clsBGCSP_TK11 Then
                        R = R + 1
                        ws.Cells(R, 1).Value = "Introduction"
                        ws.Cells(R, 1).Style.Font.Size = 14
                        ws.Cells(R, 1).Style.Font.Bold = True
                        For i = 1 To iNoOfColumns
                            ws.Cells(R, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(R, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        R = R + 1
                        ' Pads the number on the left with zeros to ten characters, so "12345"
                        ' becomes "0000012345"; longer values are left unchanged.
                        ws.Cells(R, 2).Value = "Senders Giro Number: " & CType(aString, clsBGCSP_TK11).SendersGiroNumber.PadLeft(10, "0"c)
                        R = R + 1
                        ' DateDiff counts year boundaries up to now. A date 50 or more years back,
                        ' such as a Date left at year 1, prints an empty label instead of a value.
                        ' Future dates give a negative difference and are printed.
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(aString, clsBGCSP_TK11).BankgiroCreationDate, Now) < 50 Then
                            ws.Cells(R, 2).Value = "Bankgiro Creation Date: " & Format(CType(aString, clsBGCSP_TK11).BankgiroCreationDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(R, 2).Value = "Bankgiro Creation Date: "
                        End If

                        R = R + 1
                        ws.Cells(R, 2).Value = "Product: " & CType(aString, clsBGCSP_TK11).Product
                        R = R + 1
                        ws.Cells(R, 2).Value = "Report Code: " & CType(aString, clsBGCSP_TK11).ReportCode
                        R = R + 1
                        ws.Cells(R, 2).Value = "Currency Code: " & CType(aString, clsBGCSP_TK11).CurrencyCode

                    ElseIf TypeOf aString Is clsBGC_TKLB Then

                        R = R + 1
                        ' The heading in column 3 with fields in column 4 indents each detail
                        ' record under the section headings in column 1.
                        ws.Cells(R, 3).Value = "Cancellation and date amendment record"
                        ws.Cells(R, 3).Style.Font.Bold = True

                        R = R + 1
                        ws.Cells(R, 4).Value = "Amendment Code: " & CType(aString, clsBGC_TKLB).AmendmentCode
                        R = R + 1
                        ws.Cells(R, 4).Value = "Sender's Customer Number: " & CType(aString, clsBGC_TKLB).SendersCustomerNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Sender's Bankgiro Number: " & CType(aString, clsBGC_TKLB).SendersBankgiroNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Payee's Bankgiro Number: " & CType(aString, clsBGC_TKLB).PayeeBankNumber

                        R = R + 1
                        ' Both dates on this record use the same 50-year test as the creation
                        ' date, so an unset date shows only its label.
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(aString, clsBGC_TKLB).SpecifiedDate, Now) < 50 Then
                            ws.Cells(R, 4).Value = "Specified Date: " & CType(aString, clsBGC_TKLB).SpecifiedDate.ToString("yyyy-MM-dd")
                        Else
                            ws.Cells(R, 4).Value = "Specified Date: "
                        End If
                        R = R + 1
                        If DateDiff(Microsoft.VisualBasic.DateInterval.Year, CType(aString, clsBGC_TKLB).NewDate, Now) < 50 Then
                            ws.Cells(R, 4).Value = "New Date: " & CType(aString, clsBGC_TKLB).NewDate.ToString("yyyy-MM-dd")
                        Else
                            ws.Cells(R, 4).Value = "New Date: "
                        End If

                        R = R + 1
                        ws.Cells(R, 4).Value = "Amount: " & CType(aString, clsBGC_TKLB).Amount
                        R = R + 1
                        ws.Cells(R, 4).Value = "Code For Plusgiro Number: " & CType(aString, clsBGC_TKLB).CodeForPlusGiroNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Currency: " & CType(aString, clsBGC_TKLB).Currency

                    ElseIf TypeOf aString Is clsBGC_TK49 Then
                        R = R + 1
                        ' The alphabetic and numeric codes are joined with no separator inside the
                        ' brackets, for example "Error: text (AB12)".
                        ws.Cells(R, 4).Value = "Error: " & CType(aString, clsBGC_TK49).ErrorDescription & " (" & CType(aString, clsBGC_TK49).AlphabeticalErrorCode & CType(aString, clsBGC_TK49).NumericErrorCode & ")"
                        ' The comment line is written only when the comment is not empty, so an
                        ' error record uses one or two rows.
                        If CType(aString, clsBGC_TK49).Comment <> "" Then
                            R = R + 1
                            ws.Cells(R, 4).Value = "Error Comment: " & CType(aString, clsBGC_TK49).Comment
                        End If
                    ElseIf TypeOf aString Is clsBGC_TK14_FROM Then
                        R = R + 1
                        ws.Cells(R, 3).Value = "Payment record"
                        ws.Cells(R, 3).Style.Font.Bold = True
                        R = R + 1
                        ws.Cells(R, 4).Value = "Payee's Bankgiro Number: " & CType(aString, clsBGC_TK14_FROM).PayeeCreditTransferNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "OCR/Invoice Number: " & CType(aString, clsBGC_TK14_FROM).InvoiceNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Amount: " & CType(aString, clsBGC_TK14_FROM).Amount
                        R = R + 1
                        ws.Cells(R, 4).Value = "Payment Type Code: " & CType(aString, clsBGC_TK14_FROM).PaymentTypeCode
                        R = R + 1
                        ws.Cells(R, 4).Value = "Referenced Bankgiro Number: " & CType(aString, clsBGC_TK14_FROM).ReferencedBankgiroNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Information To Sender: " & CType(aString, clsBGC_TK14_FROM).InformationToSender
                        If bIncludeRemittId Then
                            ' Substring(2, 8) needs at least ten characters. It takes the third to
                            ' tenth characters, so "XX12345678" gives "12345678". Shorter text
                            ' adds no Remitt Id row.
                            If CType(aString, clsBGC_TK14_FROM).InformationToSender.Length >= 10 Then
                                R = R + 1
                                ws.Cells(R, 4).Value = "Remitt Id: " & CType(aString, clsBGC_TK14_FROM).InformationToSender.Substring(2, 8)
                            End If
                        End If
                    ElseIf TypeOf aString Is clsBGC_TK15_FROM Then
                        R = R + 1
                        ws.Cells(R, 3).Value = "Deduction record"
                        ws.Cells(R, 3).Style.Font.Bold = True
                        R = R + 1
                        ws.Cells(R, 4).Value = "OCR/Invoice Number: " & CType(aString, clsBGC_TK15_FROM).InvoiceNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Deduction Amount: " & CType(aString, clsBGC_TK15_FROM).DeductionAmount
                        R = R + 1
                        ws.Cells(R, 4).Value = "Payment Type Code: " & CType(aString, clsBGC_TK15_FROM).PaymentTypeCode
                        R = R + 1
                        ws.Cells(R, 4).Value = "Referenced Bankgiro Number: " & CType(aString, clsBGC_TK15_FROM).ReferencedBankgiroNumber
                        ' As with the error comment, the Information row appears only when there
                        ' is text, so this record takes four or five rows.
                        If CType(aString, clsBGC_TK15_FROM).Information <> "" Then
                            R = R + 1
                            ws.Cells(R, 4).Value = "Information: " & CType(aString, clsBGC_TK15_FROM).Information
                        End If

                    ElseIf TypeOf aString Is clsBGC_TK16 Then
                        R = R + 1
                        ws.Cells(R, 3).Value = "Credit invoice record with monitoring"
                        ws.Cells(R, 3).Style.Font.Bold = True
                        R = R + 1
                        ws.Cells(R, 4).Value = "OCR/Invoice Number: " & CType(aString, clsBGC_TK16).InvoiceNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Amount: " & CType(aString, clsBGC_TK16).Amount
                        R = R + 1
                        ' This date is appended as it stands, without the 50-year test or a fixed
                        ' format, so its text depends on the property's type and the current
                        ' culture.
                        ws.Cells(R, 4).Value = "Final Monitoring Date: " & CType(aString, clsBGC_TK16).FinalMonitoringDate

                    ElseIf TypeOf aString Is clsBGC_TK20 Then
                        R = R + 1
                        ws.Cells(R, 3).Value = "Record for credit invoice remainder"
                        ws.Cells(R, 3).Style.Font.Bold = True
                        R = R + 1
                        ws.Cells(R, 4).Value = "Payee's bankgiro or credit transfer number: " & CType(aString, clsBGC_TK20).PayeeCreditTransferNumber
                        R = R + 1
                        ' Like the credit invoice dates above, this date is written without a
                        ' format or range check.
                        ws.Cells(R, 4).Value = "Credit invoice processing date: " & CType(aString, clsBGC_TK20).CreditInvoiceProcessingDate
                        R = R + 1
                        ws.Cells(R, 4).Value = "Original amount: " & CType(aString, clsBGC_TK20).OriginalAmount
                        R = R + 1
                        ws.Cells(R, 4).Value = "Remainder, still monitored: " & CType(aString, clsBGC_TK20).Remainder

                    ElseIf TypeOf aString Is clsBGC_TK17 Then
                        R = R + 1
                        ws.Cells(R, 3).Value = "Credit invoice record with monitoring of entire amount"
                        ws.Cells(R, 3).Style.Font.Bold = True
                        R = R + 1
                        ws.Cells(R, 4).Value = "OCR/Invoice Number: " & CType(aString, clsBGC_TK17).InvoiceNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Amount: " & CType(aString, clsBGC_TK17).Amount
                        R = R + 1
                        ws.Cells(R, 4).Value = "Final Monitoring Date: " & CType(aString, clsBGC_TK17).FinalMonitoringDate

                    ElseIf TypeOf aString Is clsBGC_TK54 Then
                        R = R + 1
                        ws.Cells(R, 3).Value = "Payment record for plusgiro number"
                        ws.Cells(R, 3).Style.Font.Bold = True
                        R = R + 1
                        ws.Cells(R, 4).Value = "Payee's PlusGiro Number: " & CType(aString, clsBGC_TK54).PayeePlusGiroNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "OCR/Invoice Number: " & CType(aString, clsBGC_TK54).InvoiceNumber
                        R = R + 1
                        ws.Cells(R, 4).Value = "Amount: " & CType(aString, clsBGC_TK54).Amount
                        R = R + 1
                        ' The payment date is also appended unformatted and unchecked, unlike the
                        ' dates on the cancellation record.
                        ws.Cells(R, 4).Value = "Payment Date: " & CType(aString, clsBGC_TK54).PaymentDate
                        R = R + 1
                        ws.Cells(R, 4).Value = "Information to Sender: " & CType(aString, clsBGC_TK54).Information

                    ElseIf TypeOf aString Is clsBGC_TK29 Then
                        R = R + 1
                        ' Styled like the Introduction heading, but in a smaller font, so the
                        ' opening and closing records frame the detail records between them.
                        ws.Cells(R, 1).Value = "End Record"
                        ws.Cells(R, 1).Style.Font.Bold = True
                        For i = 1 To iNoOfColumns
                            ws.Cells(R, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(R, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        R = R + 1
                        ' These totals are copied from the end record as they are; nothing here
                        ' recounts or sums the rows written above.
                        ws.Cells(R, 2).Value = "Number of Payment Records: " & CType(aString, clsBGC_TK29).NumberOfPaymentRecords
                        R = R + 1
                        ws.Cells(R, 2).Value = "Total Amount: " & CType(aString, clsBGC_TK29).TotalAmount
                        R = R + 1
                        ws.Cells(R, 2).Value = "Negative Total Amount: " & CType(aString, clsBGC_TK29).NegativeTotalAmount
                        ' This extra step leaves one blank row after the end record. A following
                        ' record also adds one before it writes, so if the end record's last field
                        ' is on row n, the next heading lands on row n + 2.
                        R = R + 1
                    End If
                Next aString

                ' Writes the workbook to strOutputfile. If an exception happens after the old file
                ' was deleted and before this call, no output file is left.
                wb.Save()
            End Using

        Catch ex As Exception
            ' Only the exception message is logged; the partly built workbook is dropped when the
            ' Using block disposes it.
            LogMessage(">>> ERROR in BGC_CreateReport_Cancellations: " & ex.Message, LogMessageEnum.eError, True)

        End Try

    End Sub

#End Region
End Module
