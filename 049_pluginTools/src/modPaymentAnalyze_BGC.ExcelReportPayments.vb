' Writes a single-sheet Excel workbook, using the EPPlus ExcelPackage API, that lists every record
' object held in gBGC as labelled text rows, in collection order. The loop tests each object's
' type and writes a block of rows for each type it recognises. Objects of any other type are
' skipped without output. One row counter is advanced before every write, so blocks stack
' downwards and the only gaps are deliberate blank separator rows. The payment date from the most
' recent clsBGC_TK11 block is kept in a string and reused by later clsBGC_TK14_FROM and
' clsBGC_TK15_FROM blocks, so the collection must present that header before the records that
' depend on it.
Option Strict Off
Option Explicit On

Imports System.IO
Imports OfficeOpenXml
Imports System.Drawing

Partial Module modPaymentAnalyze_BGC

    'Aug 2023

    Private Sub BGC_CreateReport_Payments(ByVal strOutputfile As String, ByVal strOption As String)

        Dim oWorksheet As ExcelWorksheet
        Dim iRowNumber As Integer
        ' Holds the latest introduction block's payment date, already formatted as yyyy-MM-dd. It
        ' is empty when no introduction block has been seen yet, or when that block's date failed
        ' the 50-year check.
        Dim strPaymentDateHeader As String
        Dim oObject As Object
        Dim iMaxColumnNumber As Integer

        Try
            'Delete outputfile
            If FileExists(strOutputfile) Then
                ' Deleting any existing file first means the package below starts from an empty
                ' workbook. EPPlus opens an existing file named by the FileInfo, and adding a
                ' second worksheet called BGC REPORT to it would fail.
                File.Delete(strOutputfile)
            End If


            ' Sets the width of the grey band drawn on the introduction and end-record heading
            ' rows. Content only uses columns 1 to 4, so changing this value only changes the
            ' shading.
            iMaxColumnNumber = 9

            ' The package is bound to the output path, and nothing reaches disk until Save. Using
            ' disposes the package even when an exception escapes from inside the block.
            Using oXLPackage As New ExcelPackage(New FileInfo(strOutputfile))
                oWorksheet = oXLPackage.Workbook.Worksheets.Add("BGC REPORT")
                iRowNumber = 1
                ' Column layout: column 1 holds the title and section headings, column 2 the
                ' introduction and end-record details, column 3 each record's heading, and column
                ' 4 its fields.
                oWorksheet.Cells(iRowNumber, 1).Value = "Payment Analyze - From BGC Payments Report"
                oWorksheet.Cells(iRowNumber, 1).Style.Font.Size = 16
                oWorksheet.Cells(iRowNumber, 1).Style.Font.Bold = True


                ' Leaves row 2 empty. Every block increments the counter before writing, so the
                ' first introduction heading lands on row 3.
                iRowNumber = iRowNumber + 1
                strPaymentDateHeader = ""
                ' The collection's order is the report's order. A payment record that appears
                ' before any introduction block prints an empty payment date.
                For Each oObject In gBGC
                    If TypeOf oObject Is clsBGC_TK11 Then
                        ' Example trace: the heading goes to row 3, giro number to row 4, creation
                        ' date 5, payment date 6, product 7 and currency code 8.
                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 1).Value = "Introduction"
                        oWorksheet.Cells(iRowNumber, 1).Style.Font.Size = 14
                        oWorksheet.Cells(iRowNumber, 1).Style.Font.Bold = True


                        'Colour the whole row
                        For iColumn As Integer = 1 To iMaxColumnNumber
                            ' Each cell is filled one at a time across columns 1 to
                            ' iMaxColumnNumber, so the whole heading row shows as a grey band, not
                            ' just the cell holding the text.
                            oWorksheet.Cells(iRowNumber, iColumn).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(iRowNumber, iColumn).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        iRowNumber = iRowNumber + 1
                        ' Left-pads with zeros to ten characters, so 12345 becomes 0000012345. A
                        ' value already ten or more characters long is left unchanged.
                        oWorksheet.Cells(iRowNumber, 2).Value = "Senders Giro Number: " & DirectCast(oObject, clsBGC_TK11).SendersGiroNumber.PadLeft(10, "0"c)

                        iRowNumber = iRowNumber + 1
                        ' DateDiff counts year boundaries crossed, so an unset date such as
                        ' 0001-01-01 gives a difference far above 50 and prints an empty value
                        ' instead of that year. A future date gives a negative difference and is
                        ' printed.
                        If DateDiff(DateInterval.Year, DirectCast(oObject, clsBGC_TK11).SendersCreationDate, Now()) < 50 Then
                            oWorksheet.Cells(iRowNumber, 2).Value = "Creation Date: " & Format(DirectCast(oObject, clsBGC_TK11).SendersCreationDate, "yyyy-MM-dd")
                        Else
                            oWorksheet.Cells(iRowNumber, 2).Value = "Creation Date: "

                        End If

                        iRowNumber = iRowNumber + 1
                        If DateDiff(DateInterval.Year, DirectCast(oObject, clsBGC_TK11).PaymentDate, Now()) < 50 Then
                            oWorksheet.Cells(iRowNumber, 2).Value = "Payment Date: " & Format(DirectCast(oObject, clsBGC_TK11).PaymentDate, "yyyy-MM-dd")
                            ' Kept for the payment and deduction blocks that follow. Each new
                            ' introduction block overwrites it, so every record is dated by the
                            ' nearest preceding header.
                            strPaymentDateHeader = Format(DirectCast(oObject, clsBGC_TK11).PaymentDate, "yyyy-MM-dd")
                        Else
                            oWorksheet.Cells(iRowNumber, 2).Value = "Payment Date: "
                            ' Cleared so that records under this header do not inherit a date left
                            ' over from an earlier introduction block.
                            strPaymentDateHeader = ""

                        End If

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 2).Value = "Product: " & DirectCast(oObject, clsBGC_TK11).Product

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 2).Value = "Currency Code: " & DirectCast(oObject, clsBGC_TK11).CurrencyCode

                        ' Leaves a blank separator row. In the trace above this moves the counter
                        ' to row 9, so the next record heading lands on row 10.
                        iRowNumber = iRowNumber + 1

                    ElseIf TypeOf oObject Is clsBGC_TK26 Then
                        ' Each record block starts with a bold heading in column 3, then writes
                        ' one row per field in column 4.
                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 3).Value = "Name record"
                        oWorksheet.Cells(iRowNumber, 3).Style.Font.Bold = True

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Name: " & DirectCast(oObject, clsBGC_TK26).PayeeName

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Bankgiro Number: " & DirectCast(oObject, clsBGC_TK26).PayeeCreditTransferNumber

                        ' Appends to the bankgiro row just written instead of adding a new row.
                        ' Trim means extra information made only of blanks adds nothing.
                        If DirectCast(oObject, clsBGC_TK26).ExtraInformation.Trim <> "" Then
                            oWorksheet.Cells(iRowNumber, 4).Value = oWorksheet.Cells(iRowNumber, 4).Value.ToString & " (" & DirectCast(oObject, clsBGC_TK26).ExtraInformation.Trim & ")"
                        End If

                    ElseIf TypeOf oObject Is clsBGC_TK14_FROM Then
                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 3).Value = "Payment record"
                        oWorksheet.Cells(iRowNumber, 3).Style.Font.Bold = True

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Bankgiro Number: " & DirectCast(oObject, clsBGC_TK14_FROM).PayeeCreditTransferNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "OCR/Invoice Number: " & DirectCast(oObject, clsBGC_TK14_FROM).InvoiceNumber

                        iRowNumber = iRowNumber + 1
                        ' Values are joined into strings, so amounts are stored as text cells, not
                        ' as numbers that Excel can sum.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Amount: " & DirectCast(oObject, clsBGC_TK14_FROM).Amount

                        iRowNumber = iRowNumber + 1
                        ' Takes the date from the preceding introduction block, not from this
                        ' record. By contrast, the plusgiro payment block prints its own
                        ' PaymentDate.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payment Date: " & strPaymentDateHeader

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payment Type Code: " & DirectCast(oObject, clsBGC_TK14_FROM).PaymentTypeCode

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Referenced Bankgiro Number: " & DirectCast(oObject, clsBGC_TK14_FROM).ReferencedBankgiroNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Information To Sender: " & DirectCast(oObject, clsBGC_TK14_FROM).InformationToSender

                        ' bIncludeRemittId is not set in this procedure. When it is True, a Remitt
                        ' Id row is added below the Information To Sender row.
                        If bIncludeRemittId Then
                            'Remitt id or infotosender
                            If DirectCast(oObject, clsBGC_TK14_FROM).InformationToSender.Length >= 10 Then
                                iRowNumber = iRowNumber + 1
                                ' The check that the length is at least 10 keeps Substring(2, 8)
                                ' in range. It takes the eight characters at indexes 2 through 9,
                                ' so AB12345678XY yields 12345678. Shorter values add no row.
                                oWorksheet.Cells(iRowNumber, 4).Value = "Remitt Id: " & DirectCast(oObject, clsBGC_TK14_FROM).InformationToSender.Substring(2, 8)
                            End If
                        End If

                    ElseIf TypeOf oObject Is clsBGC_TK25 Then
                        iRowNumber = iRowNumber + 1
                        ' There is no heading row here. The information line continues the block
                        ' of whichever record came before it.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Information: " & DirectCast(oObject, clsBGC_TK25).Information

                    ElseIf TypeOf oObject Is clsBGC_TK54 Then
                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 3).Value = "Payment record for plusgiro number"
                        oWorksheet.Cells(iRowNumber, 3).Style.Font.Bold = True

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's PlusGiro Number: " & DirectCast(oObject, clsBGC_TK54).PayeePlusGiroNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "OCR/Invoice Number: " & DirectCast(oObject, clsBGC_TK54).InvoiceNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Amount: " & DirectCast(oObject, clsBGC_TK54).Amount

                        iRowNumber = iRowNumber + 1
                        ' Unlike the bankgiro payment block, this uses the record's own
                        ' PaymentDate, concatenated without the yyyy-MM-dd formatting applied to
                        ' header dates.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payment Date: " & DirectCast(oObject, clsBGC_TK54).PaymentDate

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Information to Sender: " & DirectCast(oObject, clsBGC_TK54).Information

                    ElseIf TypeOf oObject Is clsBGC_TK65 Then
                        iRowNumber = iRowNumber + 1
                        ' Like the other information-only record, this writes one row under the
                        ' preceding block with no heading of its own.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Information: " & DirectCast(oObject, clsBGC_TK65).Information

                        '18.05.2017
                    ElseIf TypeOf oObject Is clsBGC_TK15_FROM Then
                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 3).Value = "Deduction record"
                        oWorksheet.Cells(iRowNumber, 3).Style.Font.Bold = True

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "OCR/Invoice Number: " & DirectCast(oObject, clsBGC_TK15_FROM).InvoiceNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Deduction Amount: " & DirectCast(oObject, clsBGC_TK15_FROM).DeductionAmount

                        iRowNumber = iRowNumber + 1
                        ' The deduction date also comes from strPaymentDateHeader, so it is empty
                        ' when no valid introduction date came before this record.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Deduction Date: " & strPaymentDateHeader

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payment Type Code: " & DirectCast(oObject, clsBGC_TK15_FROM).PaymentTypeCode

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Referenced Bankgiro Number: " & DirectCast(oObject, clsBGC_TK15_FROM).ReferencedBankgiroNumber

                        ' In Visual Basic, a Nothing string compares equal to an empty string, so
                        ' both skip the row. Unlike the name record, this value is not trimmed, so
                        ' a blank-padded value still prints.
                        If DirectCast(oObject, clsBGC_TK15_FROM).Information <> "" Then
                            iRowNumber = iRowNumber + 1
                            oWorksheet.Cells(iRowNumber, 4).Value = "Information: " & DirectCast(oObject, clsBGC_TK15_FROM).Information

                        End If

                    ElseIf TypeOf oObject Is clsBGC_TK16 Then
                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 3).Value = "Credit invoice record with monitoring"
                        oWorksheet.Cells(iRowNumber, 3).Style.Font.Bold = True

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "OCR/Invoice Number: " & DirectCast(oObject, clsBGC_TK16).InvoiceNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Amount: " & DirectCast(oObject, clsBGC_TK16).Amount

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Final Monitoring Date: " & DirectCast(oObject, clsBGC_TK16).FinalMonitoringDate

                    ElseIf TypeOf oObject Is clsBGC_TK20 Then
                        '18.05.2017
                        iRowNumber = iRowNumber + 1

                        ' No heading is written. These four rows continue under whichever record
                        ' heading came before, in column 4.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's bankgiro or credit transfer number: " & DirectCast(oObject, clsBGC_TK20).PayeeCreditTransferNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Credit invoice processing date: " & DirectCast(oObject, clsBGC_TK20).CreditInvoiceProcessingDate

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Original amount: " & DirectCast(oObject, clsBGC_TK20).OriginalAmount

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Remainder, still monitored: " & DirectCast(oObject, clsBGC_TK20).Remainder

                    ElseIf TypeOf oObject Is clsBGC_TK21 Then
                        '18.05.2017
                        iRowNumber = iRowNumber + 1

                        ' Writes seven field rows with no heading, one for the bankgiro number and
                        ' two for each of the three deductions, in the order first, second, third.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's bankgiro or credit transfer number: " & DirectCast(oObject, clsBGC_TK21).PayeeCreditTransferNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Deduction date of first deduction: " & DirectCast(oObject, clsBGC_TK21).DeductionDateOfFirstDeduction

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Amount deducted in first deduction: " & DirectCast(oObject, clsBGC_TK21).AmountDeductedInFirstDeduction

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Deduction date of second deduction: " & DirectCast(oObject, clsBGC_TK21).DeductionDateOfSecondDeduction

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Amount deducted in second deduction: " & DirectCast(oObject, clsBGC_TK21).AmountDeductedInSecondDeduction

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Deduction date of third deduction: " & DirectCast(oObject, clsBGC_TK21).DeductionDateOfThirdDeduction

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Amount deducted in third deduction: " & DirectCast(oObject, clsBGC_TK21).AmountDeductedInThirdDeduction

                    ElseIf TypeOf oObject Is clsBGC_TK17 Then
                        iRowNumber = iRowNumber + 1
                        ' The same layout as the credit invoice record with monitoring: one
                        ' heading row followed by three field rows.
                        oWorksheet.Cells(iRowNumber, 3).Value = "Credit invoice record with monitoring of entire amount"
                        oWorksheet.Cells(iRowNumber, 3).Style.Font.Bold = True

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "OCR/Invoice Number: " & DirectCast(oObject, clsBGC_TK17).InvoiceNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Amount: " & DirectCast(oObject, clsBGC_TK17).Amount

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Final Monitoring Date: " & DirectCast(oObject, clsBGC_TK17).FinalMonitoringDate

                    ElseIf TypeOf oObject Is clsBGC_TK40 Then
                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 3).Value = "Account number record"
                        oWorksheet.Cells(iRowNumber, 3).Style.Font.Bold = True

                        iRowNumber = iRowNumber + 1
                        ' The account record writes five field rows below its own heading, one per
                        ' property, in the order shown.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Credit Transfer Number: " & DirectCast(oObject, clsBGC_TK40).PayeeCreditTransferNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Clearing Number: " & DirectCast(oObject, clsBGC_TK40).PayeeClearingNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Account Number: " & DirectCast(oObject, clsBGC_TK40).PayeeAccountNumber

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payment Identification: " & DirectCast(oObject, clsBGC_TK40).PaymentIdentification

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Code For Salary: " & DirectCast(oObject, clsBGC_TK40).CodeForSalary

                    ElseIf TypeOf oObject Is clsBGC_TK27 Then
                        iRowNumber = iRowNumber + 1
                        ' There is no heading row. The address, post code and town rows continue
                        ' under whichever record came before.
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Address: " & DirectCast(oObject, clsBGC_TK27).PayeeAddress

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Post Code: " & DirectCast(oObject, clsBGC_TK27).PayeePostalCode

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 4).Value = "Payee's Town: " & DirectCast(oObject, clsBGC_TK27).PayeeTown

                        'End record
                    ElseIf TypeOf oObject Is clsBGC_TK29 Then
                        iRowNumber = iRowNumber + 1
                        ' The end record's heading goes in column 1 like the introduction's and
                        ' gets the same grey band, so each section is visibly bracketed at top and
                        ' bottom.
                        oWorksheet.Cells(iRowNumber, 1).Value = "End Record"
                        oWorksheet.Cells(iRowNumber, 1).Style.Font.Bold = True

                        'Colour the whole row
                        For iColumn As Integer = 1 To iMaxColumnNumber
                            oWorksheet.Cells(iRowNumber, iColumn).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWorksheet.Cells(iRowNumber, iColumn).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        iRowNumber = iRowNumber + 1
                        ' The counts and totals are printed exactly as the record holds them. They
                        ' are not recomputed from the rows written above.
                        oWorksheet.Cells(iRowNumber, 2).Value = "Number of Payment Records: " & DirectCast(oObject, clsBGC_TK29).NumberOfPaymentRecords

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 2).Value = "Total Amount: " & DirectCast(oObject, clsBGC_TK29).TotalAmount

                        iRowNumber = iRowNumber + 1
                        oWorksheet.Cells(iRowNumber, 2).Value = "Negative Total Amount: " & DirectCast(oObject, clsBGC_TK29).NegativeTotalAmount

                        ' Leaves a trailing blank row. A following introduction block increments
                        ' again before its heading, so successive sections are separated by one
                        ' empty row.
                        iRowNumber = iRowNumber + 1

                    End If
                Next oObject

                ' Writes the workbook to strOutputfile. If an exception occurs before this point,
                ' Save is never reached, and since the old file was already deleted, no output
                ' file exists afterwards.
                oXLPackage.Save()

            End Using


        Catch ex As Exception
            ' Only the exception's message is logged, at error level, and the exception is not
            ' rethrown. The caller returns normally and learns of the failure only through the
            ' log.
            LogMessage(">>> ERROR in BGC_CreateReport_Payments: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub


End Module
