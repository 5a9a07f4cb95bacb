' Builds an Excel report of salary payment data by walking the module-level collection gNORDEA in
' order and writing each record as labelled text rows on one worksheet. A single row cursor moves
' down the sheet, and each record kind writes its fields at a fixed column indent under a grey
' band. Salary records also feed a transaction count, a gross total and a paid total. These totals
' are written out only when a trailer record is reached. Any exception is caught and logged, so
' the caller gets no error back.
Option Strict Off
Option Explicit On

Imports System.IO
Imports OfficeOpenXml

Partial Module modPaymentAnalyze_NORDEA

    Private Sub TO_NORDEA_CreateReport_SALARY(strOutputfile As String)

        Try
            ' The old file is deleted first because an ExcelPackage opened on an existing file
            ' loads that workbook, and adding a worksheet with the same name would then throw.
            If FileExists(strOutputfile) Then
                Call File.Delete(strOutputfile)
            End If

            ' Sets the width of the grey bands: header and trailer bands cover columns 1 to 9, and
            ' salary bands cover columns 2 to 9.
            Dim iMaxNumberOfColumns As Integer = 9
            ' Both start at 0 and are never reset, so they total every salary record seen so far,
            ' even across several header and trailer groups.
            Dim dAmount, dPaidAmount As Double
            Dim iNoOfTransactions As Integer = 0

            Dim FromNordeaExcelFile As FileInfo = New FileInfo(strOutputfile)
            Using pck = New ExcelPackage(FromNordeaExcelFile)
                Dim oWSDetail As ExcelWorksheet = pck.Workbook.Worksheets.Add("FROM_NORDEA_REPORT_SALARY")
                ' This is the only row cursor. Every branch must advance it after writing a field,
                ' or the next field overwrites that cell.
                Dim iRow As Integer = 1
                oWSDetail.Cells(iRow, 1).Value = "Payment Analyze - To Nordea Salary"
                oWSDetail.Cells(iRow, 1).Style.Font.Size = 16
                oWSDetail.Cells(iRow, 1).Style.Font.Bold = True
                iRow += 1
                ' Sheet order follows the collection order. A record of any other type is skipped
                ' without writing a row.
                For Each o In gNORDEA
                    'Header
                    If TypeOf o Is clsNORDEA_I00 Then
                        ' Advancing before writing leaves a blank row above each header.
                        iRow += 1
                        oWSDetail.Cells(iRow, 1).Value = "Header"
                        oWSDetail.Cells(iRow, 1).Style.Font.Size = 14
                        oWSDetail.Cells(iRow, 1).Style.Font.Bold = True
                        For y As Integer = 1 To iMaxNumberOfColumns
                            oWSDetail.Cells(iRow, y).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWSDetail.Cells(iRow, y).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow += 1
                        oWSDetail.Cells(iRow, 2).Value = "Supplier Number: " & CType(o, clsNORDEA_I00).SupplierNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 2).Value = "Serial Number: " & CType(o, clsNORDEA_I00).SerialNumber
                        iRow += 1
                    ElseIf TypeOf o Is clsNORDEA_L10 Then
                        ' Leaves a blank row between salary blocks. Starting the band at column 2
                        ' indents it under the header.
                        iRow += 1
                        oWSDetail.Cells(iRow, 2).Value = "Salary"
                        oWSDetail.Cells(iRow, 2).Style.Font.Bold = True
                        For y As Integer = 2 To iMaxNumberOfColumns
                            oWSDetail.Cells(iRow, y).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWSDetail.Cells(iRow, y).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Employer Identification Number: " & CType(o, clsNORDEA_L10).EmployerIdentificationNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Serial Number: " & CType(o, clsNORDEA_L10).SerialNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Personal Identity Number: " & CType(o, clsNORDEA_L10).PersonalIdentityNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Employee Number: " & CType(o, clsNORDEA_L10).EmployeeNumber
                        iRow += 1

                        ' The count goes up before the amount is parsed, but a parse failure
                        ' aborts the whole report anyway, so no count is ever saved without its
                        ' amount.
                        iNoOfTransactions += 1
                        ' The comma is swapped for the current culture's decimal separator, so
                        ' "1234,50" becomes "1234.50" under en-US and adds 1234.5. Null, empty or
                        ' non-numeric text makes this throw, which jumps to the catch and skips
                        ' the save.
                        dAmount = dAmount + Double.Parse(CType(o, clsNORDEA_L10).GrossSalary.Replace(",", Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator))
                        ' The raw text is written, not the parsed number.
                        oWSDetail.Cells(iRow, 3).Value = "Gross Salary: " & CType(o, clsNORDEA_L10).GrossSalary
                        iRow += 1
                        Dim sAmountPaid As String = CType(o, clsNORDEA_L10).AmountPaid
                        Dim dPaidValue As Double = 0
                        ' Unlike gross salary, a paid amount that is null, empty or unparseable
                        ' adds 0 and does not stop the report. For example, "abc" leaves
                        ' dPaidAmount unchanged.
                        If Double.TryParse(If(sAmountPaid, "").Replace(",", Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator), dPaidValue) Then
                            dPaidAmount = dPaidAmount + dPaidValue
                        End If
                        oWSDetail.Cells(iRow, 3).Value = "Amount Paid: " & CType(o, clsNORDEA_L10).AmountPaid
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Deduction Founding: " & CType(o, clsNORDEA_L10).DeductionFounding
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Textcode: " & CType(o, clsNORDEA_L10).Textcode
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Payment Day: " & CType(o, clsNORDEA_L10).PaymentDay
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Currency: " & CType(o, clsNORDEA_L10).Currency
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Payslip: " & CType(o, clsNORDEA_L10).Payslip

                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Type: " & CType(o, clsNORDEA_L10).Type
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Employee Type: " & CType(o, clsNORDEA_L10).EmployeeType
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "C/O Address: " & CType(o, clsNORDEA_L10).coAddress
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Address1: " & CType(o, clsNORDEA_L10).Address1
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Address2: " & CType(o, clsNORDEA_L10).Address2
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "ZipCode: " & CType(o, clsNORDEA_L10).ZipCode
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Place: " & CType(o, clsNORDEA_L10).Place
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Country Code: " & CType(o, clsNORDEA_L10).CountryCode
                        iRow += 1

                    ElseIf TypeOf o Is clsNORDEA_U00 Then

                        ' Employee records get no blank row or band, so their fields continue at
                        ' column 3 directly below the preceding block.
                        oWSDetail.Cells(iRow, 3).Value = "Employer Number: " & CType(o, clsNORDEA_U00).EmployerNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Serial Number: " & CType(o, clsNORDEA_U00).SerialNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Personal Identity Number: " & CType(o, clsNORDEA_U00).PersonalIdentityNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Employee Number: " & CType(o, clsNORDEA_U00).EmployeeNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Employee Number 2: " & CType(o, clsNORDEA_U00).EmployeeNumber2
                        iRow += 1
                        ' With Option Strict Off, the concatenation converts this value to text,
                        ' whatever its type.
                        oWSDetail.Cells(iRow, 3).Value = "New: " & CType(o, clsNORDEA_U00).isNew
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Employee Name: " & CType(o, clsNORDEA_U00).EmployeeName
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "C/O Address: " & CType(o, clsNORDEA_U00).coAddress
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Address1: " & CType(o, clsNORDEA_U00).Address1
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Address2: " & CType(o, clsNORDEA_U00).Address2
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "ZipCode: " & CType(o, clsNORDEA_U00).ZipCode
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Place: " & CType(o, clsNORDEA_U00).Place
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "CountryCode: " & CType(o, clsNORDEA_U00).CountryCode
                        iRow += 1
                        oWSDetail.Cells(iRow, 3).Value = "Account: " & CType(o, clsNORDEA_U00).Account
                        iRow += 1
                    ElseIf TypeOf o Is clsNORDEA_S99 Then

                        ' The trailer label goes on the current row, with no blank row above it.
                        oWSDetail.Cells(iRow, 1).Value = "Trailer"
                        oWSDetail.Cells(iRow, 1).Style.Font.Bold = True
                        For y As Integer = 1 To iMaxNumberOfColumns
                            oWSDetail.Cells(iRow, y).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            oWSDetail.Cells(iRow, y).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow += 1
                        oWSDetail.Cells(iRow, 2).Value = "Supplier Number: " & CType(o, clsNORDEA_S99).SupplierNumber
                        iRow += 1
                        oWSDetail.Cells(iRow, 2).Value = "Serial Number: " & CType(o, clsNORDEA_S99).SerialNumber
                        iRow += 1
                        ' The count and totals come from the accumulated salary rows, not from
                        ' fields of the trailer record. Because they are never reset, a second
                        ' trailer shows running totals.
                        oWSDetail.Cells(iRow, 2).Value = "Number of Payments: " & iNoOfTransactions.ToString
                        iRow += 1
                        ' "N2" gives two decimals with group separators in the current culture,
                        ' e.g. 1234.5 becomes "1,234.50" under en-US.
                        oWSDetail.Cells(iRow, 2).Value = "Total Gross Amount: " & Format(dAmount, "N2")
                        iRow += 1
                        oWSDetail.Cells(iRow, 2).Value = "Total Paid Amount: " & Format(dPaidAmount, "N2")
                        iRow += 1
                    End If
                Next o

                ' Saving is reached only if nothing threw. On failure, the earlier delete has
                ' already removed any old file and no new workbook is written.
                pck.Save()
            End Using
        Catch ex As Exception
            ' The error is only logged and the method returns normally, so callers cannot tell
            ' that the report is missing.
            LogMessage(">>> ERROR in TO_NORDEA_CreateReport_SALARY: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub


End Module
