' Builds a single-sheet Excel report with EPPlus from the record objects held in gBGC, giving each
' record a labelled block. The loop walks the collection in order and picks a layout by type.
' Opening records (clsBGC_TK01), payment records (clsBGC_TK35) and total records (clsBGC_TK09)
' each get a shaded header row, then one field per row, with payment fields indented one column
' further. Objects of any other type are skipped. One row counter, r, runs through every branch,
' so each block starts below the previous one. Errors are logged rather than passed to the caller.
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Module modPaymentAnalyze_BGC

    ''' <summary>
    ''' Writes the report to strOutputfile and replaces any file already at that path.
    ''' </summary>
    Private Sub BGC_CreateReport_To_Salary(ByVal strOutputfile As String, ByVal strOption As String)
        Try
            Dim objFileInfo As IO.FileInfo

            Dim i As Integer, r As Integer, c As Integer
            ' Sets the width of the header shading: opening and total headers fill columns 1 to 9,
            ' and payment headers fill columns 2 to 9.
            Dim lngMaxColumn As Integer

            Dim obj As Object
            Dim objExcelWorksheet As ExcelWorksheet

            ' Deleting the old file first means the package starts from an empty workbook instead
            ' of loading the old one, which would already hold a "BGC REPORT" sheet.
            If FileExists(strOutputfile) Then IO.File.Delete(strOutputfile)
            'init

            lngMaxColumn = 9

            objFileInfo = New System.IO.FileInfo(strOutputfile)

            Using xlPackage As ExcelPackage = New ExcelPackage(objFileInfo)
                objExcelWorksheet = xlPackage.Workbook.Worksheets.Add("BGC REPORT")
                r = 1
                objExcelWorksheet.Cells(r, 1).Value = "Payment Analyze - To BGC Salary Report"
                objExcelWorksheet.Cells(r, 1).Style.Font.Size = 16
                objExcelWorksheet.Cells(r, 1).Style.Font.Bold = True

                ' The title is on row 1, and this skips row 2. With an opening record first, its
                ' header goes on row 3, its fields on rows 4 to 8, and r ends at 9.
                r += 1
                For Each obj In gBGC
                    If TypeOf obj Is clsBGC_TK01 Then
                        r += 1
                        objExcelWorksheet.Cells(r, 1).Value = "Opening Record"
                        objExcelWorksheet.Cells(r, 1).Style.Font.Size = 14
                        objExcelWorksheet.Cells(r, 1).Style.Font.Bold = True
                        For c = 1 To lngMaxColumn
                            objExcelWorksheet.Cells(r, c).Style.Fill.PatternType = ExcelFillStyle.Solid
                            objExcelWorksheet.Cells(r, c).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        r += 1

                        ' DateDiff counts calendar-year boundaries. A creation date 50 or more
                        ' years back, such as an unset Date in year 1, prints only the label.
                        If DateDiff(DateInterval.Year, CType(obj, clsBGC_TK01).SendersCreationDate, Now) < 50 Then
                            objExcelWorksheet.Cells(r, 2).Value = "Sender's Creation Date: " & Format(CType(obj, clsBGC_TK01).SendersCreationDate, "yyyy-MM-dd")
                        Else
                            objExcelWorksheet.Cells(r, 2).Value = "Sender's Creation Date: "
                        End If
                        r += 1
                        objExcelWorksheet.Cells(r, 2).Value = "Product: " & CType(obj, clsBGC_TK01).Product
                        r += 1
                        objExcelWorksheet.Cells(r, 2).Value = "Currency Code: " & CType(obj, clsBGC_TK01).CurrencyCode
                        r += 1
                        objExcelWorksheet.Cells(r, 2).Value = "Sender's Customer Number: " & CType(obj, clsBGC_TK01).SendersCustomerNumber
                        r += 1
                        objExcelWorksheet.Cells(r, 2).Value = "Sender's Bankgiro Number: " & CType(obj, clsBGC_TK01).SendersBankgiroNumber
                        r += 1

                    ElseIf TypeOf obj Is clsBGC_TK35 Then
                        r += 1
                        objExcelWorksheet.Cells(r, 2).Value = "Payment Record"
                        objExcelWorksheet.Cells(r, 2).Style.Font.Size = 14
                        objExcelWorksheet.Cells(r, 2).Style.Font.Bold = True
                        ' Shading starts at column 2 to match the indented payment header.
                        For c = 2 To lngMaxColumn
                            objExcelWorksheet.Cells(r, c).Style.Fill.PatternType = ExcelFillStyle.Solid
                            objExcelWorksheet.Cells(r, c).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        r += 1
                        objExcelWorksheet.Cells(r, 3).Value = "Salary Payday: " & CType(obj, clsBGC_TK35).SalaryPayDay
                        r += 1
                        objExcelWorksheet.Cells(r, 3).Value = "Payee's Account Number: " & CType(obj, clsBGC_TK35).PayeesAccountNumber
                        r += 1
                        objExcelWorksheet.Cells(r, 3).Value = "Amount: " & CType(obj, clsBGC_TK35).Amount
                        r += 1
                        objExcelWorksheet.Cells(r, 3).Value = "Employment Details: " & CType(obj, clsBGC_TK35).EmploymentDetails
                        r += 1
                        ' This branch has no closing increment, so r stays on this row. The next
                        ' block's leading increment places its header directly below, with no
                        ' blank row between.
                        objExcelWorksheet.Cells(r, 3).Value = "Payment Identification: " & CType(obj, clsBGC_TK35).PaymentIdentification
                    ElseIf TypeOf obj Is clsBGC_TK09 Then
                        r += 1
                        objExcelWorksheet.Cells(r, 1).Value = "Total Amount Record"
                        ' Unlike the other two headers, this header keeps the default font size.
                        objExcelWorksheet.Cells(r, 1).Style.Font.Bold = True
                        For c = 1 To lngMaxColumn
                            objExcelWorksheet.Cells(r, c).Style.Fill.PatternType = ExcelFillStyle.Solid
                            objExcelWorksheet.Cells(r, c).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        r += 1
                        objExcelWorksheet.Cells(r, 2).Value = "Total Amount: " & CType(obj, clsBGC_TK09).TotalAmount
                        r += 1
                        objExcelWorksheet.Cells(r, 2).Value = "Number of Payment Records: " & CType(obj, clsBGC_TK09).NumberOfPaymentRecords
                        r += 1

                    End If
                Next
                ' Save is reached only if the whole loop succeeds. It writes to the FileInfo path
                ' given to the package.
                xlPackage.Save()
            End Using

        Catch ex As Exception
            ' Only the exception message is logged. The caller is not told about the failure, and
            ' any earlier file at the output path has already been deleted.
            LogMessage(">>> ERROR in BGC_CreateReport_To_Salary: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
