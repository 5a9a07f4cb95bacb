' Builds an Excel report from the record objects in gNORDEA, writing one labelled block of rows
' per record onto a single worksheet. The single method walks the collection in order and chooses
' a layout from each record's runtime type. Header and trailer records get gray band rows and sit
' in column 2. Debiting records get a band that starts in column 2, and their detail lines are
' indented to column 3. The running row counter iRowExcel is the only layout state, and each
' branch advances it so blocks stack without overwriting one another. Exceptions are logged
' through LogMessage and not rethrown, so the caller gets no error signal beyond the log.
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Module modPaymentAnalyze_NORDEA

#Region "Deklarasjoner"

#End Region

#Region "PROTECTED FUNCTIONS"

#Region "XML REPORT"

#End Region

#Region "PRIVATE FUNCTIONS"

#Region "FROM_NORDEA_CreateReport_DA1_CBP"

    ''' <summary>
    ''' Writes the report to strOutputfile, replacing any file already at that path. Row content and
    ''' order come entirely from the contents and order of gNORDEA at the time of the call.
    ''' </summary>
    Private Sub FROM_NORDEA_CreateReport_DA1_CBP(strOutputfile As String)

        Try

            ' Without this delete, ExcelPackage would open the existing workbook, and adding a
            ' worksheet with a name it already holds throws.
            If FileExists(strOutputfile) = True Then
                System.IO.File.Delete(strOutputfile)
            End If

            ' Despite its name, this value is used only as the last column of the gray fill bands.
            ' Header and trailer bands span columns 1 to 9, and debiting-record bands span columns
            ' 2 to 9.
            Dim intNumberOfSheets = 9

            ' The Using block disposes the package. Save must be called inside the block, before
            ' disposal.
            Using xlp As ExcelPackage = New ExcelPackage(New FileInfo(strOutputfile))

                Dim xlsWorksheet As ExcelWorksheet = xlp.Workbook.Worksheets.Add("FROM_NORDEA_REPORT_DA1_CBP")
                ' EPPlus cell indexes are 1-based, so row 1 holds the title.
                Dim iRowExcel As Integer = 1

                xlsWorksheet.Cells(iRowExcel, 1).Value = "Payment Analyze - From NORDEA Debit Advice for Cross-border Payments Report"
                xlsWorksheet.Cells(iRowExcel, 1).Style.Font.Size = 16
                xlsWorksheet.Cells(iRowExcel, 1).Style.Font.Bold = True

                ' With the counter at 2, a leading header record increments again before writing
                ' "Header". Row 2 is therefore left blank as a spacer under the title.
                iRowExcel = iRowExcel + 1

                ' Records appear in the sheet in collection order. Objects of any type not tested
                ' below match no branch, are skipped, and use no rows.
                For Each oNORDEA As Object In gNORDEA

                    If TypeOf oNORDEA Is clsNORDEA_MH01 Then
                        ' Leaves one empty row before each header band.
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 1).Value = "Header"
                        xlsWorksheet.Cells(iRowExcel, 1).Style.Font.Size = 14
                        xlsWorksheet.Cells(iRowExcel, 1).Style.Font.Bold = True
                        For iColumn As Integer = 1 To intNumberOfSheets
                            xlsWorksheet.Cells(iRowExcel, iColumn).Style.Fill.PatternType = ExcelFillStyle.Solid
                            xlsWorksheet.Cells(iRowExcel, iColumn).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRowExcel = iRowExcel + 1
                        ' PadLeft adds leading zeros up to 10 characters, so "12345" becomes
                        ' "0000012345". Values already 10 or more characters long are left
                        ' unchanged.
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Sender's Corporate Id Number: " & CType(oNORDEA, clsNORDEA_MH01).PaymentSendersCorporateIdNumber.PadLeft(10, "0"c)
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Sender's Account Number: " & CType(oNORDEA, clsNORDEA_MH01).SendersAccountNumber.PadLeft(10, "0"c)
                        iRowExcel = iRowExcel + 1
                        ' DateDiff with DateInterval.Year counts calendar-year boundaries. An
                        ' unset Date (year 1) gives a difference of about 2000, so only the label
                        ' is written. A future date gives a negative difference and is still
                        ' printed.
                        If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_MH01).BookingDate, Now) < 50 Then
                            xlsWorksheet.Cells(iRowExcel, 2).Value = "Booking Date: " & Format(CType(oNORDEA, clsNORDEA_MH01).BookingDate, "yyyy-MM-dd")
                        Else
                            xlsWorksheet.Cells(iRowExcel, 2).Value = "Booking Date: "
                        End If
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Currency Pocket For The Sender's Account: " & CType(oNORDEA, clsNORDEA_MH01).CurrencyPocketSendersAccount
                        iRowExcel = iRowExcel + 1

                    ElseIf TypeOf oNORDEA Is clsNORDEA_MH10 Then
                        ' This branch adds no spacer row and no band, so its lines continue on the
                        ' current row after whatever record came before. The account number is
                        ' written without padding.
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Sender's Corporate Id Number: " & CType(oNORDEA, clsNORDEA_MH10).SendersCorporateIdNumber.PadLeft(10, "0"c)
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Sender's Account Number (IBAN): " & CType(oNORDEA, clsNORDEA_MH10).SendersAccountNumber
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Currency Pocket For The Sender's Account: " & CType(oNORDEA, clsNORDEA_MH10).CurrencyPocketSendersAccount
                        iRowExcel = iRowExcel + 1
                        If DateDiff(DateInterval.Year, CType(oNORDEA, clsNORDEA_MH10).BookingDate, Now) < 50 Then
                            xlsWorksheet.Cells(iRowExcel, 2).Value = "Booking Date: " & Format(CType(oNORDEA, clsNORDEA_MH10).BookingDate, "yyyy-MM-dd")
                        Else
                            xlsWorksheet.Cells(iRowExcel, 2).Value = "Booking Date: "
                        End If
                        iRowExcel = iRowExcel + 1

                    ElseIf TypeOf oNORDEA Is clsNORDEA_DR00 Then
                        ' Adds a spacer row, then a band from column 2 to set the debiting record
                        ' apart from the header fields above it.
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Debiting record"
                        xlsWorksheet.Cells(iRowExcel, 2).Style.Font.Bold = True
                        For iColumn As Integer = 2 To intNumberOfSheets
                            xlsWorksheet.Cells(iRowExcel, iColumn).Style.Fill.PatternType = ExcelFillStyle.Solid
                            xlsWorksheet.Cells(iRowExcel, iColumn).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRowExcel = iRowExcel + 1
                        ' Concatenating with & turns each cell into text, whatever the property's
                        ' type. Excel will not treat these amounts as numbers for sums or sorting.
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Debited Amount in the Account's/Pocket's Currency: " & CType(oNORDEA, clsNORDEA_DR00).DebitedAmount
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Bank's Internal Reference: " & CType(oNORDEA, clsNORDEA_DR00).BankInternalReference
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Payment Method: " & CType(oNORDEA, clsNORDEA_DR00).PaymentMethod
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Transfer Purpose: " & CType(oNORDEA, clsNORDEA_DR00).TransferPurpose
                        iRowExcel = iRowExcel + 1
                        ' The counter is not advanced after Charges. Every detail branch that
                        ' follows increments before it writes, so this row is not reused by them.
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Charges: " & CType(oNORDEA, clsNORDEA_DR00).Charges

                    ElseIf TypeOf oNORDEA Is clsNORDEA_DR01 Then
                        iRowExcel = iRowExcel + 1
                        ' DR01 lines continue directly under the preceding debiting block with no
                        ' band, because this branch starts at the next row.
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Credited/Ordered Amount: " & CType(oNORDEA, clsNORDEA_DR01).OrderedAmount
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Currenecy Rate: " & CType(oNORDEA, clsNORDEA_DR01).ExchangeRate
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Currency for the Credited/Ordered Amount: " & CType(oNORDEA, clsNORDEA_DR01).CurrencyOrderedAmount

                    ElseIf TypeOf oNORDEA Is clsNORDEA_BA00 Then
                        ' Empty optional fields are skipped entirely, including their row
                        ' increment, so no blank rows are left for missing values.
                        If CType(oNORDEA, clsNORDEA_BA00).SendersOwnNotes <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Sender's Own Notes: " & CType(oNORDEA, clsNORDEA_BA00).SendersOwnNotes
                        End If
                        If CType(oNORDEA, clsNORDEA_BA00).OwnReference <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Own Reference: " & CType(oNORDEA, clsNORDEA_BA00).OwnReference
                        End If

                    ElseIf TypeOf oNORDEA Is clsNORDEA_BE00 Then
                        ' Each of the three fields is tested on its own. Any subset of them may
                        ' appear, in this fixed order.
                        If CType(oNORDEA, clsNORDEA_BE00).PaymentMethod <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Payment Method: " & CType(oNORDEA, clsNORDEA_BE00).PaymentMethod
                        End If
                        If CType(oNORDEA, clsNORDEA_BE00).BIC <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "BIC (SWIFT Address): " & CType(oNORDEA, clsNORDEA_BE00).BIC
                        End If
                        If CType(oNORDEA, clsNORDEA_BE00).BeneficiaryAccount <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Beneficiary's Account Number: " & CType(oNORDEA, clsNORDEA_BE00).BeneficiaryAccount
                        End If

                    ElseIf TypeOf oNORDEA Is clsNORDEA_BE01 Then
                        iRowExcel = iRowExcel + 1
                        ' The name and country code are always written, even when empty. This
                        ' differs from the optional fields in the neighbouring branches.
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Beneficiary Name: " & CType(oNORDEA, clsNORDEA_BE01).BeneficiaryName
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Country Code: " & CType(oNORDEA, clsNORDEA_BE01).CountryCode

                    ElseIf TypeOf oNORDEA Is clsNORDEA_IB01 Then
                        ' As in BE00, each bank field is optional and appears only if non-empty.
                        If CType(oNORDEA, clsNORDEA_IB01).BIC <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "BIC (SWIFT Address): " & CType(oNORDEA, clsNORDEA_IB01).BIC
                        End If
                        If CType(oNORDEA, clsNORDEA_IB01).BeneficiaryBankName <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Beneficiary Bank's Name: " & CType(oNORDEA, clsNORDEA_IB01).BeneficiaryBankName
                        End If
                        If CType(oNORDEA, clsNORDEA_IB01).BankCode <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Bank Code: " & CType(oNORDEA, clsNORDEA_IB01).BankCode
                        End If

                    ElseIf TypeOf oNORDEA Is clsNORDEA_IB02 Then
                        ' Only one optional field, so this record adds either zero rows or one
                        ' row.
                        If CType(oNORDEA, clsNORDEA_IB02).LocationReceivingBank <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Location of the Receiving Bank: " & CType(oNORDEA, clsNORDEA_IB02).LocationReceivingBank
                        End If

                    ElseIf TypeOf oNORDEA Is clsNORDEA_IB03 Then
                        ' Both address lines share the same label. When both are present, they
                        ' appear as two consecutive rows with identical captions.
                        If CType(oNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow1 <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Address to the Receiving Bank: " & CType(oNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow1
                        End If
                        If CType(oNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow2 <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Address to the Receiving Bank: " & CType(oNORDEA, clsNORDEA_IB03).BeneficiaryBankAddressRow2
                        End If

                    ElseIf TypeOf oNORDEA Is clsNORDEA_CNDB Then
                        ' Reference and amount are always written, and Own Reference is added only
                        ' when it is non-empty. The CNKR branch below follows the same pattern
                        ' with the credit amount.
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Reference: " & CType(oNORDEA, clsNORDEA_CNDB).Reference
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Debit Invoice Amount: " & CType(oNORDEA, clsNORDEA_CNDB).DebitInvoiceAmount
                        If CType(oNORDEA, clsNORDEA_CNDB).OwnReference <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Own Reference: " & CType(oNORDEA, clsNORDEA_CNDB).OwnReference
                        End If

                    ElseIf TypeOf oNORDEA Is clsNORDEA_CNKR Then
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Reference: " & CType(oNORDEA, clsNORDEA_CNKR).Reference
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 3).Value = "Credit Invoice Amount: " & CType(oNORDEA, clsNORDEA_CNKR).CreditInvoiceAmount
                        If CType(oNORDEA, clsNORDEA_CNKR).OwnReference <> "" Then
                            iRowExcel = iRowExcel + 1
                            xlsWorksheet.Cells(iRowExcel, 3).Value = "Own Reference: " & CType(oNORDEA, clsNORDEA_CNKR).OwnReference
                        End If

                    ElseIf TypeOf oNORDEA Is clsNORDEA_MT00 Then
                        ' Leaves a spacer row, then draws a full-width band from column 1 to 9,
                        ' matching the header band so the trailer closes the block visually.
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 1).Value = "Trailer"
                        xlsWorksheet.Cells(iRowExcel, 1).Style.Font.Bold = True
                        For iColumn As Integer = 1 To intNumberOfSheets
                            xlsWorksheet.Cells(iRowExcel, iColumn).Style.Fill.PatternType = ExcelFillStyle.Solid
                            xlsWorksheet.Cells(iRowExcel, iColumn).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRowExcel = iRowExcel + 1
                        ' NumberOfPayments and TotalAmount are shown as read from the record. They
                        ' are not checked against the debiting records written above.
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Number of Payments: " & CType(oNORDEA, clsNORDEA_MT00).NumberOfPayments
                        iRowExcel = iRowExcel + 1
                        xlsWorksheet.Cells(iRowExcel, 2).Value = "Total Amount: " & CType(oNORDEA, clsNORDEA_MT00).TotalAmount
                        ' Leaves the counter on an unused row, so a following header record only
                        ' adds its own single spacer row.
                        iRowExcel = iRowExcel + 1
                    End If
                Next

                ' Save is the only write to disk. Because the old file was already deleted, an
                ' exception before this point leaves no file at the path.
                xlp.Save()
            End Using

        Catch ex As Exception
            ' Only the exception message is logged, not the stack trace or which record was being
            ' written. The partly built workbook is discarded when the Using block exits.
            LogMessage(">>> ERROR in FROM_NORDEA_CreateReport_DA1_CBP: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

#End Region

#End Region

#End Region


End Module
