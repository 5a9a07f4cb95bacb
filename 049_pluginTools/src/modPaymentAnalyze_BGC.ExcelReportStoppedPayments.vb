' Builds a one-sheet Excel workbook that lays out a Bankgiro stopped-payments report from the
' record objects already held in gBGC. The method deletes any existing output file, writes a
' title, then walks gBGC in order, picking a branch by each object's type and writing labelled
' text rows for it. A single row cursor, newrow, is shared by all branches, so the order of
' objects in gBGC fixes the layout: follow-up records such as TK25, TK27, TK49 and TK65 land on
' the rows right after the record before them. The opening (TK11) and closing (TK29) records get
' grey section rows, and detail records are indented to columns 3 and 4. Any exception is logged
' rather than raised to the caller.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Text.RegularExpressions    'Used with Regular Expressions
Imports System.IO   'Used with Directory
Imports System.IO.Directory
Imports System.Xml.XPath
Imports System.ComponentModel 'Used by ErrorProvider
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

' General declarations:

Partial Module modPaymentAnalyze_BGC

    'GLOBALS;
#Region "Bankgiro report"

    ''' <summary>
    ''' Each value is written as a label plus text in one cell, so the sheet holds no numeric or
    ''' date-typed cells; objects in gBGC of types not tested below produce no rows at all.
    ''' </summary>
    Private Sub BGC_CreateReport_Stopped_Payments(ByVal strOutputfile As String, ByVal strOption As String)
        Dim oSheet As ExcelWorksheet
        Dim newrow As Integer

        Try

            ' An existing file is removed first so the ExcelPackage starts from an empty workbook;
            ' EPPlus would otherwise load the old file, and adding a second "BGC REPORT" sheet to
            ' it would fail.
            If FileExists(strOutputfile) Then
                System.IO.File.Delete(strOutputfile)
            End If

            ' No cells are merged; the value only sets how many columns, 1 to 9, get the grey fill
            ' on section rows.
            Dim ColumnsToMerge As Integer = 9

            'Create the new Excel sheet
            Using p As New ExcelPackage(New FileInfo(strOutputfile))
                ' add a new worksheet to the empty workbook
                oSheet = p.Workbook.Worksheets.Add("BGC REPORT")
                ' The title goes on row 1 and the cursor then moves to row 2, which stays blank
                ' because the TK11 branch advances again before writing, putting "Introduction" on
                ' row 3.
                newrow = 1 'Just skip  the header At row 1
                oSheet.Cells(newrow, 1).Value = "Payment Analyze - From BGC Stopped Payments Report"
                oSheet.Cells(newrow, 1).Style.Font.Size = 16
                oSheet.Cells(newrow, 1).Style.Font.Bold = True
                newrow = newrow + 1

                ' Branches are tested in the order written and only the first match runs; every
                ' branch except TK12 advances newrow before writing, so records are stacked
                ' downward without overwriting.
                For Each oObject In gBGC
                    If TypeOf oObject Is clsBGCSP_TK11 Then
                        newrow = newrow + 1
                        'Introduction information
                        oSheet.Cells(newrow, 1).Value = "Introduction"
                        oSheet.Cells(newrow, 1).Style.Font.Size = 14
                        oSheet.Cells(newrow, 1).Style.Font.Bold = True
                        For i = 1 To ColumnsToMerge
                            oSheet.Cells(newrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(newrow, i).Style.Fill.BackgroundColor.SetColor(
                            System.Drawing.Color.LightGray)
                        Next

                        'Senders Giro Number
                        newrow = newrow + 1
                        ' The giro number is left-padded with zeros to ten characters, e.g.
                        ' "1234567" becomes "0001234567"; a value already ten or more characters
                        ' long is left as is.
                        oSheet.Cells(newrow, 2).Value = "Senders Giro Number: " & CType(oObject, clsBGCSP_TK11).SendersGiroNumber.PadLeft(10, "0"c)
                        newrow = newrow + 1
                        ' DateDiff with DateInterval.Year counts year boundaries crossed, so a
                        ' value such as DateTime.MinValue gives a count far above 50 and only the
                        ' label is written, keeping a meaningless year out of the sheet.
                        If DateDiff(DateInterval.Year, CType(oObject, clsBGCSP_TK11).BankgiroCreationDate, Now) < 50 Then
                            oSheet.Cells(newrow, 2).Value = "Bankgiro Creation Date: " & Format(CType(oObject, clsBGCSP_TK11).BankgiroCreationDate, "yyyy-MM-dd")
                        Else
                            oSheet.Cells(newrow, 2).Value = "Bankgiro Creation Date: "
                        End If
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 2).Value = "Product: " & CType(oObject, clsBGCSP_TK11).Product
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 2).Value = "Report Code: " & CType(oObject, clsBGCSP_TK11).ReportCode
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 2).Value = "Currency Code: " & CType(oObject, clsBGCSP_TK11).CurrencyCode 'SEK/DKK
                        ' This final increment leaves the cursor on an empty row, which the TK12
                        ' branch fills directly, so its lines continue the Introduction block with
                        ' no gap.
                        newrow = newrow + 1

                    ElseIf TypeOf oObject Is clsBGC_TK12 Then
                        ' Unlike the other branches, this one writes at the current row without
                        ' advancing first, relying on the TK11 branch having left newrow on a free
                        ' row; the end date is shown as stored, with no date formatting.
                        oSheet.Cells(newrow, 2).Value = "End Date: " & CType(oObject, clsBGC_TK12).EndDate 'YYMMDD
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 2).Value = "Information: " & CType(oObject, clsBGC_TK12).Information 'Aa999999999-\/aaa-
                        newrow = newrow + 1

                    ElseIf TypeOf oObject Is clsBGC_TK14_FROM Then
                        ' Each stopped record begins with a blank row, then a bold title in column
                        ' 3 and its fields one per row in column 4.
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 3).Value = "Stopped payment record"
                        oSheet.Cells(newrow, 3).Style.Font.Bold = True
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Bankgiro Number: " & CType(oObject, clsBGC_TK14_FROM).PayeeCreditTransferNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "OCR/Invoice Number: " & CType(oObject, clsBGC_TK14_FROM).InvoiceNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Amount: " & CType(oObject, clsBGC_TK14_FROM).Amount
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payment Type Code: " & CType(oObject, clsBGC_TK14_FROM).PaymentTypeCode
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Referenced Bankgiro Number: " & CType(oObject, clsBGC_TK14_FROM).ReferencedBankgiroNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Information To Sender: " & CType(oObject, clsBGC_TK14_FROM).InformationToSender
                        ' When bIncludeRemittId is set, characters 3 to 10 of InformationToSender
                        ' are shown as a separate row; the length check of at least 10 keeps
                        ' Substring(2, 8) in range, e.g. "AB12345678" gives "12345678", while a
                        ' shorter value adds no row.
                        If bIncludeRemittId AndAlso CType(oObject, clsBGC_TK14_FROM).InformationToSender.Length >= 10 Then
                            newrow = newrow + 1
                            oSheet.Cells(newrow, 4).Value = "Remitt Id: " & CType(oObject, clsBGC_TK14_FROM).InformationToSender.Substring(2, 8)
                        End If
                    ElseIf TypeOf oObject Is clsBGC_TK15_FROM Then
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 3).Value = "Stopped deduction record"
                        oSheet.Cells(newrow, 3).Style.Font.Bold = True
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "OCR/Invoice Number: " & CType(oObject, clsBGC_TK15_FROM).InvoiceNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Deduction Amount: " & CType(oObject, clsBGC_TK15_FROM).DeductionAmount
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payment Type Code: " & CType(oObject, clsBGC_TK15_FROM).PaymentTypeCode
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Referenced Bankgiro Number: " & CType(oObject, clsBGC_TK15_FROM).ReferencedBankgiroNumber
                        ' The Information row is only added when the field is non-empty, so the
                        ' block for this record is four or five rows long.
                        If CType(oObject, clsBGC_TK15_FROM).Information <> "" Then
                            newrow = newrow + 1
                            oSheet.Cells(newrow, 4).Value = "Information: " & CType(oObject, clsBGC_TK15_FROM).Information
                        End If
                    ElseIf TypeOf oObject Is clsBGC_TK16 Then
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 3).Value = "Stopped credit invoice record with monitoring"
                        oSheet.Cells(newrow, 3).Style.Font.Bold = True
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "OCR/Invoice Number: " & CType(oObject, clsBGC_TK16).InvoiceNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Amount: " & CType(oObject, clsBGC_TK16).Amount
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Final Monitoring Date: " & CType(oObject, clsBGC_TK16).FinalMonitoringDate
                    ElseIf TypeOf oObject Is clsBGC_TK17 Then
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 3).Value = "Stopped credit invoice record with monitoring of entire amount"
                        oSheet.Cells(newrow, 3).Style.Font.Bold = True
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "OCR/Invoice Number: " & CType(oObject, clsBGC_TK17).InvoiceNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Amount: " & CType(oObject, clsBGC_TK17).Amount
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Final Monitoring Date: " & CType(oObject, clsBGC_TK17).FinalMonitoringDate
                    ElseIf TypeOf oObject Is clsBGC_TK25 Then
                        newrow = newrow + 1
                        ' No title row is written here; the information line follows directly
                        ' under whichever record came before it in gBGC.
                        oSheet.Cells(newrow, 4).Value = "Information: " & CType(oObject, clsBGC_TK25).Information
                    ElseIf TypeOf oObject Is clsBGC_TK26 Then
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 3).Value = "Name record"
                        oSheet.Cells(newrow, 3).Style.Font.Bold = True
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Name: " & CType(oObject, clsBGC_TK26).PayeeName
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Bankgiro Number: " & CType(oObject, clsBGC_TK26).PayeeCreditTransferNumber
                        ' Extra information is appended in parentheses to the bankgiro cell
                        ' already written rather than put on a new row, e.g. "Payee's Bankgiro
                        ' Number: 1234567 (XYZ)"; the cell's current value is read back to build
                        ' the combined text.
                        If CType(oObject, clsBGC_TK26).ExtraInformation.Trim() <> "" Then
                            oSheet.Cells(newrow, 4).Value = oSheet.Cells(newrow, 4).Value.ToString() & " (" & CType(oObject, clsBGC_TK26).ExtraInformation.Trim() & ")" 'Additional information
                        End If
                    ElseIf TypeOf oObject Is clsBGC_TK27 Then
                        newrow = newrow + 1
                        ' Address, post code and town have no title of their own and extend the
                        ' name record block that precedes them in gBGC.
                        oSheet.Cells(newrow, 4).Value = "Payee's Address: " & CType(oObject, clsBGC_TK27).PayeeAddress
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Post Code: " & CType(oObject, clsBGC_TK27).PayeePostalCode
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Town: " & CType(oObject, clsBGC_TK27).PayeeTown
                    ElseIf TypeOf oObject Is clsBGC_TK40 Then
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 3).Value = "Stopped account number record"
                        oSheet.Cells(newrow, 3).Style.Font.Bold = True
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Credit Transfer Number: " & CType(oObject, clsBGC_TK40).PayeeCreditTransferNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Clearing Number: " & CType(oObject, clsBGC_TK40).PayeeClearingNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's Account Number: " & CType(oObject, clsBGC_TK40).PayeeAccountNumber
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payment Identification: " & CType(oObject, clsBGC_TK40).PaymentIdentification
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Code For Salary: " & CType(oObject, clsBGC_TK40).CodeForSalary
                    ElseIf TypeOf oObject Is clsBGC_TK49 Then
                        ' Written on the row after the last one written by the preceding record.
                        ' The two codes are joined with no separator, e.g. "AB" and "12" give
                        ' "(AB12)".
                        newrow = newrow + 1
                        ' The cursor is advanced only when a comment exists, so the error takes
                        ' one or two rows.
                        oSheet.Cells(newrow, 4).Value = "Error: " & CType(oObject, clsBGC_TK49).ErrorDescription & " (" & CType(oObject, clsBGC_TK49).AlphabeticalErrorCode & CType(oObject, clsBGC_TK49).NumericErrorCode & ")"
                        'Additional rows if there's comments or extra information on the errorCode
                        If CType(oObject, clsBGC_TK49).Comment <> "" Then
                            newrow = newrow + 1
                            oSheet.Cells(newrow, 4).Value = "Error Comment: " & CType(oObject, clsBGC_TK49).Comment
                        End If
                    ElseIf TypeOf oObject Is clsBGC_TK54 Then
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 3).Value = "Stopped payment record for plusgiro number"
                        oSheet.Cells(newrow, 3).Style.Font.Bold = True
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payee's PlusGiro Number: " & CType(oObject, clsBGC_TK54).PayeePlusGiroNumber 'N9
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "OCR/Invoice Number: " & CType(oObject, clsBGC_TK54).InvoiceNumber 'An25
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Amount: " & CType(oObject, clsBGC_TK54).Amount       'N15
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Payment Date: " & CType(oObject, clsBGC_TK54).PaymentDate    'N6
                        newrow = newrow + 1
                        oSheet.Cells(newrow, 4).Value = "Information to Sender: " & CType(oObject, clsBGC_TK54).Information 'An25
                    ElseIf TypeOf oObject Is clsBGC_TK65 Then
                        newrow = newrow + 1
                        ' Like the TK25 branch, this only adds a single information row under the
                        ' preceding record.
                        oSheet.Cells(newrow, 4).Value = "Information: " & CType(oObject, clsBGC_TK65).Information
                    ElseIf TypeOf oObject Is clsBGCSP_TK29 Then
                        ' The end record is marked the same way as the Introduction, bold in
                        ' column 1 with grey fill across columns 1 to 9, so each report section is
                        ' visually bracketed.
                        newrow = newrow + 1
                        'End Record information
                        oSheet.Cells(newrow, 1).Value = "End Record"
                        oSheet.Cells(newrow, 1).Style.Font.Bold = True
                        For i = 1 To ColumnsToMerge
                            oSheet.Cells(newrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(newrow, i).Style.Fill.BackgroundColor.SetColor(
                            System.Drawing.Color.LightGray)
                        Next

                        'Number of records
                        newrow = newrow + 1
                        ' The count shown is the value carried in the end record itself, not a
                        ' tally of the rows or records written above.
                        oSheet.Cells(newrow, 2).Value = "Number of Stopped Payment Records: " & CType(oObject, clsBGCSP_TK29).NumberOfPaymentRecords 'Anv 10 pos
                        ' This leaves the cursor on a free row, so any further TK11 section after
                        ' it starts one blank row lower.
                        newrow = newrow + 1

                    End If
                Next
                ' Nothing reaches disk until Save; leaving the Using block then disposes the
                ' package.
                p.Save()
            End Using
        Catch ex As Exception
            ' Only the message text is logged; if the error occurs before Save, the old output
            ' file has already been deleted and no new one is written.
            LogMessage(">>> ERROR in BGC_CreateReport_Stopped_Payments: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub


#End Region

End Module
