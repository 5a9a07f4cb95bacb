' Builds an Excel report of the records held in the shared collection gBGC, with one labelled
' block of rows per record. The single routine deletes any earlier output file and adds one
' worksheet to a new EPPlus package. It writes a title row and then walks gBGC in stored order,
' testing each item's runtime type to choose which labels and fields to write. One row counter is
' advanced before every write, so blocks appear in the same order as the collection and never
' overlap. Errors are logged rather than raised, so a caller cannot tell from the call whether the
' file was produced.
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Module modPaymentAnalyze_BGC



    ''' <summary>
    ''' Writes the report to strOutputfile, replacing any file already at that path; the workbook is
    ''' written to disk only when every record has been laid out without an exception.
    ''' </summary>
    Private Sub BGC_CreateReport_To_International_Payments(ByVal strOutputfile As String, ByVal strOption As String)
        '----------------------------------------------------------------------------------------------------
        ' Subroutine to create Excel spreadsheet and list the different To International Payments
        '
        ' Created      : 2021-05-26
        '----------------------------------------------------------------------------------------------------
        Try
            ' Assigned once, inside the Using block, and used only while the package is open.
            Dim oExcelWorksheet As ExcelWorksheet

            'If finished setup the destination excel file, delete if excists 
            If FileExists(strOutputfile) Then
                ' The delete must come before the package is opened: ExcelPackage loads an
                ' existing file given to it, and Worksheets.Add would then fail on the duplicate
                ' sheet name "BGC REPORT" instead of starting an empty workbook.
                File.Delete(strOutputfile)
            End If

            ' Right edge of the grey header fill, so header bands span columns 1 to 9 (A to I) or
            ' 2 to 9 for nested record types.
            Dim iMaxColumn As Integer = 9
            '-----------------------------------
            ' Add Excel-file
            '-----------------------------------
            Dim iExcelRowCounter As Integer
            ' Save must be called inside this block; leaving the Using disposes the package
            ' without writing anything.
            Using oExcelPackage As New ExcelPackage(New FileInfo(strOutputfile))

                oExcelWorksheet = oExcelPackage.Workbook.Worksheets.Add("BGC REPORT")

                ' The counter always holds the last row used and every branch increments it before
                ' writing, so the title sits on row 1, row 2 stays blank, and the first record
                ' header lands on row 3.
                iExcelRowCounter = 1
                oExcelWorksheet.Cells(iExcelRowCounter, 1).Value = "Payment Analyze - To BGC International Payments Report"
                oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Size = 16
                oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Bold = True
                iExcelRowCounter += 1

                ' Items whose type matches none of the branches below fall through without an Else
                ' and leave no rows, so the sheet shows only the recognised record types.
                For Each enu In gBGC

                    ' Opening-record block: header in column 1 with a full-width band, fields in
                    ' column 2. Traced from the title, the header takes row 3, the six fields take
                    ' rows 4 to 9, and the extra increment at the end leaves row 10 blank.
                    If TypeOf enu Is clsBGCIP_TK0 Then

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Value = "Opening Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Size = 14
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Bold = True
                        For iColCount = 1 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        ' PadLeft only lengthens, so "5050" becomes "0000005050" while a value of
                        ' ten or more characters is written unchanged.
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Senders Bankgiro Number: " & DirectCast(enu, clsBGCIP_TK0).SendersBankgiroNumber.PadLeft(10, "0"c)

                        iExcelRowCounter += 1
                        ' DateDiff by year counts calendar-year boundaries, which amounts to the
                        ' current year minus the date's year. A default date of year 1 gives a
                        ' difference in the thousands and prints only the label, while a future
                        ' date gives a negative number and is printed.
                        If DateAndTime.DateDiff(DateInterval.Year, DirectCast(enu, clsBGCIP_TK0).SendersCreationDate, Now) < 50 Then
                            ' Format with "yyyy-MM-dd" gives a fixed ISO-style text that does not
                            ' depend on the machine's regional date settings.
                            oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Sender's Creation Date: " & Format(DirectCast(enu, clsBGCIP_TK0).SendersCreationDate, "yyyy-MM-dd")
                        Else
                            oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Sender's Creation Date: "
                        End If

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Sender's Name: " & DirectCast(enu, clsBGCIP_TK0).SendersName

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Sender's Address: " & DirectCast(enu, clsBGCIP_TK0).SendersAddress

                        iExcelRowCounter += 1
                        If DateAndTime.DateDiff(DateInterval.Year, DirectCast(enu, clsBGCIP_TK0).PaymentDate, Now) < 50 Then
                            oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Payment Date: " & Format(DirectCast(enu, clsBGCIP_TK0).PaymentDate, "yyyy-MM-dd")
                        Else
                            oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Payment Date: "
                        End If

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Layout Code: " & DirectCast(enu, clsBGCIP_TK0).LayoutCode

                        ' This extra step is the blank separator row after the opening record; the
                        ' nested blocks below add none.
                        iExcelRowCounter += 1

                    ElseIf TypeOf enu Is clsBGCIP_TK2 Then

                        ' Name, address, bank and credit-invoice blocks are indented one column:
                        ' header in column 2, band over columns 2 to 9, fields in column 3. This
                        ' makes them read as belonging to the column-1 block above them.
                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Name Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Size = 14
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Bold = True
                        For iColCount = 2 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee Or Supplier Number: " & DirectCast(enu, clsBGCIP_TK2).PayeeOrSupplierNumber

                        iExcelRowCounter += 1
                        ' Both name lines carry the same label and are both written even when the
                        ' second part is empty.
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee's Name: " & DirectCast(enu, clsBGCIP_TK2).PayeeName1

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee's Name: " & DirectCast(enu, clsBGCIP_TK2).PayeeName2

                    ElseIf TypeOf enu Is clsBGCIP_TK3 Then

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Address Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Size = 14
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Bold = True
                        For iColCount = 2 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        ' Each nested block repeats the payee or supplier number, so rows can be
                        ' matched to their payment records when the sheet is read.
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee Or Supplier Number: " & DirectCast(enu, clsBGCIP_TK3).PayeeOrSupplierNumber

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee's Street Address: " & DirectCast(enu, clsBGCIP_TK3).PayeeStreetAddress

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee's Town and Country: " & DirectCast(enu, clsBGCIP_TK3).PayeeTownAndCountry

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Riksbank's Country Code: " & DirectCast(enu, clsBGCIP_TK3).RiksbanksCountryCode

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Code For Cost Debiting: " & DirectCast(enu, clsBGCIP_TK3).CodeForCostDebiting

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Code For Means Of Payment: " & DirectCast(enu, clsBGCIP_TK3).CodeForMeansOfPayment

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Code For Payment Method: " & DirectCast(enu, clsBGCIP_TK3).CodeForPaymentMethod

                    ElseIf TypeOf enu Is clsBGCIP_TK4 Then

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Bank Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Size = 14
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Bold = True
                        For iColCount = 2 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee Or Supplier Number: " & DirectCast(enu, clsBGCIP_TK4).PayeeOrSupplierNumber

                        iExcelRowCounter += 1
                        ' The three identification parts share one label and are always written as
                        ' three rows, whether or not each part holds a value.
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Identification: " & DirectCast(enu, clsBGCIP_TK4).Identification1

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Identification: " & DirectCast(enu, clsBGCIP_TK4).Identification2

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Identification: " & DirectCast(enu, clsBGCIP_TK4).Identification3

                    ElseIf TypeOf enu Is clsBGCIP_TK5 Then

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Credit Invoice Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Size = 14
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Style.Font.Bold = True
                        For iColCount = 2 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee Or Supplier Number: " & DirectCast(enu, clsBGCIP_TK5).PayeeOrSupplierNumber

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payments Specification: " & DirectCast(enu, clsBGCIP_TK5).PaymentsSpecification

                        iExcelRowCounter += 1
                        ' Concatenating with & makes every field cell a text value, so amounts
                        ' here cannot be summed or sorted numerically in Excel without converting
                        ' them.
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Customer Amount: " & DirectCast(enu, clsBGCIP_TK5).CustomerAmount

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Forex Account or Futures Agreement Number: " & DirectCast(enu, clsBGCIP_TK5).ForexAccount

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Currency Code: " & DirectCast(enu, clsBGCIP_TK5).CurrencyCode

                        iExcelRowCounter += 1
                        ' Same fifty-year rule as the opening record, but written in column 3 to
                        ' match this block's indentation.
                        If DateAndTime.DateDiff(DateInterval.Year, DirectCast(enu, clsBGCIP_TK5).FinalMonitoringDate, Now) < 50 Then
                            oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Final Monitoring Date: " & Format(DirectCast(enu, clsBGCIP_TK5).FinalMonitoringDate, "yyyy-MM-dd")
                        Else
                            oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Final Monitoring Date: "
                        End If

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Code: " & DirectCast(enu, clsBGCIP_TK5).Code

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Invoice Amount: " & DirectCast(enu, clsBGCIP_TK5).InvoiceAmount

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Riksbank's Identification Code: " & DirectCast(enu, clsBGCIP_TK5).RiksbanksIdentificationCode

                    ElseIf TypeOf enu Is clsBGCIP_TK6 Then

                        ' Payment records go back to a column-1 header with a full-width band,
                        ' although their fields stay in column 3.
                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Value = "Payment/Deduction Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Size = 14
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Bold = True
                        For iColCount = 1 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee Or Supplier Number: " & DirectCast(enu, clsBGCIP_TK6).PayeeOrSupplierNumber

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payments Specification: " & DirectCast(enu, clsBGCIP_TK6).PaymentsSpecification

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Customer Amount: " & DirectCast(enu, clsBGCIP_TK6).CustomerAmount

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Forex Account or Futures Agreement Number: " & DirectCast(enu, clsBGCIP_TK6).ForexAccount

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Currency Code: " & DirectCast(enu, clsBGCIP_TK6).CurrencyCode

                        iExcelRowCounter += 1
                        ' A payment date whose year is fifty or more below the current year is
                        ' shown as the bare label, exactly as in the opening record.
                        If DateAndTime.DateDiff(DateInterval.Year, DirectCast(enu, clsBGCIP_TK6).PaymentDate, Now) < 50 Then
                            oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payment Date: " & Format(DirectCast(enu, clsBGCIP_TK6).PaymentDate, "yyyy-MM-dd")
                        Else
                            oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payment Date: "
                        End If

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Code: " & DirectCast(enu, clsBGCIP_TK6).Code

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Invoice Amount: " & DirectCast(enu, clsBGCIP_TK6).InvoiceAmount

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Riksbank's Identification Code: " & DirectCast(enu, clsBGCIP_TK6).RiksbanksIdentificationCode

                    ElseIf TypeOf enu Is clsBGCIP_TK7 Then

                        ' Same layout as the payment block: full-width header in column 1, fields
                        ' in column 3.
                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Value = "Riksbank Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Size = 14
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Bold = True
                        For iColCount = 1 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Payee Or Supplier Number: " & DirectCast(enu, clsBGCIP_TK7).PayeeOrSupplierNumber

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 3).Value = "Riksbank Code: " & DirectCast(enu, clsBGCIP_TK7).RiksbankCode

                    ElseIf TypeOf enu Is clsBGCIP_TK9 Then

                        ' The closing block keeps the default font size and only sets bold, unlike
                        ' the other headers, which are set to 14 or 16 points. Its fields return
                        ' to column 2, level with the opening record.
                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Value = "Total Amount Record"
                        oExcelWorksheet.Cells(iExcelRowCounter, 1).Style.Font.Bold = True
                        For iColCount = 1 To iMaxColumn
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oExcelWorksheet.Cells(iExcelRowCounter, iColCount).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iExcelRowCounter += 1
                        ' This number is written as stored, without the ten-digit zero padding
                        ' used for the opening record, so the two may not look identical in the
                        ' sheet.
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Sender's Bankgiro Number: " & DirectCast(enu, clsBGCIP_TK9).SendersBankgiroNumber

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Total Amount: " & DirectCast(enu, clsBGCIP_TK9).TotalAmount

                        iExcelRowCounter += 1
                        ' The label text carries the meaning of the hash total; the value itself
                        ' is only copied from the record and is not recomputed or checked here.
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Hash Total (sum of all payee numbers): " & DirectCast(enu, clsBGCIP_TK9).HashTotalPayeeNumbers

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Number of Payment Records: " & DirectCast(enu, clsBGCIP_TK9).NumberOfPaymentRecords

                        iExcelRowCounter += 1
                        oExcelWorksheet.Cells(iExcelRowCounter, 2).Value = "Hash Total (sum of all invoice amounts in foreign currencies): " & DirectCast(enu, clsBGCIP_TK9).HashTotalInvoiceAmounts

                        ' Leaves a blank row after the closing block, so a following opening
                        ' record starts visually apart from the previous batch.
                        iExcelRowCounter += 1

                    End If

                Next

                ' Reached only when the whole loop finishes; an exception anywhere above skips it,
                ' and because the old file was already deleted, no output file is left.
                oExcelPackage.Save()
            End Using

        Catch ex As Exception
            ' The exception is reduced to its message and logged, not rethrown, so callers carry
            ' on as if the report had been written.
            LogMessage(">>> ERROR in BGC_CreateReport_To_International_Payments: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
