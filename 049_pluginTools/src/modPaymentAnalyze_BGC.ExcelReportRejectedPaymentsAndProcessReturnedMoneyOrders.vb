' The code turns parsed bank file records into output. BGC_CreateReport_Rejected_Payments walks
' the shared gBGC list in order and writes one EPPlus worksheet, with a section per record type.
' It carries the payment date from each TK11 header into the TK14 and TK15 rows that follow it.
' BGC_Proces_Returned_Money_Orders reads a fixed-width returned money order file and appends TK1,
' TK2 and TK3 records to gBGC. Only after the whole file is parsed does it build a zipped HTML
' report into a new BGCdata row and add that table to gRecordDataSet.
Imports System.IO
Imports System.Text
Imports OfficeOpenXml
Imports System.Drawing

Partial Module modPaymentAnalyze_BGC

   ''' <summary>
   ''' Builds the workbook from whatever gBGC already holds, so the records must be loaded before
   ''' this is called. Row layout: column 1 holds section titles, column 2 holds header and end
   ''' fields, column 3 holds record titles and column 4 holds record details.
   ''' </summary>
   Private Sub BGC_CreateReport_Rejected_Payments(ByVal strOutputfile As String,
                                                  ByVal strOption As String)

      Dim sPaymentDate As String = ""
      ' Number of columns, from 1 to sngRep, shaded grey on the Introduction and End Record title
      ' rows; it is set to 9 below.
      Dim sngRep As Integer

      Dim oSheet As OfficeOpenXml.ExcelWorksheet = Nothing

      Try

         ' Deleting first makes the package start with an empty workbook; otherwise EPPlus would
         ' load the old file, and adding a second "BGC REPORT" sheet would fail.
         If FileExists(strOutputfile) Then
            File.Delete(strOutputfile)
         End If
         sngRep = 9

         Using oExcel As New OfficeOpenXml.ExcelPackage(New FileInfo(strOutputfile))
         With oExcel
            oSheet = .Workbook.Worksheets.Add("BGC REPORT")
            ' iRow is the next free row, and every branch advances it before or after writing, so
            ' sections never overwrite each other.
            Dim iRow As Integer = 1
            oSheet.Cells(iRow, 1).Value = "Payment Analyze - From BGC Rejected Payments Report"
            oSheet.Cells(iRow, 1).Style.Font.Size = 16 'Change font size
            oSheet.Cells(iRow, 1).Style.Font.Bold = True
            iRow += 1

            ' sPaymentDate holds the date of the latest TK11 record, so TK14 and TK15 records
            ' print their header's payment date rather than one of their own; it is blank until a
            ' TK11 is seen.
            sPaymentDate = ""
            ' Records are written in list order, so the sheet mirrors the file order; record types
            ' not matched below add nothing.
            For Each clsClass In gBGC
               If TypeOf clsClass Is clsBGC_TK11 Then
                  Dim clsRt As clsBGC_TK11 = CType(clsClass, clsBGC_TK11)

                  iRow += 1
                  oSheet.Cells(iRow, 1).Value = "Introduction"
                  oSheet.Cells(iRow, 1).Style.Font.Size = 14 'Change font size
                  oSheet.Cells(iRow, 1).Style.Font.Bold = True
                  'Make back colour on cells
                  For i = 1 To sngRep
                     oSheet.Cells(iRow, i).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid 'Set Pattern for the background to Solid
                     oSheet.Cells(iRow, i).Style.Fill.BackgroundColor.SetColor(Color.LightGray) 'Set color to light gray
                  Next
                  iRow += 1
                  ' The giro number is zero-padded to 10 characters, e.g. "1234567" becomes
                  ' "0001234567"; longer values are left as they are.
                  oSheet.Cells(iRow, 2).Value = "Senders Giro Number: " & clsRt.SendersGiroNumber.PadLeft(10, "0"c)
                  iRow += 1
                  ' A date 50 or more years in the past prints as blank. The Date default of
                  ' 0001-01-01 gives about two thousand years, so an unset date shows no value;
                  ' future dates give a negative difference and are printed.
                  If DateDiff(DateInterval.Year, clsRt.SendersCreationDate, Now()) < 50 Then
                     oSheet.Cells(iRow, 2).Value = "Creation Date: " & Format(clsRt.SendersCreationDate, "yyyy-MM-dd")
                  Else
                     oSheet.Cells(iRow, 2).Value = "Creation Date: "
                  End If
                  iRow += 1
                  If DateDiff(DateInterval.Year, clsRt.PaymentDate, Now()) < 50 Then
                     oSheet.Cells(iRow, 2).Value = "Payment Date: " & Format(clsRt.PaymentDate, "yyyy-MM-dd")
                     sPaymentDate = Format(clsRt.PaymentDate, "yyyy-MM-dd")
                  Else
                     oSheet.Cells(iRow, 2).Value = "Payment Date: "
                     sPaymentDate = ""
                  End If
                  iRow += 1
                  oSheet.Cells(iRow, 2).Value = "Product: " & clsRt.Product
                  iRow += 1
                  oSheet.Cells(iRow, 2).Value = "Currency Code: " & clsRt.CurrencyCode
                  iRow += 1

               ElseIf TypeOf clsClass Is clsBGC_TK12 Then
                  Dim clsRt As clsBGC_TK12 = CType(clsClass, clsBGC_TK12)

                  ' No row is skipped first: the TK11 branch already ended by moving iRow past its
                  ' last line, so the end date lands directly under the header fields.
                  oSheet.Cells(iRow, 2).Value = "End Date: " & clsRt.EndDate
                  iRow += 1
                  oSheet.Cells(iRow, 2).Value = "Information: " & clsRt.Information
                  iRow += 1

               ElseIf TypeOf clsClass Is clsBGC_TK14_FROM Then
                  Dim clsRt As clsBGC_TK14_FROM = CType(clsClass, clsBGC_TK14_FROM)

                  iRow += 1
                  oSheet.Cells(iRow, 3).Value = "Rejected payment record"
                  oSheet.Cells(iRow, 3).Style.Font.Bold = True
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Bankgiro Number: " & clsRt.PayeeCreditTransferNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "OCR/Invoice Number: " & clsRt.InvoiceNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Amount: " & clsRt.Amount
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payment Date: " & sPaymentDate
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payment Type Code: " & clsRt.PaymentTypeCode
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Referenced Bankgiro Number: " & clsRt.ReferencedBankgiroNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Information To Sender: " & clsRt.InformationToSender
                  ' The remittance id is the 8 characters from index 2 of InformationToSender,
                  ' e.g. "XX12345678..." gives "12345678". Shorter texts are skipped because
                  ' Substring(2, 8) needs at least 10 characters.
                  If bIncludeRemittId Then
                     If clsRt.InformationToSender.Length >= 10 Then
                        iRow += 1
                        oSheet.Cells(iRow, 4).Value = "Remitt Id: " & clsRt.InformationToSender.Substring(2, 8)
                     End If
                  End If

               ElseIf TypeOf clsClass Is clsBGC_TK54 Then
                  Dim clsRt As clsBGC_TK54 = CType(clsClass, clsBGC_TK54)

                  iRow += 1
                  oSheet.Cells(iRow, 3).Value = "Rejected payment record for plusgiro number"
                  oSheet.Cells(iRow, 3).Style.Font.Bold = True
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's PlusGiro Number: " & clsRt.PayeePlusGiroNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "OCR/Invoice Number: " & clsRt.InvoiceNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Amount: " & clsRt.Amount
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payment Date: " & clsRt.PaymentDate
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Information to Sender: " & clsRt.Information

               ElseIf TypeOf clsClass Is clsBGC_TK15_FROM Then
                  Dim clsRt As clsBGC_TK15_FROM = CType(clsClass, clsBGC_TK15_FROM)

                  iRow += 1
                  oSheet.Cells(iRow, 3).Value = "Rejected deduction record"
                  oSheet.Cells(iRow, 3).Style.Font.Bold = True
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "OCR/Invoice Number: " & clsRt.InvoiceNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Deduction Amount: " & clsRt.DeductionAmount
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Deduction Date: " & sPaymentDate
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payment Type Code: " & clsRt.PaymentTypeCode
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Referenced Bankgiro Number: " & clsRt.ReferencedBankgiroNumber
                  ' The Information row is written only when the field is non-empty, so these
                  ' sections vary in height.
                  If Not clsRt.Information = "" Then
                     iRow += 1
                     oSheet.Cells(iRow, 4).Value = "Information: " & clsRt.Information
                  End If

               ElseIf TypeOf clsClass Is clsBGC_TK16 Then
                  Dim clsRt As clsBGC_TK16 = CType(clsClass, clsBGC_TK16)

                  iRow += 1
                  oSheet.Cells(iRow, 3).Value = "Rejected credit invoice record with monitoring"
                  oSheet.Cells(iRow, 3).Style.Font.Bold = True
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "OCR/Invoice Number: " & clsRt.InvoiceNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Amount: " & clsRt.Amount
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Final Monitoring Date: " & clsRt.FinalMonitoringDate

               ElseIf TypeOf clsClass Is clsBGC_TK17 Then
                  Dim clsRt As clsBGC_TK17 = CType(clsClass, clsBGC_TK17)

                  iRow += 1
                  oSheet.Cells(iRow, 3).Value = "Rejected credit invoice record with monitoring of entire amount"
                  oSheet.Cells(iRow, 3).Style.Font.Bold = True
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "OCR/Invoice Number: " & clsRt.InvoiceNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Amount: " & clsRt.Amount
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Final Monitoring Date: " & clsRt.FinalMonitoringDate

               ElseIf TypeOf clsClass Is clsBGC_TK25 Then
                  Dim clsRt As clsBGC_TK25 = CType(clsClass, clsBGC_TK25)

                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Information: " & clsRt.Information

               ElseIf TypeOf clsClass Is clsBGC_TK65 Then
                  Dim clsRt As clsBGC_TK65 = CType(clsClass, clsBGC_TK65)

                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Information: " & clsRt.Information

               ElseIf TypeOf clsClass Is clsBGC_TK26 Then
                  Dim clsRt As clsBGC_TK26 = CType(clsClass, clsBGC_TK26)

                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Name: " & clsRt.PayeeName
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Bankgiro Number: " & clsRt.PayeeCreditTransferNumber
                  ' Extra information is appended in brackets to the same Bankgiro cell rather
                  ' than given its own row, e.g. "Payee's Bankgiro Number: 123 (text)".
                  If Not clsRt.ExtraInformation.Trim = "" Then
                     oSheet.Cells(iRow, 4).Value = oSheet.Cells(iRow, 4).Value.ToString & " (" & clsRt.ExtraInformation.Trim() & ")"
                  End If

               ElseIf TypeOf clsClass Is clsBGC_TK27 Then
                  Dim clsRt As clsBGC_TK27 = CType(clsClass, clsBGC_TK27)

                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Address: " & clsRt.PayeeAddress
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Post Code: " & clsRt.PayeePostalCode
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Town: " & clsRt.PayeeTown

               ElseIf TypeOf clsClass Is clsBGC_TK40 Then
                  Dim clsRt As clsBGC_TK40 = CType(clsClass, clsBGC_TK40)

                  iRow += 1
                  oSheet.Cells(iRow, 3).Value = "Rejected account number"
                  oSheet.Cells(iRow, 3).Style.Font.Bold = True
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Credit Transfer Number: " & clsRt.PayeeCreditTransferNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Clearing Number: " & clsRt.PayeeClearingNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payee's Account Number: " & clsRt.PayeeAccountNumber
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Payment Identification: " & clsRt.PaymentIdentification
                  iRow += 1
                  oSheet.Cells(iRow, 4).Value = "Code For Salary: " & clsRt.CodeForSalary

               ElseIf TypeOf clsClass Is clsBGC_TK49 Then
                  Dim clsRt As clsBGC_TK49 = CType(clsClass, clsBGC_TK49)

                  iRow += 1
                  ' The alphabetic and numeric error codes are joined without a separator inside
                  ' the brackets after the description.
                  oSheet.Cells(iRow, 4).Value = "Error: " & clsRt.ErrorDescription & " (" & clsRt.AlphabeticalErrorCode & clsRt.NumericErrorCode & ")"
                  If Not clsRt.Comment = "" Then
                     iRow += 1
                     oSheet.Cells(iRow, 4).Value = "Error Comment: " & clsRt.Comment
                  End If

               ElseIf TypeOf clsClass Is clsBGC_TK29 Then
                  ' The end record closes a section with the same grey title row as the
                  ' Introduction, followed by the totals from the file.
                  Dim clsRt As clsBGC_TK29 = CType(clsClass, clsBGC_TK29)
                  iRow += 1
                  oSheet.Cells(iRow, 1).Value = "End Record"
                  oSheet.Cells(iRow, 1).Style.Font.Bold = True
                  'Make back colour on cells
                  For i = 1 To sngRep
                     oSheet.Cells(iRow, i).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid 'Set Pattern for the background to Solid
                     oSheet.Cells(iRow, i).Style.Fill.BackgroundColor.SetColor(Color.LightGray) 'Set color to light gray
                  Next
                  iRow += 1
                  oSheet.Cells(iRow, 2).Value = "Number of Payment Records: " & clsRt.NumberOfPaymentRecords
                  iRow += 1
                  oSheet.Cells(iRow, 2).Value = "Total Amount: " & clsRt.TotalAmount
                  iRow += 1
                  oSheet.Cells(iRow, 2).Value = "Negative Total Amount: " & clsRt.NegativeTotalAmount
                  iRow += 1

               End If
            Next

            ' Nothing reaches disk until Save, so an exception in the loop leaves no new file;
            ' Using disposes the package on both paths.
            .Save()
         End With
         End Using

      Catch ex As Exception
         ' Errors are logged and swallowed, so the caller gets no signal that the report is
         ' missing.
         LogMessage(">>> ERROR in BGC_CreateReport_Rejected_Payments: " & ex.Message, LogMessageEnum.eError, True)
      End Try

   End Sub

   ''' <summary>
   ''' Data holds positional arguments: index 2 is the input file path, 3 goes to BGC_InitTables, 4
   ''' is the company and 6 the report file. Returns True when the file is parsed and the table is
   ''' added, or False after logging any exception.
   ''' </summary>
   Friend Function BGC_Proces_Returned_Money_Orders(ByVal Data() As String) As Boolean
      Try

         LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
         ' BGC_InitTables runs before parsing and receives Data(3); the row built below is added
         ' to BGCdata.
         BGC_InitTables(Data(3))

         LogMessage(" • importing...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
         LoadBGCerrorCodes()

         ' The reader is kept in module-level myIN so the Finally block can close it whether
         ' parsing succeeds or fails; Encoding.Default is the system's default code page on .NET
         ' Framework.
         myIN = New StreamReader(Data(2), Encoding.Default)
         While myIN.EndOfStream = False
            ' Every line is padded to 80 characters so the fixed-position Substring calls below
            ' never run past the end. For example, a 50-character type 2 line still yields a
            ' 12-character Amount made of spaces. Lines longer than 80 characters are kept whole.
            myLine = myIN.ReadLine.PadRight(80, " "c)

            If Not myLine.Trim = "" Then
               If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 1) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

               ' The first character selects the record type; lines with any other type character
               ' are read but ignored.
               Select Case myLine.Substring(0, 1)
                  Case "1"
                     Dim clsRt As New clsBGC_TK1
                     ' Blank date fields leave the property unset, while a non-blank value that is
                     ' not a valid yyMMdd date throws and aborts the whole import with False.
                     If Not myLine.Substring(1, 6).Trim = "" Then
                        clsRt.FirstReimbursementDate = System.DateTime.ParseExact(myLine.Substring(1, 6), "yyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                     End If
                     If Not myLine.Substring(7, 6).Trim = "" Then
                        clsRt.LastReimbursementDate = System.DateTime.ParseExact(myLine.Substring(7, 6), "yyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                     End If
                     clsRt.SendersBankgiroNumber = myLine.Substring(13, 10)
                     clsRt.Adjust()
                     gBGC.Add(clsRt)

                  Case "2"
                     Dim clsRt As New clsBGC_TK2
                     clsRt.MoneyOrderSerialNumber = myLine.Substring(1, 9)
                     clsRt.ReturnCode = myLine.Substring(10, 1)
                     clsRt.SenderInformation = myLine.Substring(11, 20)
                     If Not myLine.Substring(31, 6).Trim = "" Then
                        clsRt.ReimbursementDate = System.DateTime.ParseExact(myLine.Substring(31, 6), "yyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                     End If
                     If Not myLine.Substring(37, 6).Trim = "" Then
                        clsRt.IssueDate = System.DateTime.ParseExact(myLine.Substring(37, 6), "yyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                     End If
                     ' The amount is kept as its raw 12-character text; Adjust is called only
                     ' after all fields are filled.
                     clsRt.Amount = myLine.Substring(43, 12)
                     ' RemittID overlaps SenderInformation: positions 13 to 20 are characters 2 to
                     ' 9 of the 20-character sender field, the same slice the rejected payments
                     ' report takes with Substring(2, 8).
                     clsRt.RemittID = myLine.Substring(13, 8)
                     clsRt.Adjust()
                     gBGC.Add(clsRt)

                  Case "3"
                     Dim clsRt As New clsBGC_TK3
                     ' Only the date at position 28 and the total at position 40 are read from a
                     ' type 3 line.
                     If Not myLine.Substring(28, 6).Trim = "" Then
                        clsRt.ReimbursementDate = System.DateTime.ParseExact(myLine.Substring(28, 6), "yyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                     End If
                     clsRt.TotalAmountOnReimbursementDate = myLine.Substring(40, 12)
                     clsRt.Adjust()
                     gBGC.Add(clsRt)

               End Select

            End If

         End While

         ' Only the file name, without its directory, is stored as the reference.
         Dim strReference As String = Path.GetFileName(Data(2))
         Dim r As DataRow = BGCdata.NewRow

         r.Item("Company") = Data(4)
         r.Item("Reference") = strReference
         r.Item("Created") = PA_CREATED
         r.Item("ExtraType") = "RETURNED MONEY ORDERS"
         r.Item("ReportFile") = Data(6)

         LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
         ' The HTML report is built from gBGC after the loop, so it reflects every record parsed
         ' above; its zipped result is stored in the row.
         r.Item("LastReportData") = Zip(BGC_CreateReportHtml_Returned_Money_Orders())

         ' The row is added to BGCdata before the table joins the dataset, so the table is
         ' complete when it is published.
         BGCdata.Rows.Add(r)

         LogMessage(" • processing data ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
         ' DataSet.Tables.Add throws if BGCdata already belongs to a DataSet or its name is
         ' already taken; that ends up in the Catch and returns False.
         gRecordDataSet.Tables.Add(BGCdata)

         Return True

      Catch ex As Exception
         LogMessage(">>> ERROR in BGC_Proces_Returned_Money_Orders: " & ex.Message, LogMessageEnum.eError, True)
      Finally
         ' Closing here covers both the success return and the exception path; myIN still refers
         ' to the disposed reader afterwards.
         If myIN IsNot Nothing Then
            myIN.Close()
            myIN.Dispose()
         End If
      End Try

      ' Reached only after an exception has been logged.
      Return False
   End Function

End Module
