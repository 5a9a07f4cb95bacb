' Builds an Excel report of NORDEA domestic payment records by walking the shared gNORDEA
' collection in order and writing labelled rows into one worksheet through the EPPlus
' OfficeOpenXml package. Each record's runtime type picks a branch: header records (MH00, MH10)
' open a shaded block, PI00 variants write a shaded payment heading with its date and amount, the
' BA, BE, BM, CNDB and CNKR records add indented detail lines, and MT00 closes with a shaded
' trailer. A single row cursor carries on from one record to the next, so the layout depends on
' the records arriving in file order. The bIncludeRemittId flag decides whether a RemittId line is
' added for each BA00 record. Any exception is logged rather than thrown, and the workbook is only
' written when the loop finishes.
Partial Module modPaymentAnalyze_NORDEA
    ''' <summary>
    ''' Replaces strOutputfile with a new single-sheet workbook. If any step throws, including a
    ''' NullReferenceException from calling PadLeft on a field that is Nothing, the error is only
    ''' logged and the caller gets no other signal. The delete below has already removed any earlier
    ''' report by that point, and no new file is written.
    ''' </summary>
    Private Sub TO_NORDEA_CreateReport_PO3_DP(ByVal strOutputfile As String)
        Try

            ' The old file must go first. EPPlus opens an existing file given to ExcelPackage, and
            ' adding a second worksheet with the same name to that workbook would throw.
            If FileExists(strOutputfile) Then System.IO.File.Delete(strOutputfile)

            Dim iCurrCol, iMaxCol As Integer
            ' iMaxCol is the width of the grey band on section rows. Header and trailer rows are
            ' shaded across columns 1 to 9, and payment headings across columns 2 to 9.
            iMaxCol = 9
            Using xls As New OfficeOpenXml.ExcelPackage(New System.IO.FileInfo(strOutputfile))
                Dim ws As OfficeOpenXml.ExcelWorksheet = xls.Workbook.Worksheets.Add("TO_NORDEA_REPORT_PO3_DP")
                ' iCurrRow is the only layout cursor. Whether a branch moves it before or after
                ' writing decides where blank rows appear between blocks.
                Dim iCurrRow As Integer = 1
                ws.Cells(iCurrRow, 1).Value = "Payment Analyze - To NORDEA Domestic Payments Report"
                ws.Cells(iCurrRow, 1).Style.Font.Size = 16
                ws.Cells(iCurrRow, 1).Style.Font.Bold = True
                ' Leaves the cursor at 2. The MH00 branch moves it again before writing, so row 2
                ' stays blank and "Header" lands on row 3. Its four fields fill rows 4 to 7, and
                ' the cursor is left at 8.
                iCurrRow = iCurrRow + 1
                ' Records whose type matches no branch are skipped without moving the cursor, so
                ' they leave no trace in the report.
                For Each oObject As Object In gNORDEA
                    If TypeOf oObject Is clsNORDEA_MH00 Then
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 1).Value = "Header"
                        ws.Cells(iCurrRow, 1).Style.Font.Size = 14
                        ws.Cells(iCurrRow, 1).Style.Font.Bold = True
                        ' Shades the whole header row from column 1 to iMaxCol so the block start
                        ' stands out from the indented payment sections.
                        For iCurrCol = 1 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iCurrRow = iCurrRow + 1
                        ' PadLeft(10, "0"c) left-fills with zeros up to ten characters, so "12345"
                        ' becomes "0000012345". Values already ten or more characters long are
                        ' unchanged.
                        ws.Cells(iCurrRow, 2).Value = "Sender's Corporate Id Number: " & CType(oObject, clsNORDEA_MH00).SendersCorporateIDnumber.PadLeft(10, "0"c)
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Sender's Account Number: " & CType(oObject, clsNORDEA_MH00).SendersAccountNumber.PadLeft(10, "0"c)
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Currency For The Ordered Amount: " & CType(oObject, clsNORDEA_MH00).CurrencyOrderedAmount
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Currency Pocket For The Sender's Account: " & CType(oObject, clsNORDEA_MH00).CurrencyPocketSendersAccount
                        ' The branch ends one row past its last written line. A following MH10
                        ' writes straight onto that unused row, and a following payment heading
                        ' leaves it blank.
                        iCurrRow = iCurrRow + 1
                    ElseIf TypeOf oObject Is clsNORDEA_MH10 Then
                        ' This branch writes at the current row before advancing. It relies on the
                        ' previous record having left the cursor on an unused row, as the MH00
                        ' branch does, so its lines continue the header block without a gap.
                        ws.Cells(iCurrRow, 2).Value = "Sender's Corporate Id Number: " & CType(oObject, clsNORDEA_MH10).SendersCorporateIdNumber.PadLeft(10, "0"c)
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Currency For The Ordered Amount: " & CType(oObject, clsNORDEA_MH10).CurrencyOrderedAmount
                        iCurrRow = iCurrRow + 1
                        ' Unlike the MH00 account number, this IBAN field is printed as it stands,
                        ' without zero padding.
                        ws.Cells(iCurrRow, 2).Value = "Sender's Account Number (IBAN): " & CType(oObject, clsNORDEA_MH10).SendersAccountNumber
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Currency Pocket For The Sender's Account: " & CType(oObject, clsNORDEA_MH10).CurrencyPocketSendersAccount
                        iCurrRow = iCurrRow + 1
                    ElseIf TypeOf oObject Is clsNORDEA_PI00_00 Then
                        ' Payment branches advance before the heading. After a header block, which
                        ' leaves the cursor on an unused row, this gives one blank row. After a
                        ' previous payment, which leaves the cursor on its last written line, the
                        ' heading follows directly.
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Giro payment to a PlusGiro account"
                        ws.Cells(iCurrRow, 2).Style.Font.Bold = True
                        ' Payment headings are shaded from column 2 rather than 1. Together with
                        ' the detail lines in column 3, this indents each payment under its
                        ' header.
                        For iCurrCol = 2 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        ' Optional fields take a row only when they are non-empty, so the number
                        ' of rows per payment varies. Date and amount always take one row each.
                        If CType(oObject, clsNORDEA_PI00_00).BeneficiaryPlusGiroAccount <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Beneficiary's PlusGiro Account: " & CType(oObject, clsNORDEA_PI00_00).BeneficiaryPlusGiroAccount
                        End If
                        iCurrRow = iCurrRow + 1
                        ' DateDiff with DateInterval.Year counts calendar-year boundaries, so only
                        ' the years are compared. A booking date 50 or more calendar years back
                        ' prints an empty value; this covers the default Date value, whose year is
                        ' 1 and gives a difference in the thousands. Future dates give a negative
                        ' difference and are printed.
                        If DateDiff(DateInterval.Year, CType(oObject, clsNORDEA_PI00_00).BookingDate, Now) < 50 Then
                            ' The "yyyy-MM-dd" pattern gives a fixed year-month-day layout, so the
                            ' text does not depend on regional date settings.
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: " & Format(CType(oObject, clsNORDEA_PI00_00).BookingDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: "
                        End If
                        iCurrRow = iCurrRow + 1
                        ' The amount is joined as text. If OrderedAmount is numeric, the &
                        ' operator converts it with the current culture, so the decimal separator
                        ' follows the machine's settings.
                        ws.Cells(iCurrRow, 3).Value = "Ordered Amount: " & CType(oObject, clsNORDEA_PI00_00).OrderedAmount
                        ' One label covers free text, OCR reference or invoice number, because the
                        ' report does not tell them apart. The branch ends with the cursor on its
                        ' last written row.
                        If CType(oObject, clsNORDEA_PI00_00).MessageToBeneficiary <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Message to Beneficiary/OCR Reference/Invoice Nr.: " & CType(oObject, clsNORDEA_PI00_00).MessageToBeneficiary
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_PI00_02 Then
                        iCurrRow = iCurrRow + 1
                        ' Money orders have no beneficiary account line. Only the date, the amount
                        ' and an optional return account are shown.
                        ws.Cells(iCurrRow, 2).Value = "Money order"
                        ws.Cells(iCurrRow, 2).Style.Font.Bold = True
                        For iCurrCol = 2 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iCurrRow = iCurrRow + 1
                        If DateDiff(DateInterval.Year, CType(oObject, clsNORDEA_PI00_02).BookingDate, Now) < 50 Then
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: " & Format(CType(oObject, clsNORDEA_PI00_02).BookingDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: "
                        End If
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Ordered Amount: " & CType(oObject, clsNORDEA_PI00_02).OrderedAmount
                        ' Only a non-empty value is printed, so a blank field adds no "Return
                        ' Account" row.
                        If CType(oObject, clsNORDEA_PI00_02).BlankOrReturnAccount <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Return Account: " & CType(oObject, clsNORDEA_PI00_02).BlankOrReturnAccount
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_PI00_05 Then
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Giro payment to a bankgiro account"
                        ws.Cells(iCurrRow, 2).Style.Font.Bold = True
                        For iCurrCol = 2 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        ' Same shape as the PlusGiro branch, but it reads the bankgiro number
                        ' under its own label.
                        If CType(oObject, clsNORDEA_PI00_05).BeneficiaryBankgiroNumber <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Beneficiary's Bankgiro Account: " & CType(oObject, clsNORDEA_PI00_05).BeneficiaryBankgiroNumber
                        End If
                        iCurrRow = iCurrRow + 1
                        If DateDiff(DateInterval.Year, CType(oObject, clsNORDEA_PI00_05).BookingDate, Now) < 50 Then
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: " & Format(CType(oObject, clsNORDEA_PI00_05).BookingDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: "
                        End If
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Ordered Amount: " & CType(oObject, clsNORDEA_PI00_05).OrderedAmount
                        If CType(oObject, clsNORDEA_PI00_05).MessageToBeneficiary <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Message to Beneficiary/OCR Reference/Invoice Nr.: " & CType(oObject, clsNORDEA_PI00_05).MessageToBeneficiary
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_PI00_06 Then
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Pension payment"
                        ws.Cells(iCurrRow, 2).Style.Font.Bold = True
                        For iCurrCol = 2 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        ' Clearing number and account number are tested separately, so either can
                        ' appear without the other.
                        If CType(oObject, clsNORDEA_PI00_06).ClearingNumber <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Clearing Number: " & CType(oObject, clsNORDEA_PI00_06).ClearingNumber
                        End If
                        If CType(oObject, clsNORDEA_PI00_06).BeneficiaryAccountNumber <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Beneficiary's Account NUmber: " & CType(oObject, clsNORDEA_PI00_06).BeneficiaryAccountNumber
                        End If
                        iCurrRow = iCurrRow + 1
                        If DateDiff(DateInterval.Year, CType(oObject, clsNORDEA_PI00_06).BookingDate, Now) < 50 Then
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: " & Format(CType(oObject, clsNORDEA_PI00_06).BookingDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: "
                        End If
                        iCurrRow = iCurrRow + 1
                        ' Pension payments end with the amount line. This branch has no message
                        ' field to print.
                        ws.Cells(iCurrRow, 3).Value = "Ordered Amount: " & CType(oObject, clsNORDEA_PI00_06).OrderedAmount
                    ElseIf TypeOf oObject Is clsNORDEA_PI00_08 Then
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Salary payment"
                        ws.Cells(iCurrRow, 2).Style.Font.Bold = True
                        For iCurrCol = 2 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        ' Salary payments repeat the pension layout: optional clearing and account
                        ' rows, then the date and amount that are always written.
                        If CType(oObject, clsNORDEA_PI00_08).ClearingNumber <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Clearing Number: " & CType(oObject, clsNORDEA_PI00_08).ClearingNumber
                        End If
                        If CType(oObject, clsNORDEA_PI00_08).BeneficiaryAccountNumber <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Beneficiary's Account NUmber: " & CType(oObject, clsNORDEA_PI00_08).BeneficiaryAccountNumber
                        End If
                        iCurrRow = iCurrRow + 1
                        If DateDiff(DateInterval.Year, CType(oObject, clsNORDEA_PI00_08).BookingDate, Now) < 50 Then
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: " & Format(CType(oObject, clsNORDEA_PI00_08).BookingDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: "
                        End If
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Ordered Amount: " & CType(oObject, clsNORDEA_PI00_08).OrderedAmount
                    ElseIf TypeOf oObject Is clsNORDEA_PI00_09 Then
                        iCurrRow = iCurrRow + 1
                        ' This deposit branch has the same account rows as the salary branch and
                        ' adds an optional message line.
                        ws.Cells(iCurrRow, 2).Value = "Deposit to a bank account payment"
                        ws.Cells(iCurrRow, 2).Style.Font.Bold = True
                        For iCurrCol = 2 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        If CType(oObject, clsNORDEA_PI00_09).ClearingNumber <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Clearing Number: " & CType(oObject, clsNORDEA_PI00_09).ClearingNumber
                        End If
                        If CType(oObject, clsNORDEA_PI00_09).BeneficiaryAccountNumber <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Beneficiary's Account NUmber: " & CType(oObject, clsNORDEA_PI00_09).BeneficiaryAccountNumber
                        End If
                        iCurrRow = iCurrRow + 1
                        If DateDiff(DateInterval.Year, CType(oObject, clsNORDEA_PI00_09).BookingDate, Now) < 50 Then
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: " & Format(CType(oObject, clsNORDEA_PI00_09).BookingDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(iCurrRow, 3).Value = "Booking Date: "
                        End If
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Ordered Amount: " & CType(oObject, clsNORDEA_PI00_09).OrderedAmount
                        If CType(oObject, clsNORDEA_PI00_09).MessageToBeneficiary <> "" Then
                            iCurrRow = iCurrRow + 1
                            ' The label here differs from the PlusGiro and bankgiro branches
                            ' because this message is plain free text, not an OCR or invoice
                            ' reference.
                            ws.Cells(iCurrRow, 3).Value = "Message to the Beneficiary: " & CType(oObject, clsNORDEA_PI00_09).MessageToBeneficiary
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_BA00 Then
                        ' BA records have no heading of their own. Their lines go to column 3
                        ' below the payment written just before them, so they depend on following
                        ' that payment in gNORDEA.
                        If CType(oObject, clsNORDEA_BA00).SendersOwnNotes <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Sender's Own Notes: " & CType(oObject, clsNORDEA_BA00).SendersOwnNotes
                        End If
                        If CType(oObject, clsNORDEA_BA00).OwnReference <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Own Reference: " & CType(oObject, clsNORDEA_BA00).OwnReference
                        End If
                        ' When bIncludeRemittId is set, the RemittId line is always written, even
                        ' if the value is empty. Other optional fields here are skipped when they
                        ' are blank.
                        If bIncludeRemittId Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "RemittId: " & CType(oObject, clsNORDEA_BA00).RemittId
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_BA01 Then
                        ' Only a non-empty sender name is printed.
                        If CType(oObject, clsNORDEA_BA01).SendersName <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Sender's Name: " & CType(oObject, clsNORDEA_BA01).SendersName
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_BA02 Then
                        ' Postal code and postal address are tested separately, so either can
                        ' appear without the other.
                        If CType(oObject, clsNORDEA_BA02).SendersPostalCode <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Sender's Postal Code: " & CType(oObject, clsNORDEA_BA02).SendersPostalCode
                        End If
                        If CType(oObject, clsNORDEA_BA02).SendersPostalAddress <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Sender's Postal Address: " & CType(oObject, clsNORDEA_BA02).SendersPostalAddress
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_BA03 Then
                        ' Both street-address rows use the same label, so the second row reads as
                        ' a continuation of the first.
                        If CType(oObject, clsNORDEA_BA03).SendersStreetAddress <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Payment Sender's Street Address: " & CType(oObject, clsNORDEA_BA03).SendersStreetAddress
                        End If
                        If CType(oObject, clsNORDEA_BA03).SendersStreetAddressRow2 <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Payment Sender's Street Address: " & CType(oObject, clsNORDEA_BA03).SendersStreetAddressRow2
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_BE01 Then
                        ' The beneficiary name is always written, even when empty. This keeps one
                        ' row per BE01 record.
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Beneficiary Name: " & CType(oObject, clsNORDEA_BE01).BeneficiaryName
                    ElseIf TypeOf oObject Is clsNORDEA_BE02 Then
                        iCurrRow = iCurrRow + 1
                        ' BE02 always adds exactly two rows, whether or not the values are filled.
                        ws.Cells(iCurrRow, 3).Value = "Postal Code: " & CType(oObject, clsNORDEA_BE02).PostalCode
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Postal Address: " & CType(oObject, clsNORDEA_BE02).PostalAddress
                    ElseIf TypeOf oObject Is clsNORDEA_BE03 Then
                        iCurrRow = iCurrRow + 1
                        ' The first street row is always written. The second row appears only when
                        ' it has text.
                        ws.Cells(iCurrRow, 3).Value = "Beneficiary Street Address: " & CType(oObject, clsNORDEA_BE03).BeneficiaryStreetAddress
                        If CType(oObject, clsNORDEA_BE03).BeneficiaryStreetAddressRow2 <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Beneficiary Street Address: " & CType(oObject, clsNORDEA_BE03).BeneficiaryStreetAddressRow2
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_BM99 Then
                        iCurrRow = iCurrRow + 1
                        ' The first message row is always written. The second row appears only
                        ' when it has text.
                        ws.Cells(iCurrRow, 3).Value = "Message: " & CType(oObject, clsNORDEA_BM99).MessageRow1
                        If CType(oObject, clsNORDEA_BM99).MessageRow2 <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Message: " & CType(oObject, clsNORDEA_BM99).MessageRow2
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_CNDB Then
                        ' A debit note always adds its reference and amount rows. The own
                        ' reference is added only when present.
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Reference: " & CType(oObject, clsNORDEA_CNDB).Reference
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Debit Invoice Amount: " & CType(oObject, clsNORDEA_CNDB).DebitInvoiceAmount
                        If CType(oObject, clsNORDEA_CNDB).OwnReference <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Own Reference: " & CType(oObject, clsNORDEA_CNDB).OwnReference
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_CNKR Then
                        ' A credit note is laid out exactly like the debit note, but reads
                        ' CreditInvoiceAmount.
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Reference: " & CType(oObject, clsNORDEA_CNKR).Reference
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 3).Value = "Credit Invoice Amount: " & CType(oObject, clsNORDEA_CNKR).CreditInvoiceAmount
                        If CType(oObject, clsNORDEA_CNKR).OwnReference <> "" Then
                            iCurrRow = iCurrRow + 1
                            ws.Cells(iCurrRow, 3).Value = "Own Reference: " & CType(oObject, clsNORDEA_CNKR).OwnReference
                        End If
                    ElseIf TypeOf oObject Is clsNORDEA_MT00 Then
                        ' The trailer advances before writing, so it sits right after the last
                        ' payment line with no blank row. Unlike "Header", it keeps the default
                        ' font size.
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 1).Value = "Trailer"
                        ws.Cells(iCurrRow, 1).Style.Font.Bold = True
                        For iCurrCol = 1 To iMaxCol
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            ws.Cells(iCurrRow, iCurrCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iCurrRow = iCurrRow + 1
                        ' Count and total are printed as the MT00 record holds them. The report
                        ' does not recompute or check them against the payments listed above.
                        ws.Cells(iCurrRow, 2).Value = "Number of Payments: " & CType(oObject, clsNORDEA_MT00).NumberOfPayments
                        iCurrRow = iCurrRow + 1
                        ws.Cells(iCurrRow, 2).Value = "Total Amount: " & CType(oObject, clsNORDEA_MT00).TotalAmount
                        ' Leaves the cursor on an unused row. If another MH00 follows, its own
                        ' advance puts a blank row before the next "Header".
                        iCurrRow = iCurrRow + 1
                    End If
                Next
                ' EPPlus writes the whole workbook at this point. An exception anywhere earlier in
                ' the loop means no file is written at all.
                xls.Save()
            End Using
        Catch ex As Exception
            ' Logs the method name and the exception message only. The exception is swallowed, so
            ' the caller carries on as though the report had been created.
            LogMessage(">>> ERROR in TO_NORDEA_CreateReport_PO3_DP: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
