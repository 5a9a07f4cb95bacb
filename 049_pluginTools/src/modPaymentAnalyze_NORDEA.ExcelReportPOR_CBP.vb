' Builds an Excel report, using EPPlus, of the parsed NORDEA records held in the shared collection
' gNORDEA, with one labelled block of rows per record. Records are walked in collection order, and
' each record type has its own branch that writes label-and-value text into column 2 or 3. A
' single running row index is shared by all branches, so the layout depends on the records
' arriving in sequence: header records, then each payment followed by its detail records, then the
' trailer. Failures are logged rather than raised, and the workbook is written only when the loop
' finishes.
Imports OfficeOpenXml.Style
Imports OfficeOpenXml
Imports System.IO

Partial Module modPaymentAnalyze_NORDEA

#Region "Reports"

    ''' <summary>
    ''' Writes the report to strOutputfile, replacing any existing file at that path. Only the
    ''' records in gNORDEA whose types are matched below produce rows. Records of any other type are
    ''' skipped silently and leave no row.
    ''' </summary>
    Private Sub FROM_NORDEA_CreateReport_POR_CBP(ByVal strOutputfile As String)
        Try

            ' The old file is deleted first because the ExcelPackage FileInfo constructor opens an
            ' existing workbook. Without this, the new sheet would be added to the old contents,
            ' and adding a sheet name that already exists would throw.
            If FileExists(strOutputfile) Then System.IO.File.Delete(strOutputfile)

            ' Nine is the width of the grey bands drawn across the header, payment and trailer
            ' rows. It affects only how far the shading reaches, not where any text is placed.
            Dim iNumberOfColumns As Integer = 9
            Using objExcelPackage As New ExcelPackage(New FileInfo(strOutputfile))

                ' The sheet name is fixed, so each run produces a workbook with exactly this one
                ' sheet.
                Dim objWorkSheet As ExcelWorksheet = objExcelPackage.Workbook.Worksheets.Add("FROM_NORDEA_REPORT_POR_CBP")
                ' EPPlus rows are 1-based. This index is the only cursor, and every branch below
                ' moves it forward; none moves it back.
                Dim iRowIndex As Integer = 1

                objWorkSheet.Cells(iRowIndex, 1).Value = "Payment Analyze - From NORDEA Incorrect Cross-border Payments Report"
                objWorkSheet.Cells(iRowIndex, 1).Style.Font.Size = 16
                objWorkSheet.Cells(iRowIndex, 1).Style.Font.Bold = True

                ' Leaves the cursor on row 2. The header branch increments again before writing,
                ' so with a header first the "Header" band lands on row 3 and row 2 stays blank.
                iRowIndex = iRowIndex + 1
                ' The record order in gNORDEA decides the row order. Detail records are printed
                ' under whichever payment block was started most recently.
                For Each clsFromNORDEA In gNORDEA

                    ' The header block has a 14-point band in column 1, three lines in column 2,
                    ' and then one extra increment. Trace: the band is on row 3, the fields on
                    ' rows 4 to 6, and the cursor ends on row 7, which is still empty.
                    If TypeOf clsFromNORDEA Is clsNORDEA_MH00 Then

                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 1).Value = "Header"
                        objWorkSheet.Cells(iRowIndex, 1).Style.Font.Size = 14
                        objWorkSheet.Cells(iRowIndex, 1).Style.Font.Bold = True

                        For iColumnIndex As Integer = 1 To iNumberOfColumns
                            objWorkSheet.Cells(iRowIndex, iColumnIndex).Style.Fill.PatternType = ExcelFillStyle.Solid
                            objWorkSheet.Cells(iRowIndex, iColumnIndex).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next iColumnIndex

                        iRowIndex = iRowIndex + 1
                        ' The account number is zero-filled to ten characters, so "12345" becomes
                        ' "0000012345". Values already ten or more characters long pass through
                        ' unchanged.
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Sender's Account Number: " & CType(clsFromNORDEA, clsNORDEA_MH00).SendersAccountNumber.PadLeft(10, "0"c)
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Currency For The Ordered Amount: " & CType(clsFromNORDEA, clsNORDEA_MH00).CurrencyOrderedAmount
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Currency Pocket For The Sender's Account: " & CType(clsFromNORDEA, clsNORDEA_MH00).CurrencyPocketSendersAccount
                        iRowIndex = iRowIndex + 1

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_MH10 Then

                        ' Unlike the other branches, this one writes at the current row before
                        ' advancing. It relies on the previous branch having left the cursor on an
                        ' unused row, as the header branch above does.
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Currency For The Ordered Amount: " & CType(clsFromNORDEA, clsNORDEA_MH10).CurrencyOrderedAmount
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Sender's Account Number (IBAN): " & CType(clsFromNORDEA, clsNORDEA_MH10).SendersAccountNumber
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Currency Pocket For The Sender's Account: " & CType(clsFromNORDEA, clsNORDEA_MH10).CurrencyPocketSendersAccount
                        iRowIndex = iRowIndex + 1

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_PI00_03 Then

                        ' A blank row is skipped before each payment. Its band covers columns 2 to
                        ' 9, indented one column from the header and trailer bands.
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Cross-border payment"
                        objWorkSheet.Cells(iRowIndex, 2).Style.Font.Bold = True

                        For iColumnIndex As Integer = 2 To iNumberOfColumns
                            objWorkSheet.Cells(iRowIndex, iColumnIndex).Style.Fill.PatternType = ExcelFillStyle.Solid
                            objWorkSheet.Cells(iRowIndex, iColumnIndex).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next iColumnIndex

                        iRowIndex = iRowIndex + 1
                        ' DateDiff with DateInterval.Year compares only the year numbers. A
                        ' booking date whose year is 50 or more below the current year prints as
                        ' an empty label. For example, the default date 0001-01-01 falls here,
                        ' while any recent or future date is formatted as yyyy-MM-dd.
                        If DateDiff(DateInterval.Year, CType(clsFromNORDEA, clsNORDEA_PI00_03).BookingDate, Now) < 50 Then
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Booking Date: " & Format(CType(clsFromNORDEA, clsNORDEA_PI00_03).BookingDate, "yyyy-MM-dd")
                        Else
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Booking Date: "
                        End If
                        iRowIndex = iRowIndex + 1
                        ' Amounts are joined into text, so the cells hold strings rather than
                        ' numbers. Their formatting follows the current culture's conversion of
                        ' the value to a string.
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Ordered Amount: " & CType(clsFromNORDEA, clsNORDEA_PI00_03).OrderedAmount
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Transfer Purpose: " & CType(clsFromNORDEA, clsNORDEA_PI00_03).TransferPurpose
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Payment Method: " & CType(clsFromNORDEA, clsNORDEA_PI00_03).PaymentMethod
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Currency for the Ordered Amount: " & CType(clsFromNORDEA, clsNORDEA_PI00_03).CurrencyOrderedAmount
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Charges: " & CType(clsFromNORDEA, clsNORDEA_PI00_03).Charges
                        iRowIndex = iRowIndex + 1
                        ' The payment branch ends with the cursor on its last written row. The
                        ' detail branches below therefore increment before writing, so each new
                        ' line goes to the next free row.
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Send in Currency: " & CType(clsFromNORDEA, clsNORDEA_PI00_03).SendInCurrency

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_BA00 Then

                        ' In VB, comparing a string with = treats Nothing and "" as equal. An
                        ' optional field that is either missing or empty therefore adds no row and
                        ' does not move the cursor.
                        If Not CType(clsFromNORDEA, clsNORDEA_BA00).SendersOwnNotes = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Sender's Own Notes: " & CType(clsFromNORDEA, clsNORDEA_BA00).SendersOwnNotes
                        End If
                        If Not CType(clsFromNORDEA, clsNORDEA_BA00).OwnReference = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Own Reference: " & CType(clsFromNORDEA, clsNORDEA_BA00).OwnReference
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_BE00 Then

                        ' Every field of this record is optional, so a record with all three empty
                        ' adds nothing to the sheet.
                        If Not CType(clsFromNORDEA, clsNORDEA_BE00).PaymentMethod = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Payment Method: " & CType(clsFromNORDEA, clsNORDEA_BE00).PaymentMethod
                        End If
                        If Not CType(clsFromNORDEA, clsNORDEA_BE00).SortingCode = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Sorting Code: " & CType(clsFromNORDEA, clsNORDEA_BE00).SortingCode
                        End If
                        If Not CType(clsFromNORDEA, clsNORDEA_BE00).BeneficiaryAccount = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Beneficiary's Account Number (or IBAN): " & CType(clsFromNORDEA, clsNORDEA_BE00).BeneficiaryAccount
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_BE01 Then

                        ' Beneficiary name and country code are always written, even when empty,
                        ' giving exactly two rows per record of this type.
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Beneficiary Name: " & CType(clsFromNORDEA, clsNORDEA_BE01).BeneficiaryName
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Country Code: " & CType(clsFromNORDEA, clsNORDEA_BE01).CountryCode

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_BE03 Then

                        ' The first address line is always written. The second line is added under
                        ' the same label only when it has content.
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Beneficiary Street Address: " & CType(clsFromNORDEA, clsNORDEA_BE03).BeneficiaryStreetAddress
                        If Not CType(clsFromNORDEA, clsNORDEA_BE03).BeneficiaryStreetAddressRow2 = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Beneficiary Street Address: " & CType(clsFromNORDEA, clsNORDEA_BE03).BeneficiaryStreetAddressRow2
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_BM99 Then

                        ' The first message line is unconditional, and the second appears only
                        ' when non-empty. Both use the same "Message" label.
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Message: " & CType(clsFromNORDEA, clsNORDEA_BM99).MessageRow1
                        If Not CType(clsFromNORDEA, clsNORDEA_BM99).MessageRow2 = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Message: " & CType(clsFromNORDEA, clsNORDEA_BM99).MessageRow2
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_IB01 Then

                        ' Each of the three bank fields is optional and takes its own row when
                        ' present. A record of this type adds between zero and three rows.
                        If Not CType(clsFromNORDEA, clsNORDEA_IB01).BIC = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "BIC (SWIFT Address): " & CType(clsFromNORDEA, clsNORDEA_IB01).BIC
                        End If
                        If Not CType(clsFromNORDEA, clsNORDEA_IB01).BeneficiaryBankName = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Beneficiary Bank's Name: " & CType(clsFromNORDEA, clsNORDEA_IB01).BeneficiaryBankName
                        End If
                        If Not CType(clsFromNORDEA, clsNORDEA_IB01).BankCode = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Bank Code: " & CType(clsFromNORDEA, clsNORDEA_IB01).BankCode
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_IB02 Then

                        If Not CType(clsFromNORDEA, clsNORDEA_IB02).LocationReceivingBank = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Location of the Receiving Bank: " & CType(clsFromNORDEA, clsNORDEA_IB02).LocationReceivingBank
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_IB03 Then

                        If Not CType(clsFromNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow1 = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Beneficiary Bank's Address: " & CType(clsFromNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow1
                        End If
                        If Not CType(clsFromNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow2 = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Beneficiary Bank's Address: " & CType(clsFromNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow2
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_CNDB Then

                        ' Reference and debit amount always take two rows. The own reference is
                        ' added as a third row only when it is present.
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Reference: " & CType(clsFromNORDEA, clsNORDEA_CNDB).Reference
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Debit Invoice Amount: " & CType(clsFromNORDEA, clsNORDEA_CNDB).DebitInvoiceAmount
                        If Not CType(clsFromNORDEA, clsNORDEA_CNDB).OwnReference = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Own Reference: " & CType(clsFromNORDEA, clsNORDEA_CNDB).OwnReference
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_CNKR Then

                        ' This mirrors the debit branch above, using the credit amount instead.
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Reference: " & CType(clsFromNORDEA, clsNORDEA_CNKR).Reference
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 3).Value = "Credit Invoice Amount: " & CType(clsFromNORDEA, clsNORDEA_CNKR).CreditInvoiceAmount
                        If Not CType(clsFromNORDEA, clsNORDEA_CNKR).OwnReference = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Own Reference: " & CType(clsFromNORDEA, clsNORDEA_CNKR).OwnReference
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_FE00 Then

                        ' Error code and message are each optional. When both are present, they
                        ' are printed on consecutive rows under the current payment.
                        If Not CType(clsFromNORDEA, clsNORDEA_FE00).ErrorCode = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Error Code: " & CType(clsFromNORDEA, clsNORDEA_FE00).ErrorCode
                        End If
                        If Not CType(clsFromNORDEA, clsNORDEA_FE00).ErrorMessage = vbNullString Then
                            iRowIndex = iRowIndex + 1
                            objWorkSheet.Cells(iRowIndex, 3).Value = "Error Message: " & CType(clsFromNORDEA, clsNORDEA_FE00).ErrorMessage
                        End If

                    ElseIf TypeOf clsFromNORDEA Is clsNORDEA_MT00 Then

                        ' The trailer band spans columns 1 to 9 like the header band. It is bold
                        ' but keeps the default font size, whereas the header uses 14 points.
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 1).Value = "Trailer"
                        objWorkSheet.Cells(iRowIndex, 1).Style.Font.Bold = True

                        For iColumnIndex As Integer = 1 To iNumberOfColumns
                            objWorkSheet.Cells(iRowIndex, iColumnIndex).Style.Fill.PatternType = ExcelFillStyle.Solid
                            objWorkSheet.Cells(iRowIndex, iColumnIndex).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next iColumnIndex

                        iRowIndex = iRowIndex + 1
                        ' The payment count and total are printed as carried by the trailer record
                        ' itself. They are not counted or summed from the payments written above.
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Number of Incorrect Payments: " & CType(clsFromNORDEA, clsNORDEA_MT00).NumberOfPayments
                        iRowIndex = iRowIndex + 1
                        objWorkSheet.Cells(iRowIndex, 2).Value = "Total Amount: " & CType(clsFromNORDEA, clsNORDEA_MT00).TotalAmount
                        ' This leaves the cursor on a blank row after the trailer, so a following
                        ' header branch would add one further blank row before its band.
                        iRowIndex = iRowIndex + 1

                    End If
                Next

                ' The file is written only here. An exception earlier in the loop skips Save, so
                ' no report is produced, and any previous file has already been deleted.
                objExcelPackage.Save()

            End Using

        Catch ex As Exception
            ' The exception is only logged, with its message, and not rethrown. The caller cannot
            ' tell from this method whether the report was written.
            LogMessage(">>> ERROR in FROM_NORDEA_CreateReport_POR_CBP: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

End Module
