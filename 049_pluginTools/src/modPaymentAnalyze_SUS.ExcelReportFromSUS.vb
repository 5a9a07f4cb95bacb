' Builds a one-sheet Excel workbook with EPPlus that lists every record in gFromSUS as its own
' block of rows under a title row. Each record is tested against clsSUS_01, clsSUS_02 and
' clsSUS_03, and the first type it matches sets the heading text and the fields it writes. A
' shaded heading row is followed by one "label: value" row per field in column B. A single row
' counter, iRow, carries the position from one block to the next, and any exception is logged
' instead of being passed to the caller.
Imports pluginTools.modCommon
Imports OfficeOpenXml

Partial Module modPaymentAnalyze_SUS

    'Global variables


#Region "CreateReport"


    ''' <summary>
    ''' strOutputfile is the target path, and strType appears only in the title text. For example,
    ''' strType "Monthly" gives the title "Payment Analyze - Monthly Report".
    ''' </summary>
    Private Sub FROM_SUS_CreateReport(strOutputfile As String, strType As String)

        Try

            ' Any old file is removed first so that the ExcelPackage opened below starts from an
            ' empty workbook rather than the previous file's contents.
            If FileExists(strOutputfile) Then
                System.IO.File.Delete(strOutputfile)
            End If

            ' This is the number of columns, A through I, that are filled grey on each block
            ' heading row so the band spans the report width.
            Dim iLengthTab As Integer = 9

            ' Nothing reaches disk until excApp.Save near the end. The Using block disposes the
            ' package even when an exception leaves it early.
            Using excApp As ExcelPackage = New ExcelPackage(New System.IO.FileInfo(strOutputfile))

                Dim ws As ExcelWorksheet
                ws = excApp.Workbook.Worksheets.Add("FROM_SUS_REPORT")

                ' iRow always points at the next row to write. The title takes row 1, so iRow is 2
                ' when the loop starts.
                Dim iRow As Integer = 1
                ws.Cells(iRow, 1).Value = "Payment Analyze - " & strType & " Report"
                ws.Cells(iRow, 1).Style.Font.Size = 16
                ws.Cells(iRow, 1).Style.Font.Bold = True
                iRow += 1

                ' A record that matches none of the three types writes nothing and leaves iRow
                ' unchanged. An empty gFromSUS produces a sheet with only the title row.
                For Each objSUS In gFromSUS

                    ' Only the first matching branch runs for a record. Every DirectCast inside a
                    ' branch uses the type that was just tested.
                    If TypeOf (objSUS) Is clsSUS_01 Then

                        ' Incrementing before the heading leaves a blank spacer row. For the first
                        ' record, row 2 stays empty and the heading lands in row 3.
                        iRow += 1
                        ws.Cells(iRow, 1).Value = "Feedback of non-redeemed SPU"
                        ws.Cells(iRow, 1).Style.Font.Size = 14
                        ws.Cells(iRow, 1).Style.Font.Bold = True
                        ' Only the heading row is shaded. Detail rows keep the default fill.
                        For i As Integer = 1 To iLengthTab
                            ws.Cells(iRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            ws.Cells(iRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        ' From here on, each field is written at iRow and then iRow is advanced,
                        ' so after the block iRow points at the first free row. This block always
                        ' has 11 detail rows, 13 rows including the spacer and heading.
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Agreement number: " & DirectCast(objSUS, clsSUS_01).AgreementNo
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "ID payment: " & DirectCast(objSUS, clsSUS_01).IDpayment
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Amount paid: " & DirectCast(objSUS, clsSUS_01).AmountPaid
                        iRow += 1
                        ' DateDiff counts whole years from DateRun to Now. A date 50 or more years
                        ' in the past, such as an unassigned Date whose default is year 1, prints
                        ' the label with no value. A future date gives a negative difference and
                        ' is still printed.
                        If DateDiff(DateInterval.Year, DirectCast(objSUS, clsSUS_01).DateRun, Now) < 50 Then
                            ws.Cells(iRow, 2).Value = "Date run: " & Format(DirectCast(objSUS, clsSUS_01).DateRun, "yyyy-MM-dd")
                        Else
                            ' The empty label row is still written and counted, so the block
                            ' length does not depend on the date.
                            ws.Cells(iRow, 2).Value = "Date run: "
                        End If
                        iRow += 1
                        If DateDiff(DateInterval.Year, DirectCast(objSUS, clsSUS_01).DatePayment, Now) < 50 Then
                            ws.Cells(iRow, 2).Value = "Date payment: " & Format(DirectCast(objSUS, clsSUS_01).DatePayment, "yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 2).Value = "Date payment: "
                        End If
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Name client: " & DirectCast(objSUS, clsSUS_01).NameClient
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Client number: " & DirectCast(objSUS, clsSUS_01).ClientNumber
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Code cause: " & DirectCast(objSUS, clsSUS_01).CodeCause
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "SPU ID: " & DirectCast(objSUS, clsSUS_01).SPU_ID
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Client ID del system: " & DirectCast(objSUS, clsSUS_01).ClientIDdelsystem
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Distribution code-1: " & DirectCast(objSUS, clsSUS_01).DistributionCode1
                        iRow += 1

                    ElseIf TypeOf (objSUS) Is clsSUS_02 Then

                        ' The block has 13 fixed detail rows plus up to three optional ones (code
                        ' account, date stop, amount deduction), so it spans 13 to 16 detail rows.
                        iRow += 1
                        ws.Cells(iRow, 1).Value = "Feedback of payment"
                        ws.Cells(iRow, 1).Style.Font.Size = 14
                        ws.Cells(iRow, 1).Style.Font.Bold = True
                        For i As Integer = 1 To iLengthTab
                            ws.Cells(iRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            ws.Cells(iRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Agreement number: " & DirectCast(objSUS, clsSUS_02).AgreementNo
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "ID payment: " & DirectCast(objSUS, clsSUS_02).IDpayment
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Amount paid: " & DirectCast(objSUS, clsSUS_02).AmountPaid
                        iRow += 1
                        If DateDiff(DateInterval.Year, DirectCast(objSUS, clsSUS_02).DateRun, Now) < 50 Then
                            ws.Cells(iRow, 2).Value = "Date run: " & Format(DirectCast(objSUS, clsSUS_02).DateRun, "yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 2).Value = "Date run: "
                        End If
                        iRow += 1
                        If DateDiff(DateInterval.Year, DirectCast(objSUS, clsSUS_02).DatePayment, Now) < 50 Then
                            ws.Cells(iRow, 2).Value = "Date payment: " & Format(DirectCast(objSUS, clsSUS_02).DatePayment, "yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 2).Value = "Date payment: "
                        End If
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Payment method: " & DirectCast(objSUS, clsSUS_02).PaymentMethod
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Clear no: " & DirectCast(objSUS, clsSUS_02).ClearNo
                        iRow += 1
                        ' The row is written only when CodeAccount contains non-blank text. The
                        ' increment sits inside the If, so a skipped field leaves no gap.
                        If DirectCast(objSUS, clsSUS_02).CodeAccount.Trim <> "" Then
                            ws.Cells(iRow, 2).Value = "Code account: " & DirectCast(objSUS, clsSUS_02).CodeAccount
                            iRow += 1
                        End If
                        ws.Cells(iRow, 2).Value = "Payment type: " & DirectCast(objSUS, clsSUS_02).PaymentType
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Bank name: " & DirectCast(objSUS, clsSUS_02).BankName
                        iRow += 1
                        ' Unlike the run and payment dates, an old or unset DateStop drops the row
                        ' entirely rather than printing an empty label.
                        If DateDiff(DateInterval.Year, DirectCast(objSUS, clsSUS_02).DateStop, Now) < 50 Then
                            ws.Cells(iRow, 2).Value = "Date stop: " & Format(DirectCast(objSUS, clsSUS_02).DateStop, "yyyy-MM-dd")
                            iRow += 1
                        End If
                        ws.Cells(iRow, 2).Value = "Name client: " & DirectCast(objSUS, clsSUS_02).NameClient
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Client number: " & DirectCast(objSUS, clsSUS_02).ClientNumber
                        iRow += 1
                        ' The comparison has no Trim, so a whitespace-only value still prints. In
                        ' VB string comparison Nothing equals "", so a Nothing value is skipped.
                        If DirectCast(objSUS, clsSUS_02).AmountDeduction <> "" Then
                            ws.Cells(iRow, 2).Value = "Amount deduction: " & DirectCast(objSUS, clsSUS_02).AmountDeduction
                            iRow += 1
                        End If
                        ws.Cells(iRow, 2).Value = "Client ID del system: " & DirectCast(objSUS, clsSUS_02).ClientIDdelsystem
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Distribution code-1: " & DirectCast(objSUS, clsSUS_02).DistributionCode1
                        iRow += 1

                    ElseIf TypeOf (objSUS) Is clsSUS_03 Then

                        ' The block has 17 fixed detail rows plus optional code account and amount
                        ' deduction rows, so it spans 17 to 19 detail rows.
                        iRow += 1
                        ws.Cells(iRow, 1).Value = "Feedback of rejected payment"
                        ws.Cells(iRow, 1).Style.Font.Size = 14
                        ws.Cells(iRow, 1).Style.Font.Bold = True
                        For i As Integer = 1 To iLengthTab
                            ws.Cells(iRow, i).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            ws.Cells(iRow, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Agreement number: " & DirectCast(objSUS, clsSUS_03).AgreementNo
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "ID payment: " & DirectCast(objSUS, clsSUS_03).IDpayment
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Amount paid: " & DirectCast(objSUS, clsSUS_03).AmountPaid
                        iRow += 1
                        If DateDiff(DateInterval.Year, DirectCast(objSUS, clsSUS_03).DateRun, Now) < 50 Then
                            ws.Cells(iRow, 2).Value = "Date run: " & Format(DirectCast(objSUS, clsSUS_03).DateRun, "yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 2).Value = "Date run: "
                        End If
                        iRow += 1
                        If DateDiff(DateInterval.Year, DirectCast(objSUS, clsSUS_03).DatePayment, Now) < 50 Then
                            ws.Cells(iRow, 2).Value = "Date payment: " & Format(DirectCast(objSUS, clsSUS_03).DatePayment, "yyyy-MM-dd")
                        Else
                            ws.Cells(iRow, 2).Value = "Date payment: "
                        End If
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Payment method: " & DirectCast(objSUS, clsSUS_03).PaymentMethod
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Clear no: " & DirectCast(objSUS, clsSUS_03).ClearNo
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Account number: " & DirectCast(objSUS, clsSUS_03).AccountNumber
                        iRow += 1
                        ' This follows the same rule as the clsSUS_02 branch: blank or
                        ' whitespace-only values write no row and do not advance iRow.
                        If DirectCast(objSUS, clsSUS_03).CodeAccount.Trim <> "" Then
                            ws.Cells(iRow, 2).Value = "Code account: " & DirectCast(objSUS, clsSUS_03).CodeAccount
                            iRow += 1
                        End If
                        ws.Cells(iRow, 2).Value = "Payment type: " & DirectCast(objSUS, clsSUS_03).PaymentType
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Total received: " & DirectCast(objSUS, clsSUS_03).TotalReceived
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Total paid: " & DirectCast(objSUS, clsSUS_03).TotalPaid
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Name client: " & DirectCast(objSUS, clsSUS_03).NameClient
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Client number: " & DirectCast(objSUS, clsSUS_03).ClientNumber
                        iRow += 1
                        ' As in clsSUS_02, only an exact empty string or Nothing suppresses this
                        ' row.
                        If DirectCast(objSUS, clsSUS_03).AmountDeduction <> "" Then
                            ws.Cells(iRow, 2).Value = "Amount deduction: " & DirectCast(objSUS, clsSUS_03).AmountDeduction
                            iRow += 1
                        End If
                        ' Code adjust and error code are written unconditionally, even when empty.
                        ' They appear only for this record type.
                        ws.Cells(iRow, 2).Value = "Code adjust: " & DirectCast(objSUS, clsSUS_03).CodeAdjust
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Error code: " & DirectCast(objSUS, clsSUS_03).ErrorCode
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Client ID del system: " & DirectCast(objSUS, clsSUS_03).ClientIDdelsystem
                        iRow += 1
                        ws.Cells(iRow, 2).Value = "Distribution code-1: " & DirectCast(objSUS, clsSUS_03).DistributionCode1
                        iRow += 1

                    End If

                Next

                ' Save is the step that writes the workbook to strOutputfile. An exception
                ' anywhere above jumps past it to the Catch.
                excApp.Save()

            End Using

        Catch ex As Exception

            ' The Sub returns normally after logging, so the caller gets no error signal beyond
            ' the log entry.
            LogMessage(">>> ERROR in FROM_SUS_CreateReport: " & ex.Message, LogMessageEnum.eError, True)

        End Try

    End Sub

#End Region

End Module
