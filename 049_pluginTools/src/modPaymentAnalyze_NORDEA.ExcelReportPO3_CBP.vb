' Builds an Excel report of cross-border payments from the records held in gNORDEA, using the
' EPPlus package (OfficeOpenXml). A single method walks gNORDEA in its stored order and picks a
' branch by each record's concrete type. Each branch appends labelled rows at a fixed indent:
' column 1 for the header and trailer bands, column 2 for sender and trailer details, and column 3
' for payment details. Every branch shares one row cursor, nRowIndex, so the layout depends on the
' order of the records. The module-level gNORDEA and bIncludeRemittId must be set before the call,
' and failures are logged rather than rethrown.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Module modPaymentAnalyze_NORDEA

#Region "NORDEA validation functions"

#End Region

#Region "NORDEA report creation"
    ''' <summary>
    ''' Writes the whole report to strOutputfile, replacing any existing file at that path. If the
    ''' delete, any cast or the save throws, no report is produced and only a log entry records it.
    ''' </summary>
    Private Sub TO_NORDEA_CreateReport_PO3_CBP(ByVal strOutputfile As String)

        Dim nCols As Integer, nCols1 As Integer

        Dim oWs As ExcelWorksheet
        Dim nRowIndex As Integer

        Try

            ' Deleting first makes ExcelPackage start from an empty workbook. Otherwise EPPlus
            ' would load the existing file, and adding a worksheet whose name is already present
            ' would throw.
            If FileExists(strOutputfile) Then
                File.Delete(strOutputfile)
            End If

            ' Width in columns of the grey bands drawn behind the header, payment and trailer
            ' title rows.
            nCols = 9

            Using oExcelPackage As ExcelPackage = New ExcelPackage(New FileInfo(strOutputfile))
                'Add a new worksheet to the empty workbook
                oWs = oExcelPackage.Workbook.Worksheets.Add("TO_NORDEA_REPORT_PO3_CBP")

                ' The title goes on row 1. The next step moves the cursor to row 2, and the header
                ' branch increments again before writing, so row 2 stays blank.
                nRowIndex = 1
                oWs.Cells(nRowIndex, 1).Value = "Payment Analyze - To NORDEA Cross-border Payments Report"
                oWs.Cells(nRowIndex, 1).Style.Font.Size = 16
                oWs.Cells(nRowIndex, 1).Style.Font.Bold = True

                nRowIndex = nRowIndex + 1

                ' Records of any type not listed below match no branch and are skipped without
                ' adding rows.
                For Each o In gNORDEA

                    If TypeOf o Is clsNORDEA_MH00 Then
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 1).Value = "Header"
                        oWs.Cells(nRowIndex, 1).Style.Font.Size = 14
                        oWs.Cells(nRowIndex, 1).Style.Font.Bold = True

                        For nCols1 = 1 To nCols
                            oWs.Cells(nRowIndex, nCols1).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oWs.Cells(nRowIndex, nCols1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        nRowIndex = nRowIndex + 1
                        ' The account number is left-padded with zeros to 10 characters, so
                        ' "12345" becomes "0000012345". Longer values are written unchanged.
                        oWs.Cells(nRowIndex, 2).Value = "Sender's Account Number: " & CType(o, clsNORDEA_MH00).SendersAccountNumber.PadLeft(10, "0")

                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 2).Value = "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH00).CurrencyOrderedAmount

                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 2).Value = "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH00).CurrencyPocketSendersAccount

                        nRowIndex = nRowIndex + 1

                    ElseIf TypeOf o Is clsNORDEA_MH10 Then
                        ' Unlike the other branches, this one writes at the current row without
                        ' incrementing first. It relies on the previous branch leaving the cursor
                        ' on an unused row, as the MH00 and MH10 branches both do with their final
                        ' increment.
                        oWs.Cells(nRowIndex, 2).Value = "Currency For The Ordered Amount: " & CType(o, clsNORDEA_MH10).CurrencyOrderedAmount

                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 2).Value = "Sender's Account Number (IBAN): " & CType(o, clsNORDEA_MH10).SendersAccountNumber

                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 2).Value = "Currency Pocket For The Sender's Account: " & CType(o, clsNORDEA_MH10).CurrencyPocketSendersAccount

                        nRowIndex = nRowIndex + 1

                    ElseIf TypeOf o Is clsNORDEA_PI00_03 Then
                        ' After an MH00 or MH10 block the cursor already sits on an empty row, so
                        ' this extra increment leaves one blank row before each payment title.
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 2).Value = "Cross-border payment"
                        oWs.Cells(nRowIndex, 2).Style.Font.Bold = True

                        ' The payment band starts at column 2, so it is indented one column
                        ' relative to the header and trailer bands.
                        For nCols1 = 2 To nCols
                            oWs.Cells(nRowIndex, nCols1).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oWs.Cells(nRowIndex, nCols1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        nRowIndex = nRowIndex + 1
                        ' DateDiff with DateInterval.Year counts calendar-year boundaries crossed,
                        ' not full years. A BookingDate left at the Date type's default (year 1)
                        ' gives a difference in the thousands, so only the label is written. Dates
                        ' in the future give a negative difference and are printed.
                        If DateDiff(DateInterval.Year, CType(o, clsNORDEA_PI00_03).BookingDate, VB.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 50 Then
                            oWs.Cells(nRowIndex, 3).Value = "Booking Date: " & Format(CType(o, clsNORDEA_PI00_03).BookingDate, "yyyy-MM-dd")
                        Else
                            oWs.Cells(nRowIndex, 3).Value = "Booking Date: "
                        End If
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Ordered Amount: " & CType(o, clsNORDEA_PI00_03).OrderedAmount
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Transfer Purpose: " & CType(o, clsNORDEA_PI00_03).TransferPurpose
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Payment Method: " & CType(o, clsNORDEA_PI00_03).PaymentMethod
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Currency for the Ordered Amount: " & CType(o, clsNORDEA_PI00_03).CurrencyOrderedAmount
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Charges: " & CType(o, clsNORDEA_PI00_03).Charges
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Send in Currency: " & CType(o, clsNORDEA_PI00_03).SendInCurrency

                    ElseIf TypeOf o Is clsNORDEA_BA00 Then
                        ' Optional fields get a row only when they are non-empty, so no row shows
                        ' a bare label. VB string comparison treats Nothing as equal to "", so
                        ' Nothing values are skipped as well.
                        If CType(o, clsNORDEA_BA00).SendersOwnNotes <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Sender's Own Notes: " & CType(o, clsNORDEA_BA00).SendersOwnNotes
                        End If

                        If CType(o, clsNORDEA_BA00).OwnReference <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Own Reference: " & CType(o, clsNORDEA_BA00).OwnReference
                        End If

                        ' When the module-level flag is set, the RemittId row is written even if
                        ' the value is empty.
                        If bIncludeRemittId Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "RemittId: " & CType(o, clsNORDEA_BA00).RemittId
                        End If

                    ElseIf TypeOf o Is clsNORDEA_BE00 Then
                        ' The BE00 fields are each optional. Their rows appear in a fixed order,
                        ' but only for the fields that hold a value.
                        If CType(o, clsNORDEA_BE00).PaymentMethod <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Payment Method: " & CType(o, clsNORDEA_BE00).PaymentMethod
                        End If

                        If CType(o, clsNORDEA_BE00).SortingCode <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Sorting Code: " & CType(o, clsNORDEA_BE00).SortingCode
                        End If

                        If CType(o, clsNORDEA_BE00).BeneficiaryAccount <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Beneficiary's Account Number (or IBAN): " & CType(o, clsNORDEA_BE00).BeneficiaryAccount
                        End If

                    ElseIf TypeOf o Is clsNORDEA_BE01 Then
                        ' Both BE01 fields are always written, even when empty.
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Beneficiary Name: " & CType(o, clsNORDEA_BE01).BeneficiaryName

                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Country Code: " & CType(o, clsNORDEA_BE01).CountryCode

                    ElseIf TypeOf o Is clsNORDEA_BE03 Then
                        ' The first street-address row is always written. The second reuses the
                        ' same label and appears only when it has content.
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Beneficiary Street Address: " & CType(o, clsNORDEA_BE03).BeneficiaryStreetAddress

                        If CType(o, clsNORDEA_BE03).BeneficiaryStreetAddressRow2 <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Beneficiary Street Address: " & CType(o, clsNORDEA_BE03).BeneficiaryStreetAddressRow2
                        End If

                    ElseIf TypeOf o Is clsNORDEA_BM99 Then
                        ' The first message row is always written, and the second only when
                        ' non-empty, under the same "Message" label.
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Message: " & CType(o, clsNORDEA_BM99).MessageRow1

                        If CType(o, clsNORDEA_BM99).MessageRow2 <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Message: " & CType(o, clsNORDEA_BM99).MessageRow2
                        End If

                    ElseIf TypeOf o Is clsNORDEA_IB01 Then
                        ' Each bank-identification field independently adds a row, so an IB01
                        ' record can add anywhere from zero to three rows.
                        If CType(o, clsNORDEA_IB01).BIC <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "BIC (SWIFT Address): " & CType(o, clsNORDEA_IB01).BIC
                        End If
                        If CType(o, clsNORDEA_IB01).BeneficiaryBankName <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Beneficiary Bank's Name: " & CType(o, clsNORDEA_IB01).BeneficiaryBankName
                        End If
                        If CType(o, clsNORDEA_IB01).BankCode <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Bank Code: " & CType(o, clsNORDEA_IB01).BankCode
                        End If

                    ElseIf TypeOf o Is clsNORDEA_IB02 Then
                        If CType(o, clsNORDEA_IB02).LocationReceivingBank <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Location of the Receiving Bank: " & CType(o, clsNORDEA_IB02).LocationReceivingBank
                        End If

                    ElseIf TypeOf o Is clsNORDEA_IB03 Then
                        ' Both address rows carry the same label. Either one can be missing, and
                        ' the other is still written.
                        If CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow1 <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Beneficiary Bank's Address: " & CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow1
                        End If
                        If CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow2 <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Beneficiary Bank's Address: " & CType(o, clsNORDEA_IB03).BeneficiaryBankAddressRow2
                        End If

                    ElseIf TypeOf o Is clsNORDEA_CNDB Then
                        ' The reference and debit amount are always written. Only the own
                        ' reference is conditional.
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Reference: " & CType(o, clsNORDEA_CNDB).Reference

                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Debit Invoice Amount: " & CType(o, clsNORDEA_CNDB).DebitInvoiceAmount

                        If CType(o, clsNORDEA_CNDB).OwnReference <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Own Reference: " & CType(o, clsNORDEA_CNDB).OwnReference
                        End If

                    ElseIf TypeOf o Is clsNORDEA_CNKR Then
                        ' The same layout as the debit-note branch, with the credit invoice amount
                        ' in place of the debit amount.
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Reference: " & CType(o, clsNORDEA_CNKR).Reference

                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 3).Value = "Credit Invoice Amount: " & CType(o, clsNORDEA_CNKR).CreditInvoiceAmount

                        If CType(o, clsNORDEA_CNKR).OwnReference <> "" Then
                            nRowIndex = nRowIndex + 1
                            oWs.Cells(nRowIndex, 3).Value = "Own Reference: " & CType(o, clsNORDEA_CNKR).OwnReference
                        End If

                    ElseIf TypeOf o Is clsNORDEA_MT00 Then
                        ' The trailer starts on a new row so its band does not cover the last
                        ' payment detail row.
                        nRowIndex = nRowIndex + 1
                        ' The trailer title sits in column 1 with a band across all nCols columns,
                        ' matching the header's band width.
                        oWs.Cells(nRowIndex, 1).Value = "Trailer"
                        oWs.Cells(nRowIndex, 1).Style.Font.Bold = True

                        For nCols1 = 1 To nCols
                            oWs.Cells(nRowIndex, nCols1).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oWs.Cells(nRowIndex, nCols1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next

                        nRowIndex = nRowIndex + 1
                        ' The two trailer values are written as given on the MT00 record. No count
                        ' or total is computed from the rows above.
                        oWs.Cells(nRowIndex, 2).Value = "Number of Incorrect Payments: " & CType(o, clsNORDEA_MT00).NumberOfPayments
                        nRowIndex = nRowIndex + 1
                        oWs.Cells(nRowIndex, 2).Value = "Total Amount: " & CType(o, clsNORDEA_MT00).TotalAmount
                        ' The final increment leaves the cursor on an empty row. A following MH00
                        ' block then increments again, so consecutive sections are separated by
                        ' blank rows.
                        nRowIndex = nRowIndex + 1

                    End If

                Next

                ' Save writes the workbook to the FileInfo path given at construction. Without it
                ' the Using block would dispose the package and nothing would reach disk.
                oExcelPackage.Save()

            End Using

        Catch ex As Exception
            ' Only the exception message is logged and the method returns normally, so callers
            ' receive no signal that the report was not created.
            LogMessage(">>> ERROR in TO_NORDEA_CreateReport_PO3_CBP: " & ex.Message, LogMessageEnum.eError, True)

        End Try

    End Sub

#End Region

End Module
