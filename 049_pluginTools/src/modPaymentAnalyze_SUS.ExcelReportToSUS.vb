' Builds a single-sheet Excel workbook that lists every record held in the module-level collection
' gToSUS as an indented, human-readable report. The routine walks the collection once and picks a
' layout branch by testing each record's runtime class in turn. Each branch writes a bold,
' grey-banded section heading and then one "Label: value" row per field, skipping most fields when
' they are empty. A single row cursor is shared by all branches and only ever moves forward, so
' the rows appear in the same order as the records in the collection. The report file is deleted
' first and then written by one Save at the end; any exception is logged and not passed on, so a
' failed run leaves no report and the caller gets no error.
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO

Partial Module modPaymentAnalyze_SUS

    ''' <summary>
    ''' Writes the report to strOutputfile. strType is used only in the title text. The workbook is
    ''' built entirely in memory and reaches disk only through the Save call at the end of the Using
    ''' block. Because the method returns nothing and catches every exception, a caller can only
    ''' learn that the report was written by checking that the file exists.
    ''' </summary>
    Private Sub TO_SUS_CreateReport(ByVal strOutputfile As String, ByVal strType As String)
        Try
            ' Removes any earlier report at the same path first. Opening an ExcelPackage on an
            ' existing FileInfo loads that workbook, and adding a sheet named like one it already
            ' holds would fail. Deleting it means the package always starts from an empty
            ' workbook. If the delete throws, for example because the file is open elsewhere,
            ' control goes straight to the Catch and no report is produced.
            If FileExists(strOutputfile) = True Then
                File.Delete(strOutputfile)
            End If

            ' Rightmost column of every grey heading band. Each section heading is filled from its
            ' own starting column up to this one: 9 cells for the opening item, 8 for the closing
            ' total and 7 for all other sections. Changing it widens or narrows every band at
            ' once.
            Dim Ncol As Integer = 9

            ' The Using block disposes the package even when a write throws. Only the explicit
            ' Save inside it writes anything to disk, so an exception part-way through discards
            ' every row built so far.
            Using excelFile As New ExcelPackage(New FileInfo(strOutputfile))
                Dim reportSheet As ExcelWorksheet
                ' The sheet name is fixed, and this is the only sheet added, so the workbook
                ' always holds exactly one worksheet.
                reportSheet = excelFile.Workbook.Worksheets.Add("TO_SUS_REPORT")
                ' excelrow is the single write cursor for the whole sheet. Every branch below
                ' increments it before writing, never after, so each value lands on a fresh row
                ' and no row is written twice. Anyone adding a field must keep that pattern:
                ' increment first, then write, or the new value will overwrite the previous line.
                Dim excelrow As Integer = 1
                ' The title sits alone in row 1, column A. Its larger font (16) sets it above the
                ' section headings, which use 14.
                reportSheet.Cells(excelrow, 1).Value = "Payment Analyze - " & strType & " Report"
                reportSheet.Cells(excelrow, 1).Style.Font.Size = 16
                reportSheet.Cells(excelrow, 1).Style.Font.Bold = True


                ' Moves the cursor to row 2 without writing to it. Because every branch increments
                ' again before its first write, row 2 stays empty as a spacer and the first
                ' section heading lands on row 3.
                excelrow = excelrow + 1
                ' Records are reported in collection order, and the If/ElseIf chain runs at most
                ' one branch per record: the first class test that matches. A record whose class
                ' matches none of the tests adds no rows and does not move the cursor, so it
                ' disappears from the report silently. An empty collection produces a sheet with
                ' only the title.
                For Each oRecord In gToSUS
                    ' The opening item is the only section whose heading starts in column A. Its
                    ' details go in column B, the closing total uses column B/C, and every other
                    ' section uses column C/D. This column indentation is what shows the nesting
                    ' level in the finished sheet.
                    If TypeOf oRecord Is clsSUS_05 Then
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 1).Value = "Opening Item"
                        reportSheet.Cells(excelrow, 1).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 1).Style.Font.Bold = True
                        ' Fills columns 1 through Ncol (A to I) on the heading row. Both
                        ' PatternType and BackgroundColor are set because the fill colour takes
                        ' effect only once the pattern is Solid.
                        For i As Integer = 1 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        ' All four opening-item fields are written unconditionally, even when
                        ' empty. Worked example: heading on row 3, agreement number on 4, payment
                        ' date on 5, feedback on 6, corporate id on 7, so the next section heading
                        ' lands on row 8.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 2).Value = "Agreement number: " & CType(oRecord, clsSUS_05).AgreementNo
                        excelrow = excelrow + 1
                        ' DateDiff with DateInterval.Year counts calendar-year boundaries between
                        ' PaymentDate and now, not full elapsed years. A payment date two years
                        ' back gives 2, which is below 50, so it is printed as yyyy-MM-dd. A value
                        ' far in the past, such as the Date type's default, gives a count in the
                        ' thousands and takes the Else branch. A future date gives a negative
                        ' count and is still printed.
                        If DateDiff(DateInterval.Year, CType(oRecord, clsSUS_05).PaymentDate, Now) < 50 Then
                            reportSheet.Cells(excelrow, 2).Value = "Payment date: " & Format(CType(oRecord, clsSUS_05).PaymentDate, "yyyy-MM-dd")
                        Else
                            ' The label is still written when the date is withheld, so the opening
                            ' block keeps its fixed five-row height whichever branch runs.
                            reportSheet.Cells(excelrow, 2).Value = "Payment date: "
                        End If
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 2).Value = "AgreementNo Feedback: " & CType(oRecord, clsSUS_05).AgreementNoFeedback
                        excelrow = excelrow + 1
                        ' Last opening-item row. The block ends here and the next record starts
                        ' its own heading on a new row.
                        reportSheet.Cells(excelrow, 2).Value = "Corporate identity number: " & CType(oRecord, clsSUS_05).CorporateIdNo

                    ElseIf TypeOf oRecord Is clsSUS_10 Then
                        ' Every section from here down follows the same shape: a bold 14-point
                        ' heading in column C, a grey band from C to I, then detail rows in column
                        ' D. For this section every detail row is optional.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Different Sender's Address"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        ' Starts at column 3 so the band lines up with the column-C heading and
                        ' leaves columns A and B unshaded. That keeps the indentation visible
                        ' below the opening item's full-width band.
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' The field's row is written only when the value is not empty. In Visual
                        ' Basic the <> operator on strings treats Nothing as equal to "", so a
                        ' Nothing property is also skipped rather than throwing. If all five
                        ' fields are empty, the section shrinks to its heading row alone.
                        If CType(oRecord, clsSUS_10).NameUnit <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Name unit: " & CType(oRecord, clsSUS_10).NameUnit
                        End If

                        If CType(oRecord, clsSUS_10).NameDept <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Name department: " & CType(oRecord, clsSUS_10).NameDept
                        End If

                        If CType(oRecord, clsSUS_10).DeliveryAddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Delivery adddress: " & CType(oRecord, clsSUS_10).DeliveryAddress
                        End If

                        If CType(oRecord, clsSUS_10).PlaceName <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Place name: " & CType(oRecord, clsSUS_10).PlaceName
                        End If

                        If CType(oRecord, clsSUS_10).Postcode <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Postcode: " & CType(oRecord, clsSUS_10).Postcode
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_15 Then
                        ' Section holding one numbered free-text line. It writes the heading plus
                        ' up to two detail rows, and both are optional.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "General Information"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' Line number and text are tested separately, so text can appear without
                        ' its number and the other way round.
                        If CType(oRecord, clsSUS_15).LineNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_15).LineNumber
                        End If

                        If CType(oRecord, clsSUS_15).TextLines <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_15).TextLines
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_20 Then
                        ' In this section the first two detail rows are always written and the
                        ' rest are optional, so the block is at least three rows tall: heading,
                        ' distribution code and unit name.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Unique Sender's Address"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' Written without an emptiness check. An empty or Nothing value still
                        ' produces a row that shows only the label, because & turns Nothing into
                        ' an empty string.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Distribution code-1: " & CType(oRecord, clsSUS_20).DistributionCode1

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Name of unit: " & CType(oRecord, clsSUS_20).NameUnit

                        ' From here on the fields follow the same skip-if-empty rule as the other
                        ' sections.
                        If CType(oRecord, clsSUS_20).NameDept <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Name of department: " & CType(oRecord, clsSUS_20).NameDept
                        End If

                        If CType(oRecord, clsSUS_20).DeliveryAddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Delivery address: " & CType(oRecord, clsSUS_20).DeliveryAddress
                        End If

                        If CType(oRecord, clsSUS_20).PlaceName <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Place name: " & CType(oRecord, clsSUS_20).PlaceName
                        End If

                        If CType(oRecord, clsSUS_20).Postcode <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Postcode: " & CType(oRecord, clsSUS_20).Postcode
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_21 Then
                        ' This class writes no heading and no grey band. Its rows go straight into
                        ' column D under whatever section came just before it in the collection,
                        ' so they read as extra lines of that section. When all three fields are
                        ' empty, the record adds no rows at all.
                        If CType(oRecord, clsSUS_21).DistributionCode1 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Distribution code-1: " & CType(oRecord, clsSUS_21).DistributionCode1
                        End If

                        ' Optional like the others. Each non-empty field adds exactly one row.
                        If CType(oRecord, clsSUS_21).TelephoneNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Telephone number: " & CType(oRecord, clsSUS_21).TelephoneNumber
                        End If

                        If CType(oRecord, clsSUS_21).MediaSpecCopy <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Media spec copy: " & CType(oRecord, clsSUS_21).MediaSpecCopy
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_22 Then
                        ' Recipient section. All six detail fields are optional, so the block is
                        ' between one and seven rows tall.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Recipients for Unemployment Cards"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_22).DistributionCode1 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Distribution code-1: " & CType(oRecord, clsSUS_22).DistributionCode1
                        End If

                        ' Name and the C/O address are checked one by one, so a record can show a
                        ' C/O line with no name above it.
                        If CType(oRecord, clsSUS_22).Name <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Name: " & CType(oRecord, clsSUS_22).Name

                        End If

                        If CType(oRecord, clsSUS_22).COaddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "C/O address: " & CType(oRecord, clsSUS_22).COaddress
                        End If

                        If CType(oRecord, clsSUS_22).DeliveryAddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Delivery address: " & CType(oRecord, clsSUS_22).DeliveryAddress
                        End If

                        If CType(oRecord, clsSUS_22).PlaceName <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Place name: " & CType(oRecord, clsSUS_22).PlaceName
                        End If

                        If CType(oRecord, clsSUS_22).Postcode <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Postcode: " & CType(oRecord, clsSUS_22).Postcode
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_25 Then
                        ' Notification-text section. It has the same heading and band layout as
                        ' the others, and each of its three fields is optional.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Information on Notifications per Administration"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_25).DistributionCode1 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Distribution code-1: " & CType(oRecord, clsSUS_25).DistributionCode1
                        End If

                        ' Line number is kept as a string and only tested for emptiness. It is
                        ' never parsed or sorted, so lines appear in collection order, not in
                        ' numeric order.
                        If CType(oRecord, clsSUS_25).LineNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_25).LineNumber
                        End If

                        If CType(oRecord, clsSUS_25).TextLines <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_25).TextLines
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_30 Then
                        ' Payment item, the largest fixed section. Seven rows are always written
                        ' (id, distribution code, method, client number, client name, payment
                        ' type, amount paid) and nine are optional. So one record takes between 8
                        ' and 17 rows including the heading.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Payment Item"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' This branch writes the id, distribution code, method, client number and
                        ' client name without any emptiness check. Unlike the branches that test
                        ' first, they always occupy a row.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "ID of payment: " & CType(oRecord, clsSUS_30).IDpayment

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Distribution code-1: " & CType(oRecord, clsSUS_30).DistributionCode1

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Payment Method: " & CType(oRecord, clsSUS_30).PaymentMethod

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Client number: " & CType(oRecord, clsSUS_30).ClientNumber

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Client name: " & CType(oRecord, clsSUS_30).ClientName

                        ' The optional fields fall between the unconditional ones. Skipping one
                        ' therefore moves every later row up by one and does not leave a gap.
                        ' Example: with no info line and no absence code, "Type of payment" lands
                        ' directly under "Client name".
                        If CType(oRecord, clsSUS_30).Infoline <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Info line: " & CType(oRecord, clsSUS_30).Infoline
                        End If

                        If CType(oRecord, clsSUS_30).CodeAbsence <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Code Absence: " & CType(oRecord, clsSUS_30).CodeAbsence
                        End If

                        ' Written unconditionally, even though it sits between optional fields.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Type of payment: " & CType(oRecord, clsSUS_30).TypePayment

                        If CType(oRecord, clsSUS_30).ClearingNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Clearing number: " & CType(oRecord, clsSUS_30).ClearingNumber
                        End If

                        If CType(oRecord, clsSUS_30).AccountNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Account number: " & CType(oRecord, clsSUS_30).AccountNumber
                        End If

                        If CType(oRecord, clsSUS_30).CodeAccount <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Code account: " & CType(oRecord, clsSUS_30).CodeAccount
                        End If

                        If CType(oRecord, clsSUS_30).NoInsert <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Number of inserts: " & CType(oRecord, clsSUS_30).NoInsert
                        End If

                        ' The amount is concatenated as it stands, with no number formatting.
                        ' Whatever text or value the record holds is what appears, and the cell is
                        ' stored as a string, not as a number.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Amount paid: " & CType(oRecord, clsSUS_30).AmountPaid

                        ' Deduction and the fields after it are optional again and close the
                        ' payment block.
                        If CType(oRecord, clsSUS_30).AmountDeduction <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Amount deduction: " & CType(oRecord, clsSUS_30).AmountDeduction
                        End If

                        If CType(oRecord, clsSUS_30).DistributionCode2 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Distribution code-2: " & CType(oRecord, clsSUS_30).DistributionCode2
                        End If

                        If CType(oRecord, clsSUS_30).IDinsert <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID insert: " & CType(oRecord, clsSUS_30).IDinsert
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_31 Then
                        ' International payment section. All eight detail fields are optional, so
                        ' the block is between one and nine rows tall.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "International Payment"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_31).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_31).IDpayment
                        End If

                        If CType(oRecord, clsSUS_31).DistributionCode1 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Distribution code-1: " & CType(oRecord, clsSUS_31).DistributionCode1
                        End If

                        If CType(oRecord, clsSUS_31).PaymentMethod <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Payment method: " & CType(oRecord, clsSUS_31).PaymentMethod
                        End If

                        If CType(oRecord, clsSUS_31).ClientNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Client number: " & CType(oRecord, clsSUS_31).ClientNumber
                        End If

                        If CType(oRecord, clsSUS_31).ClientName <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Client name: " & CType(oRecord, clsSUS_31).ClientName
                        End If

                        If CType(oRecord, clsSUS_31).TypeAccount <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Type account: " & CType(oRecord, clsSUS_31).TypeAccount
                        End If

                        If CType(oRecord, clsSUS_31).AccountNoInt <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Account no int: " & CType(oRecord, clsSUS_31).AccountNoInt
                        End If

                        ' Last optional field of the international block.
                        If CType(oRecord, clsSUS_31).BIC <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "BIC: " & CType(oRecord, clsSUS_31).BIC
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_33 Then
                        ' Correction section. Each of its six fields is optional, and both
                        ' correction amounts are written as text without number formatting.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Correction Item"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_33).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_33).IDpayment
                        End If

                        If CType(oRecord, clsSUS_33).CodeAdjustment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Code for adjustment of salary: " & CType(oRecord, clsSUS_33).CodeAdjustment
                        End If

                        If CType(oRecord, clsSUS_33).ClientNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Client number: " & CType(oRecord, clsSUS_33).ClientNumber
                        End If

                        If CType(oRecord, clsSUS_33).TextCorr <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_33).TextCorr
                        End If

                        ' The paid-amount and deduction-amount corrections are tested one by one,
                        ' so either can appear alone.
                        If CType(oRecord, clsSUS_33).CorrectionAmountPaid <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Correction of amount paid: " & CType(oRecord, clsSUS_33).CorrectionAmountPaid
                        End If

                        If CType(oRecord, clsSUS_33).CorrectionAmountDeduction <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Correction of deduction amount: " & CType(oRecord, clsSUS_33).CorrectionAmountDeduction
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_36 Then
                        ' Notification address section. Id, delivery address and place name are
                        ' always written; C/O address and postcode are optional. The block is
                        ' therefore at least four rows tall including the heading.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Notification Item"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' Unconditional rows: an empty id or delivery address still produces a row
                        ' with only its label.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "ID of payment: " & CType(oRecord, clsSUS_36).IDpayment

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Delivery address: " & CType(oRecord, clsSUS_36).DeliveryAddress

                        ' The C/O line falls between delivery address and place name only when
                        ' present. Otherwise place name follows delivery address directly.
                        If CType(oRecord, clsSUS_36).COaddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "C/O address: " & CType(oRecord, clsSUS_36).COaddress
                        End If

                        ' Place name is written whether or not it is empty. The postcode after it
                        ' is optional.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Place name: " & CType(oRecord, clsSUS_36).PlaceName

                        If CType(oRecord, clsSUS_36).Postcode <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Postcode: " & CType(oRecord, clsSUS_36).Postcode
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_37 Then
                        ' Continuation section for a notification address. Both of its fields are
                        ' optional, so an empty record produces only the heading row.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Extended Notification Item"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_37).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_37).IDpayment
                        End If

                        If CType(oRecord, clsSUS_37).ContinuationAddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Continuation address: " & CType(oRecord, clsSUS_37).ContinuationAddress
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_41 Then
                        ' International address section. All five fields are optional; country
                        ' name and the three international address fields are written in a fixed
                        ' order.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "International Address Notification Item"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_41).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_41).IDpayment
                        End If

                        If CType(oRecord, clsSUS_41).CountryName <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Country name: " & CType(oRecord, clsSUS_41).CountryName
                        End If

                        ' Address, place name and postcode are separate optional rows, so partial
                        ' foreign addresses show only the parts that are present.
                        If CType(oRecord, clsSUS_41).IntAddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "International address: " & CType(oRecord, clsSUS_41).IntAddress
                        End If

                        If CType(oRecord, clsSUS_41).IntPlaceName <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "International place name: " & CType(oRecord, clsSUS_41).IntPlaceName
                        End If

                        If CType(oRecord, clsSUS_41).IntPostcode <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "International postcode: " & CType(oRecord, clsSUS_41).IntPostcode
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_42 Then
                        ' Continuation of an international address. It has the same layout as the
                        ' domestic continuation section plus an optional C/O row.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "International Address Extended Notification Item"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_42).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_42).IDpayment
                        End If

                        If CType(oRecord, clsSUS_42).COaddress <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "C/O address: " & CType(oRecord, clsSUS_42).COaddress
                        End If

                        If CType(oRecord, clsSUS_42).AddressContd <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Continuation address: " & CType(oRecord, clsSUS_42).AddressContd
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_43 Then
                        ' Card section with nine optional fields, the most of any branch in which
                        ' every field is optional. A fully filled record takes ten rows including
                        ' the heading.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Unemployment Card"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_43).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_43).IDpayment
                        End If

                        If CType(oRecord, clsSUS_43).IDunemploymentCard <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Unemployment card identity: " & CType(oRecord, clsSUS_43).IDunemploymentCard
                        End If

                        ' The two year-week values and the two period values are tested
                        ' separately, so period 2 can appear without period 1 and the other way
                        ' round.
                        If CType(oRecord, clsSUS_43).YearWeek1 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Year and week for period 1: " & CType(oRecord, clsSUS_43).YearWeek1
                        End If

                        If CType(oRecord, clsSUS_43).YearWeek2 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Year and week for period 2: " & CType(oRecord, clsSUS_43).YearWeek2
                        End If

                        If CType(oRecord, clsSUS_43).Period1 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Period 1: " & CType(oRecord, clsSUS_43).Period1
                        End If

                        If CType(oRecord, clsSUS_43).Period2 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Period 2: " & CType(oRecord, clsSUS_43).Period2
                        End If

                        ' Supplier, layout and cash-desk fields close the card block, each on its
                        ' own optional row.
                        If CType(oRecord, clsSUS_43).PrintSupplierID <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Print supplier ID: " & CType(oRecord, clsSUS_43).PrintSupplierID
                        End If

                        If CType(oRecord, clsSUS_43).LayoutID <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Layout ID: " & CType(oRecord, clsSUS_43).LayoutID
                        End If

                        If CType(oRecord, clsSUS_43).CashDeskNo <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Cash desk number: " & CType(oRecord, clsSUS_43).CashDeskNo
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_54 Then
                        ' Fixed header and footer lines for a salary specification. Each record
                        ' carries one numbered line, and its three fields are optional.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Page Header and Page Footer for Salary Specification"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_54).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_54).IDpayment
                        End If

                        If CType(oRecord, clsSUS_54).LineNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_54).LineNumber
                        End If

                        If CType(oRecord, clsSUS_54).TextFixedLine <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_54).TextFixedLine
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_55 Then
                        ' Salary specification line. It has up to five optional detail rows,
                        ' including a separate amount and sign.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Salary Specification Lines"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_55).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_55).IDpayment
                        End If

                        If CType(oRecord, clsSUS_55).LineNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_55).LineNumber
                        End If

                        If CType(oRecord, clsSUS_55).TextLine <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_55).TextLine
                        End If

                        ' Amount and sign are shown on separate rows exactly as stored. They are
                        ' not combined into one signed number, so a reader must pair them by eye.
                        If CType(oRecord, clsSUS_55).Amount <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Amount: " & CType(oRecord, clsSUS_55).Amount
                        End If

                        If CType(oRecord, clsSUS_55).Sign <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Sign: " & CType(oRecord, clsSUS_55).Sign
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_60 Then
                        ' Recipient-specific text line. It has the same three optional fields (id,
                        ' line number, text) and the same layout as the sections above.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Recipient-specific Information Item"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_60).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_60).IDpayment
                        End If

                        If CType(oRecord, clsSUS_60).LineNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_60).LineNumber
                        End If

                        If CType(oRecord, clsSUS_60).TextLine <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_60).TextLine
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_65 Then
                        ' In this section id, line number and the first text are always written.
                        ' Only the second text is optional, so the block is at least four rows
                        ' tall.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Different Notification Text"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "ID of payment: " & CType(oRecord, clsSUS_65).IDpayment

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_65).LineNumber

                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_65).Text

                        ' The second text gets its own "Optional text" row only when it is not
                        ' empty.
                        If CType(oRecord, clsSUS_65).Text2 <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Optional text: " & CType(oRecord, clsSUS_65).Text2
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_66 Then
                        ' Reference section. Id, line number and reference are each optional rows
                        ' under the heading.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "OCR for Bankgiro and PlusGiro"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_66).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_66).IDpayment
                        End If

                        If CType(oRecord, clsSUS_66).LineNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_66).LineNumber
                        End If

                        If CType(oRecord, clsSUS_66).Reference <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Reference: " & CType(oRecord, clsSUS_66).Reference
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_70 Then
                        ' Letter text line. It has the same three-field, all-optional layout as
                        ' the other text-line sections.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Text Lines in Letter"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_70).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_70).IDpayment
                        End If

                        If CType(oRecord, clsSUS_70).LineNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Line number: " & CType(oRecord, clsSUS_70).LineNumber
                        End If

                        If CType(oRecord, clsSUS_70).TextLine <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Text: " & CType(oRecord, clsSUS_70).TextLine
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_73 Then
                        ' Account details section with eleven optional fields, the most of any
                        ' branch. A fully filled record takes twelve rows including the heading.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Reporting of Account Details"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_73).IDpayment <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "ID payment: " & CType(oRecord, clsSUS_73).IDpayment
                        End If

                        If CType(oRecord, clsSUS_73).FunctionCode <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Function code: " & CType(oRecord, clsSUS_73).FunctionCode
                        End If

                        If CType(oRecord, clsSUS_73).ClientNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Client number: " & CType(oRecord, clsSUS_73).ClientNumber
                        End If

                        If CType(oRecord, clsSUS_73).Prefix <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Prefix: " & CType(oRecord, clsSUS_73).Prefix
                        End If

                        ' Clearing and account numbers are separate rows. They are not joined, so
                        ' either can appear alone.
                        If CType(oRecord, clsSUS_73).ClearingNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Clearing number: " & CType(oRecord, clsSUS_73).ClearingNumber
                        End If

                        If CType(oRecord, clsSUS_73).AccountNumber <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Account number: " & CType(oRecord, clsSUS_73).AccountNumber
                        End If

                        If CType(oRecord, clsSUS_73).PaymentType <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Payment type: " & CType(oRecord, clsSUS_73).PaymentType
                        End If

                        If CType(oRecord, clsSUS_73).CodeFeedback <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Code feedback: " & CType(oRecord, clsSUS_73).CodeFeedback
                        End If

                        If CType(oRecord, clsSUS_73).TypeAccount <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Type account: " & CType(oRecord, clsSUS_73).TypeAccount
                        End If

                        ' The international account number and BIC are listed after the domestic
                        ' fields. The client name comes last in this block, not first as it does
                        ' in the payment item.
                        If CType(oRecord, clsSUS_73).AccountNoInt <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Account no int: " & CType(oRecord, clsSUS_73).AccountNoInt
                        End If

                        If CType(oRecord, clsSUS_73).BIC <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "BIC: " & CType(oRecord, clsSUS_73).BIC
                        End If

                        If CType(oRecord, clsSUS_73).ClientName <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Client name: " & CType(oRecord, clsSUS_73).ClientName
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_75 Then
                        ' This heading text is also used by the next branch, so in the sheet the
                        ' two record classes can only be told apart by the fields listed under
                        ' them.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Information Communication"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' The only field in this section. When it is empty, the record produces
                        ' just a heading with nothing under it.
                        If CType(oRecord, clsSUS_75).AMSinfo <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Information: " & CType(oRecord, clsSUS_75).AMSinfo
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_76 Then
                        ' Same heading and band as the previous branch. This one lists a
                        ' destination code and an information text, each optional.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 3).Value = "Information Communication"
                        reportSheet.Cells(excelrow, 3).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 3).Style.Font.Bold = True
                        For i As Integer = 3 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        If CType(oRecord, clsSUS_76).DestinationCode <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Destination code: " & CType(oRecord, clsSUS_76).DestinationCode
                        End If

                        If CType(oRecord, clsSUS_76).Info <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 4).Value = "Information: " & CType(oRecord, clsSUS_76).Info
                        End If

                    ElseIf TypeOf oRecord Is clsSUS_80 Then
                        ' The closing total is the only section whose heading starts in column B.
                        ' Its band runs from B to I (8 cells) and its details sit in column C, one
                        ' level deeper than the opening item and one shallower than every other
                        ' section.
                        excelrow = excelrow + 1
                        reportSheet.Cells(excelrow, 2).Value = "Closing Total Item"
                        reportSheet.Cells(excelrow, 2).Style.Font.Size = 14
                        reportSheet.Cells(excelrow, 2).Style.Font.Bold = True
                        ' Starts the band at column 2 to match the column-B heading.
                        For i As Integer = 2 To Ncol
                            reportSheet.Cells(excelrow, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                            reportSheet.Cells(excelrow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' All six totals are optional and written as stored text. Worked example:
                        ' if only the paid total and the deductions total are set, the block is
                        ' the heading plus two rows, then a blank row.
                        If CType(oRecord, clsSUS_80).TotalPaid <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 3).Value = "Total paid: " & CType(oRecord, clsSUS_80).TotalPaid
                        End If

                        If CType(oRecord, clsSUS_80).TotalCorrPlus <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 3).Value = "Total corr plus: " & CType(oRecord, clsSUS_80).TotalCorrPlus
                        End If

                        If CType(oRecord, clsSUS_80).TotalCorrMinus <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 3).Value = "Total corr minus: " & CType(oRecord, clsSUS_80).TotalCorrMinus
                        End If

                        If CType(oRecord, clsSUS_80).TotalDeductions <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 3).Value = "Total deductions: " & CType(oRecord, clsSUS_80).TotalDeductions
                        End If

                        ' The deduction correction totals follow the deduction total. Each is
                        ' optional, like the totals above it.
                        If CType(oRecord, clsSUS_80).TotalDeductionCorrPlus <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 3).Value = "Total deductions corr plus: " & CType(oRecord, clsSUS_80).TotalDeductionCorrPlus
                        End If

                        If CType(oRecord, clsSUS_80).TotalDeductionCorrMinus <> "" Then
                            excelrow = excelrow + 1
                            reportSheet.Cells(excelrow, 3).Value = "Total deductions corr minus: " & CType(oRecord, clsSUS_80).TotalDeductionCorrMinus
                        End If

                        ' Moves the cursor without writing, so a blank row follows every closing
                        ' total. Any record that comes after it starts one row lower, below a
                        ' visible gap.
                        excelrow = excelrow + 1

                    End If
                Next
                ' The only point where the workbook is written to strOutputfile. It is reached
                ' only if every record was processed without an exception.
                excelFile.Save()
            End Using

        Catch ex As Exception
            ' Logs the message and ends the method normally, so the caller is not told about the
            ' failure. Because the old file was deleted at the start and Save never ran, a failure
            ' usually leaves no report at the output path.
            LogMessage(">>> ERROR in TO_SUS_CreateReport: " & ex.Message, LogMessageEnum.eError, True)

        End Try
    End Sub

End Module
