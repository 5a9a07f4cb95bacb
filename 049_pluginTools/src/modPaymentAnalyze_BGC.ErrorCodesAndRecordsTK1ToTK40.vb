' Builds the table of payment error codes and defines one class per record type, each holding that
' record's fields. LoadBGCerrorCodes replaces the module-wide gBGC_ErrorCodes collection with
' detail objects keyed by their code string, so later lookups can go by code. Each record class
' keeps field text as public strings, or Dates that default to midnight a century before now. Each
' class also has an Adjust method that rewrites those fields in place: it strips leading zeros
' from numbers, puts a decimal comma before the last two digits of amounts, and trims free text or
' collapses its whitespace. Adjust changes its own output, so it must run only once per record and
' only after the fields are filled; a second call on "123,45" would insert another comma.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Partial Module modPaymentAnalyze_BGC

    ''' <summary>
    ''' Every call starts from a new Collection, so calling it again rebuilds the table instead of
    ''' adding duplicates. Any exception is swallowed by the empty Catch. If one Add fails, the
    ''' codes added before it stay in the table and the rest are never loaded.
    ''' </summary>
    Public Sub LoadBGCerrorCodes()
        Try

            ' Assigning a new Collection drops any earlier table. Code that still holds the old
            ' reference keeps seeing the old entries.
            gBGC_ErrorCodes = New Collection
            Dim oErrorCode As clsBGC_TK49_DETAIL

            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0153", "Original amount. Final monitoring date reached.")
            ' The key passed to Add is the object's ErrorCode, and VB Collection keys ignore case.
            ' A repeated code raises an ArgumentException, which ends loading at that point
            ' through the Catch.
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0155", "Payment rejected, due to following record.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0156", "Deduction amount greater than payment or different account numbers/addresses.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0302", "Mandatory transaction code missing.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0303", "Records received in incorrect order.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0046", "No bank account for credit transfer.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0050", "No payee.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0051", "Credit transfer number incorrect.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0052", "Incorrect currency for money order.  ")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0055", "Payment approved, excess information record(s) rejected.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0056", "Deduction/credit invoice cannot be sent to Swedish Tax Agency bankgiro number. ")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0057", "Deduction date incorrect. ")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0058", "First monitoring date incorrect.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0059", "Final monitoring date incorrect. ")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0064", "Unreasonable date.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0081", "Payee's PlusGiro number not found in Bankgirot's directory.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0082", "Stopped after balance check inquiry. Contact your bank.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0110", "Payee's name and/or address missing. ")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0111", "Payee's PlusGiro number non-numeric.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0113", "Incorrect PlusGiro payment.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0124", "Error in OCR number; incorrect length.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0126", "Credit transfer to bank not connected to Bankgirot. ")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0130", "Error in OCR number; incorrect check digit.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0147", "Incorrect currency for PlusGiro payment.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0148", "No agreement for specified currency.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0149", "Remitting bank has no agreement for PlusGiro numbers.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0152", "Deduction record rejected, last payment date passed.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MBEV0025", "Payment amount too large.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0013", "Payee's bank account incorrect.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0014", "Currency code incorrect or payee's bank cannot process the currency.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0015", "Non-numeric amount.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0018", "Zero amount.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0025", "Deregistered bankgiro number.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0035", "Bankgiro number lacks payee account.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0038", "Payee's bank account non-numeric.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0041", "Payment instruction received too late.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0042", "Payee's bankgiro number incorrect.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0043", "Payee's clearing number incorrect.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)
            oErrorCode = New clsBGC_TK49_DETAIL("MTRV0044", "Payee's bankgiro number non-numeric.")
            gBGC_ErrorCodes.Add(oErrorCode, oErrorCode.ErrorCode)


        Catch ex As Exception

        End Try
    End Sub

    Private Class clsBGC_TK1
        ''' <summary>
        ''' The date is written with literal zeros for the time and parsed back, so the time of day
        ''' is dropped. The default is midnight on today's date a century ago. If today is 29
        ''' February, AddYears moves it to 28 February.
        ''' </summary>
        Public FirstReimbursementDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public LastReimbursementDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public SendersBankgiroNumber As String = ""
        Public Sub Adjust()
            ' TrimStart strips zeros only while they are the first characters: "0051234" becomes
            ' "51234", but " 0051234" keeps its zeros and only loses the space in Trim. An
            ' all-zero number becomes "".
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0").Trim
        End Sub
    End Class

    ''' <summary>
    ''' Holds one returned money order, with its amount kept as formatted text, not as a number.
    ''' </summary>
    Private Class clsBGC_TK2
        Public MoneyOrderSerialNumber As String = ""
        Public ReturnCode As String = ""
        Public SenderInformation As String = ""
        Public ReimbursementDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public IssueDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public Amount As String = ""
        Public RemittID As String = ""
        Public Sub Adjust()
            Amount = Amount.TrimStart("0").Trim
            ' "000" makes the length check below insert a comma, so an all-zero amount reads
            ' "0,00". Results of one or two digits are padded first, so "0000005" becomes "0,05".
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If

        End Sub
    End Class

    ''' <summary>
    ''' Holds the total for one reimbursement date, formatted the same way as the clsBGC_TK2 amount.
    ''' </summary>
    Private Class clsBGC_TK3
        Public ReimbursementDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public TotalAmountOnReimbursementDate As String = ""
        Public Sub Adjust()
            ' Worked example: "000150000" loses its zeros to give "150000", needs no padding, and
            ' gets a comma at index 4, ending as "1500,00". There is no thousands separator.
            TotalAmountOnReimbursementDate = TotalAmountOnReimbursementDate.TrimStart("0").Trim
            TotalAmountOnReimbursementDate = TotalAmountOnReimbursementDate.PadLeft(3, "0"c)
            If TotalAmountOnReimbursementDate.Length > 2 Then
                TotalAmountOnReimbursementDate = TotalAmountOnReimbursementDate.Insert(TotalAmountOnReimbursementDate.Length - 2, ",")
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Only the giro number is normalised. Product and CurrencyCode keep any padding they had when
    ''' assigned.
    ''' </summary>
    Private Class clsBGC_TK11
        Public SendersGiroNumber As String = ""
        Public SendersCreationDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public Product As String = ""
        Public PaymentDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public CurrencyCode As String = ""

        Public Sub Adjust()
            SendersGiroNumber = SendersGiroNumber.TrimStart("0").Trim
        End Sub

    End Class

    ''' <summary>
    ''' This variant trims Product, ReportCode and CurrencyCode as well as stripping zeros from the
    ''' giro number. Values compared against these fields therefore need no surrounding spaces.
    ''' </summary>
    Private Class clsBGCSP_TK11
        Public SendersGiroNumber As String = ""
        Public BankgiroCreationDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public Product As String = ""
        Public ReportCode As String = ""
        Public CurrencyCode As String = ""
        Public Sub Adjust()
            SendersGiroNumber = SendersGiroNumber.TrimStart("0").Trim
            Product = Product.Trim
            ReportCode = ReportCode.Trim
            CurrencyCode = CurrencyCode.Trim
        End Sub

    End Class

    ''' <summary>
    ''' Adjust leaves both fields unchanged. EndDate stays text and is not parsed into a Date.
    ''' </summary>
    Private Class clsBGC_TK12
        Public Information As String = ""
        Public EndDate As String = ""
        Public Sub Adjust()

        End Sub
    End Class

    ''' <summary>
    ''' isFNS defaults to False and is only ever set to True here. Adjust never clears it, even if
    ''' the headers change.
    ''' </summary>
    Private Class clsBGC_TK13
        Public HeadersForPayment As String = ""
        Public HeaderForNetAmount As String = ""
        Public isFNS As Boolean = False
        Public Sub Adjust()
            ' ToUpper makes the match ignore case, so a mixed-case form of the word anywhere in
            ' HeadersForPayment also sets isFNS. The test uses the current culture's upper-casing.
            If HeadersForPayment.ToUpper.Contains("TACKNINGSPOST") Then
                isFNS = True
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Holds one payment record. PaymentDate stays as raw text, unlike the Date fields of the
    ''' header classes.
    ''' </summary>
    Private Class clsBGC_TK14
        Public PayeeCreditTransferNumber As String = ""
        Public InvoiceNumber As String = ""
        Public Amount As String = ""
        Public PaymentDate As String = ""
        Public InformationToSender As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            ' Trailing spaces survive TrimStart and are removed by Trim before padding: "00000012
            ' " becomes "12", then "012", then "0,12".
            Amount = Amount.TrimStart("0").Trim
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If
            ' The text is trimmed first, then every run of spaces, tabs or newlines becomes a
            ' single space. For example, "  AB   12\t34 " becomes "AB 12 34".
            InvoiceNumber = Text.RegularExpressions.Regex.Replace(InvoiceNumber.Trim(), "\s+", " ")
            InformationToSender = InformationToSender.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Same normalisation as clsBGC_TK14, plus a payment type code and a referenced bankgiro
    ''' number.
    ''' </summary>
    Private Class clsBGC_TK14_FROM
        Public PayeeCreditTransferNumber As String = ""
        Public InvoiceNumber As String = ""
        Public Amount As String = ""
        Public PaymentTypeCode As String = ""
        Public ReferencedBankgiroNumber As String = ""
        Public InformationToSender As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            Amount = Amount.TrimStart("0").Trim
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If
            InvoiceNumber = Text.RegularExpressions.Regex.Replace(InvoiceNumber.Trim(), "\s+", " ")
            InformationToSender = InformationToSender.Trim
            ' TrimEnd strips trailing zeros, not leading ones: "500" becomes "5" and "000" becomes
            ' "".
            PaymentTypeCode = PaymentTypeCode.TrimEnd("0")
            ReferencedBankgiroNumber = ReferencedBankgiroNumber.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Deduction record: the amount and the invoice text get the same treatment as in clsBGC_TK14.
    ''' DeductionDate is kept as text.
    ''' </summary>
    Private Class clsBGC_TK15
        Public PayeeCreditTransferNumber As String = ""
        Public InvoiceNumber As String = ""
        Public DeductionAmount As String = ""
        Public DeductionDate As String = ""
        Public Information As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            ' Example: "0000009950" becomes "9950", then "99,50". An empty or all-zero value ends
            ' as "0,00".
            DeductionAmount = DeductionAmount.TrimStart("0").Trim
            DeductionAmount = DeductionAmount.PadLeft(3, "0"c)
            If DeductionAmount.Length > 2 Then
                DeductionAmount = DeductionAmount.Insert(DeductionAmount.Length - 2, ",")
            End If
            InvoiceNumber = Text.RegularExpressions.Regex.Replace(InvoiceNumber.Trim(), "\s+", " ")
            Information = Information.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Deduction counterpart of clsBGC_TK14_FROM, with the same trailing-zero rule for
    ''' PaymentTypeCode.
    ''' </summary>
    Private Class clsBGC_TK15_FROM
        Public PayeeCreditTransferNumber As String = ""
        Public InvoiceNumber As String = ""
        Public DeductionAmount As String = ""
        Public PaymentTypeCode As String = ""
        Public ReferencedBankgiroNumber As String = ""
        Public Information As String = ""

        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            DeductionAmount = DeductionAmount.TrimStart("0").Trim
            DeductionAmount = DeductionAmount.PadLeft(3, "0"c)
            If DeductionAmount.Length > 2 Then
                DeductionAmount = DeductionAmount.Insert(DeductionAmount.Length - 2, ",")
            End If
            InvoiceNumber = Text.RegularExpressions.Regex.Replace(InvoiceNumber.Trim(), "\s+", " ")
            PaymentTypeCode = PaymentTypeCode.TrimEnd("0")
            ReferencedBankgiroNumber = ReferencedBankgiroNumber.Trim
            Information = Information.Trim
        End Sub
    End Class

    ''' <summary>
    ''' StatusCode and FinalMonitoringDate are kept exactly as assigned; only the number, amount and
    ''' text fields are normalised.
    ''' </summary>
    Private Class clsBGC_TK16
        Public PayeeCreditTransferNumber As String = ""
        Public InvoiceNumber As String = ""
        Public Amount As String = ""
        Public FinalMonitoringDate As String = ""
        Public StatusCode As String = ""
        Public SenderInformation As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            Amount = Amount.TrimStart("0").Trim
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If
            InvoiceNumber = Text.RegularExpressions.Regex.Replace(InvoiceNumber.Trim(), "\s+", " ")
            SenderInformation = SenderInformation.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Same fields and the same Adjust steps as clsBGC_TK16, kept as a separate type.
    ''' </summary>
    Private Class clsBGC_TK17
        Public PayeeCreditTransferNumber As String = ""
        Public InvoiceNumber As String = ""
        Public Amount As String = ""
        Public FinalMonitoringDate As String = ""
        Public StatusCode As String = ""
        Public SenderInformation As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            Amount = Amount.TrimStart("0").Trim
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If
            InvoiceNumber = Text.RegularExpressions.Regex.Replace(InvoiceNumber.Trim(), "\s+", " ")
            SenderInformation = SenderInformation.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Only OriginalAmount gets a decimal comma. Remainder and CreditInvoiceProcessingDate are left
    ''' as assigned.
    ''' </summary>
    Private Class clsBGC_TK20
        Public PayeeCreditTransferNumber As String = ""
        Public CreditInvoiceProcessingDate As String = ""
        Public OriginalAmount As String = ""
        Public Remainder As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            ' Example: "0000100000" becomes "1000,00".
            OriginalAmount = OriginalAmount.TrimStart("0").Trim
            OriginalAmount = OriginalAmount.PadLeft(3, "0"c)
            If OriginalAmount.Length > 2 Then
                OriginalAmount = OriginalAmount.Insert(OriginalAmount.Length - 2, ",")
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Holds up to three deductions, each as a date and an amount, all as text.
    ''' </summary>
    Private Class clsBGC_TK21
        Public PayeeCreditTransferNumber As String = ""
        Public DeductionDateOfFirstDeduction As String = ""
        Public AmountDeductedInFirstDeduction As String = ""
        Public DeductionDateOfSecondDeduction As String = ""
        Public AmountDeductedInSecondDeduction As String = ""
        Public DeductionDateOfThirdDeduction As String = ""
        Public AmountDeductedInThirdDeduction As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            ' Unlike the other amounts here, these get no decimal comma and no Trim. "0001250"
            ' becomes "1250", and spaces are kept.
            AmountDeductedInFirstDeduction = AmountDeductedInFirstDeduction.TrimStart("0")
            ' Restores a three-digit zero when the amount was empty or all zeros. This is the same
            ' width the comma-formatted amounts are padded to, but without the comma.
            If AmountDeductedInFirstDeduction = "" Then AmountDeductedInFirstDeduction = "000"

            AmountDeductedInSecondDeduction = AmountDeductedInSecondDeduction.TrimStart("0")
            If AmountDeductedInSecondDeduction = "" Then AmountDeductedInSecondDeduction = "000"

            AmountDeductedInThirdDeduction = AmountDeductedInThirdDeduction.TrimStart("0")
            If AmountDeductedInThirdDeduction = "" Then AmountDeductedInThirdDeduction = "000"

        End Sub
    End Class

    ''' <summary>
    ''' Holds a free-text line tied to a credit transfer number. Both fields are normalised.
    ''' </summary>
    Private Class clsBGC_TK25
        Public PayeeCreditTransferNumber As String = ""
        Public Information As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            Information = Information.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Name and extra information are trimmed so that padded fields compare and display without
    ''' spaces.
    ''' </summary>
    Private Class clsBGC_TK26
        Public PayeeCreditTransferNumber As String = ""
        Public PayeeName As String = ""
        Public ExtraInformation As String = ""
        Public Sub Adjust()
            PayeeName = PayeeName.Trim
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            ExtraInformation = ExtraInformation.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Only the credit transfer number is normalised. Address, postal code and town keep any
    ''' padding they had when assigned.
    ''' </summary>
    Private Class clsBGC_TK27
        Public PayeeCreditTransferNumber As String = ""
        Public PayeeAddress As String = ""
        Public PayeePostalCode As String = ""
        Public PayeeTown As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
        End Sub
    End Class

    ''' <summary>
    ''' Holds the closing totals for one sender. The positive and negative totals are separate text
    ''' fields, and each is formatted the same way.
    ''' </summary>
    Private Class clsBGC_TK29
        Public SendersBankgiroNumber As String = ""
        Public NumberOfPaymentRecords As String = ""
        Public TotalAmount As String = ""
        Public NegativeTotalAmount As String = ""
        Public Sub Adjust()
            ' Counts get no padding: "000042" becomes "42", but a count of all zeros becomes ""
            ' rather than "0".
            NumberOfPaymentRecords = NumberOfPaymentRecords.TrimStart("0").Trim
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0").Trim

            TotalAmount = TotalAmount.TrimStart("0").Trim
            TotalAmount = TotalAmount.PadLeft(3, "0"c)
            If TotalAmount.Length > 2 Then
                TotalAmount = TotalAmount.Insert(TotalAmount.Length - 2, ",")
            End If

            ' The negative total is formatted the same way as TotalAmount and carries no minus
            ' sign. Its sign comes only from which field holds it.
            NegativeTotalAmount = NegativeTotalAmount.TrimStart("0").Trim
            NegativeTotalAmount = NegativeTotalAmount.PadLeft(3, "0"c)
            If NegativeTotalAmount.Length > 2 Then
                NegativeTotalAmount = NegativeTotalAmount.Insert(NegativeTotalAmount.Length - 2, ",")
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Totals record that carries only the sender number and record count, both with leading zeros
    ''' stripped.
    ''' </summary>
    Private Class clsBGCSP_TK29
        Public SendersBankgiroNumber As String = ""
        Public NumberOfPaymentRecords As String = ""

        Public Sub Adjust()
            NumberOfPaymentRecords = NumberOfPaymentRecords.TrimStart("0").Trim
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0").Trim
        End Sub

    End Class

    ''' <summary>
    ''' Totals record with a count of balance records. As in clsBGC_TK29, an all-zero count becomes
    ''' "".
    ''' </summary>
    Private Class clsBGC_TK29_RR
        Public SendersBankgiroNumber As String = ""
        Public NumberOfBalanceRecords As String = ""
        Public Sub Adjust()
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0").Trim
            NumberOfBalanceRecords = NumberOfBalanceRecords.TrimStart("0").Trim
        End Sub

    End Class

    ''' <summary>
    ''' Holds a transfer to a bank account. The clearing number, payment identification and salary
    ''' code keep their leading zeros.
    ''' </summary>
    Private Class clsBGC_TK40
        Public PayeeCreditTransferNumber As String = ""
        Public PayeeClearingNumber As String = ""
        Public PayeeAccountNumber As String = ""
        Public PaymentIdentification As String = ""
        Public CodeForSalary As String = ""
        Public Sub Adjust()
            PayeeCreditTransferNumber = PayeeCreditTransferNumber.TrimStart("0").Trim
            ' Example: "0000123456789" becomes "123456789". This field is not trimmed before the
            ' zeros are stripped, so a leading space would keep the zeros.
            PayeeAccountNumber = PayeeAccountNumber.TrimStart("0").Trim

        End Sub
    End Class

    Partial Private Class clsBGC_TK40_RR
        ''' <summary>
        ''' These balances and their sign fields are stored as plain strings. Nothing in this class
        ''' pads them or adds a decimal comma.
        ''' </summary>
        Public OpeningBalance As String = ""
        Public NegativeOpeningBalance As String = ""
        Public OpeningBalanceDeductions As String = ""
        Public MinusSign1 As String = ""

        Public TotalAmountProcessedInvoices As String = ""
        Public NegativeTotalAmount As String = ""
        Public TotalAmountProcessedDeductions As String = ""
        Public MinusSign2 As String = ""

    End Class


End Module
