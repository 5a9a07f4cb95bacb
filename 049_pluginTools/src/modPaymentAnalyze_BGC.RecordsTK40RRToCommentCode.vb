Option Explicit On
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Math
Imports System.Xml.Schema
Imports System.Web
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Mail

Partial Module modPaymentAnalyze_BGC

    Partial Private Class clsBGC_TK40_RR

        Public Sub Adjust()
            ' Adjust must run exactly once per record. A second pass finds no leading zeros and
            ' inserts another comma, so "123,45" would become "123,,45". These four fields have no
            ' initializer, so each must be assigned from the record before Adjust; otherwise
            ' TrimStart is called on Nothing and throws.
            OpeningBalance = OpeningBalance.TrimStart("0"c).Trim
            ' An all-zero field strips to "" and is set to "000", which the next step turns into
            ' "0,00".
            OpeningBalance = OpeningBalance.PadLeft(3, "0"c)
            ' The last two digits are öre, so the comma goes in front of them: "000000000012345"
            ' becomes "12345" and then "123,45". A value with only one or two significant digits
            ' is padded first, e.g. "000000000000005" becomes "0,05".
            If OpeningBalance.Length > 2 Then
                OpeningBalance = OpeningBalance.Insert(OpeningBalance.Length - 2, ",")
            End If

            OpeningBalanceDeductions = OpeningBalanceDeductions.TrimStart("0"c).Trim
            OpeningBalanceDeductions = OpeningBalanceDeductions.PadLeft(3, "0"c)
            If OpeningBalanceDeductions.Length > 2 Then
                OpeningBalanceDeductions = OpeningBalanceDeductions.Insert(OpeningBalanceDeductions.Length - 2, ",")
            End If

            TotalAmountProcessedInvoices = TotalAmountProcessedInvoices.TrimStart("0"c).Trim
            TotalAmountProcessedInvoices = TotalAmountProcessedInvoices.PadLeft(3, "0"c)
            If TotalAmountProcessedInvoices.Length > 2 Then
                TotalAmountProcessedInvoices = TotalAmountProcessedInvoices.Insert(TotalAmountProcessedInvoices.Length - 2, ",")
            End If

            TotalAmountProcessedDeductions = TotalAmountProcessedDeductions.TrimStart("0"c).Trim
            TotalAmountProcessedDeductions = TotalAmountProcessedDeductions.PadLeft(3, "0"c)
            If TotalAmountProcessedDeductions.Length > 2 Then
                TotalAmountProcessedDeductions = TotalAmountProcessedDeductions.Insert(TotalAmountProcessedDeductions.Length - 2, ",")
            End If
        End Sub
    End Class

    Private Class clsBGC_TK41_RR
        ''' <summary>
        ''' MinusSign1 and MinusSign2 are never changed by Adjust. The sign stays apart from the
        ''' amount strings, and Adjust never adds a minus to them.
        ''' </summary>
        Public TotalAmountPaidInvoices As String = ""  '200      N. number mask ║000000000000000║
        Public CreditInvoices As String = ""  '200      N. number mask ║000000000000000║
        Public MinusSign1 As String = ""  '200      N. number mask ║000000000000000║
        Public TotalAmountCancelledInvoices As String = ""  '200      N. number mask ║000000000000000║
        Public TotalAmountCancelledDeductions As String = ""  '200      N. number mask ║000000000000000║
        Public MinusSign2 As String = ""  '200      N. number mask ║000000000000000║

        Public Sub Adjust()
            ' Leading zeros are stripped before spaces are trimmed, so zeros that follow leading
            ' spaces are kept. " 0012" ends up as "0012" and then "00,12".
            TotalAmountPaidInvoices = TotalAmountPaidInvoices.TrimStart("0"c).Trim
            TotalAmountPaidInvoices = TotalAmountPaidInvoices.PadLeft(3, "0"c)
            If TotalAmountPaidInvoices.Length > 2 Then
                TotalAmountPaidInvoices = TotalAmountPaidInvoices.Insert(TotalAmountPaidInvoices.Length - 2, ",")
            End If

            CreditInvoices = CreditInvoices.TrimStart("0"c).Trim
            CreditInvoices = CreditInvoices.PadLeft(3, "0"c)
            If CreditInvoices.Length > 2 Then
                CreditInvoices = CreditInvoices.Insert(CreditInvoices.Length - 2, ",")
            End If

            TotalAmountCancelledInvoices = TotalAmountCancelledInvoices.TrimStart("0"c).Trim
            TotalAmountCancelledInvoices = TotalAmountCancelledInvoices.PadLeft(3, "0"c)
            If TotalAmountCancelledInvoices.Length > 2 Then
                TotalAmountCancelledInvoices = TotalAmountCancelledInvoices.Insert(TotalAmountCancelledInvoices.Length - 2, ",")
            End If

            TotalAmountCancelledDeductions = TotalAmountCancelledDeductions.TrimStart("0"c).Trim
            TotalAmountCancelledDeductions = TotalAmountCancelledDeductions.PadLeft(3, "0"c)
            If TotalAmountCancelledDeductions.Length > 2 Then
                TotalAmountCancelledDeductions = TotalAmountCancelledDeductions.Insert(TotalAmountCancelledDeductions.Length - 2, ",")
            End If

        End Sub

    End Class

    Private Class clsBGC_TK42_RR
        ''' <summary>
        ''' Only TotalAmountReportedInvoices, ReportedDeductions, ClosingBalance and
        ''' ClosingBalanceDeductions get the decimal comma. The two Negative fields and both sign
        ''' fields stay exactly as read.
        ''' </summary>
        Public TotalAmountReportedInvoices As String = ""  '200      N. number mask ║000000000000000║
        Public NegativeTotalAmountReportedInvoices As String = ""  '200      N. number mask ║000000000000000║
        Public ReportedDeductions As String = ""  '200      N. number mask ║000000000000000║
        Public MinusSign1 As String = ""  '200      N. number mask ║000000000000000║
        Public ClosingBalance As String = ""  '200      N. number mask ║000000000000000║
        Public NegativeClosingBalance As String = ""  '200      N. number mask ║000000000000000║
        Public ClosingBalanceDeductions As String = ""  '200      N. number mask ║000000000000000║
        Public MinusSign2 As String = ""  '200      N. number mask ║000000000000000║

        Public Sub Adjust()
            TotalAmountReportedInvoices = TotalAmountReportedInvoices.TrimStart("0"c).Trim
            TotalAmountReportedInvoices = TotalAmountReportedInvoices.PadLeft(3, "0"c)
            If TotalAmountReportedInvoices.Length > 2 Then
                TotalAmountReportedInvoices = TotalAmountReportedInvoices.Insert(TotalAmountReportedInvoices.Length - 2, ",")
            End If

            ReportedDeductions = ReportedDeductions.TrimStart("0"c).Trim
            ReportedDeductions = ReportedDeductions.PadLeft(3, "0"c)
            If ReportedDeductions.Length > 2 Then
                ReportedDeductions = ReportedDeductions.Insert(ReportedDeductions.Length - 2, ",")
            End If

            ClosingBalance = ClosingBalance.TrimStart("0"c).Trim
            ClosingBalance = ClosingBalance.PadLeft(3, "0"c)
            If ClosingBalance.Length > 2 Then
                ClosingBalance = ClosingBalance.Insert(ClosingBalance.Length - 2, ",")
            End If

            ClosingBalanceDeductions = ClosingBalanceDeductions.TrimStart("0"c).Trim
            ClosingBalanceDeductions = ClosingBalanceDeductions.PadLeft(3, "0"c)
            If ClosingBalanceDeductions.Length > 2 Then
                ClosingBalanceDeductions = ClosingBalanceDeductions.Insert(ClosingBalanceDeductions.Length - 2, ",")
            End If

        End Sub

    End Class

    Private Class clsBGC_TK43_RR
        ''' <summary>
        ''' The default is midnight of the same day 100 years before the instance is created. A date
        ''' never filled from the record therefore stays far in the past. It is computed for each
        ''' instance at construction, not once for the class.
        ''' </summary>
        Public DateOfPaymentDeduction As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)  '200      DDMMYY
        Public AmountOfInvoicesAndDeductions As String = ""  '200      N. number  mask ║000000000000000║
        Public MinusSign1 As String = ""  '1      N. sign
        Public AmountOfCreditInvoices As String = ""  '200      N. number   mask ║000000000000000║
        Public MinusSign2 As String = ""  '1      N. sign
        Public CommentCode As String = ""  '200      AN.

        Public Sub Adjust()
            AmountOfInvoicesAndDeductions = AmountOfInvoicesAndDeductions.TrimStart("0"c).Trim
            AmountOfInvoicesAndDeductions = AmountOfInvoicesAndDeductions.PadLeft(3, "0"c)
            If AmountOfInvoicesAndDeductions.Length > 2 Then
                AmountOfInvoicesAndDeductions = AmountOfInvoicesAndDeductions.Insert(AmountOfInvoicesAndDeductions.Length - 2, ",")
            End If

            AmountOfCreditInvoices = AmountOfCreditInvoices.TrimStart("0"c).Trim
            AmountOfCreditInvoices = AmountOfCreditInvoices.PadLeft(3, "0"c)
            If AmountOfCreditInvoices.Length > 2 Then
                AmountOfCreditInvoices = AmountOfCreditInvoices.Insert(AmountOfCreditInvoices.Length - 2, ",")
            End If

            ' The code is looked up with a "K" prefix, so a raw " 12" is searched as "K12". On
            ' success CommentCode is replaced by the description text, so the raw code is no
            ' longer available after Adjust.
            Try
                CommentCode = CType(gCommentCodes("K" & CommentCode.Trim()), clsBGC_CommentCode).Description
            Catch ex As Exception
                ' A missing key or an entry of another type raises here. It is logged as a warning
                ' and CommentCode keeps the raw code.
                LogMessage(">>> WARNING in Adjust:" & ex.Message & "(K" & CommentCode.Trim() & ")", LogMessageEnum.eWarning, True)
            End Try

        End Sub

    End Class

    Private Class clsBGC_TK49
        ''' <summary>
        ''' Error record. Only Comment is trimmed; both code fields keep their padding, because they
        ''' are joined as the lookup key.
        ''' </summary>
        Public AlphabeticalErrorCode As String = ""  '1      AN.
        Public NumericErrorCode As String = ""  '2      N. number  x01 - x99
        Public Comment As String = ""  '40     AN.
        Public ErrorDescription As String = ""

        Public Sub Adjust()
            Comment = Comment.Trim
            Try
                ' The key joins both code parts untrimmed, so spaces in either field change the
                ' key. Any failure in the lookup is swallowed and ErrorDescription stays "".
                ErrorDescription = CType(gBGC_ErrorCodes(AlphabeticalErrorCode & NumericErrorCode), clsBGC_TK49_DETAIL).ErrorDescription
            Catch ex As Exception
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Values held in gBGC_ErrorCodes. Each pairs an error code with the text that
    ''' clsBGC_TK49.Adjust copies into ErrorDescription.
    ''' </summary>
    Private Class clsBGC_TK49_DETAIL
        Public ErrorCode As String = ""
        Public ErrorDescription As String = ""
        Public Sub New(Code As String, Description As String)
            ErrorCode = Code
            ErrorDescription = Description
        End Sub
    End Class

    Private Class clsBGC_TK54
        Public PayeePlusGiroNumber As String = ""  '10     AN.
        Public InvoiceNumber As String = ""  '25     AN.
        Public Amount As String = ""  '17     N.number pos 10-15 = Kr, pos 16-17 = Öre  ║0000000000000000,00║
        Public PaymentDate As String = ""  '6      D
        Public Information As String = ""  '30     AN.

        Public Sub Adjust()
            ' Stripping leading zeros means the giro number no longer has the field's fixed width.
            PayeePlusGiroNumber = PayeePlusGiroNumber.TrimStart("0"c).Trim
            ' Amount gets the decimal comma. PaymentDate stays as the raw six-character text and
            ' is not touched here.
            Amount = Amount.TrimStart("0"c).Trim
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If

            ' Leading and trailing spaces are trimmed first, then runs of whitespace inside the
            ' invoice number collapse to one space, so "AB   12" becomes "AB 12".
            InvoiceNumber = Regex.Replace(InvoiceNumber.Trim, "\s+", " ")
            Information = Information.Trim
        End Sub

    End Class

    Private Class clsBGC_TK65
        Public PayeePlusGiroNumber As String = ""  '10     AN.
        Public Information As String = ""  '30     AN.

        Public Sub Adjust()
            PayeePlusGiroNumber = PayeePlusGiroNumber.TrimStart("0"c).Trim
            Information = Information.Trim
        End Sub

    End Class

    Private Class clsBGC_TKLB
        Public AmendmentCode As String = ""  '2      AN. The value of the amendment code for account readjustment is "SD"
        Public SendersCustomerNumber As String = ""  '3      N.
        Public SendersBankgiroNumber As String = ""  '10     N.
        Public PayeeBankNumber As String = ""  '19     AN.
        Public SpecifiedDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)  '6      DDMMYY
        Public NewDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)  '6      DDMMYY
        Public Amount As String = ""  '13     N. number pos 10-11 = Kr, pos 12-13 = Öre	mask ║0000000000,00║
        Public CodeForPlusGiroNumber As String = ""  '1, Code for Plusgiro-nummer on TK20 -- rule: 8 = plusgiro account
        Public Currency As String = ""  '2      AN.

        Public Sub Adjust()
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0"c).Trim
            ' Unlike the other numbers here, PayeeBankNumber is not trimmed, so trailing padding
            ' spaces stay. SpecifiedDate and NewDate are not changed by Adjust.
            PayeeBankNumber = PayeeBankNumber.TrimStart("0"c)
            Amount = Amount.TrimStart("0"c).Trim
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If
        End Sub

    End Class

    Private Class clsBGCIP_TK0
        Public SendersBankgiroNumber As String = "" '10     N. Must start with '008' otherwise section is ignored
        Public SendersCreationDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)  '6 D.
        Public SendersName As String = ""   '30 AN.
        Public SendersAddress As String = ""    '30 AN.
        Public PaymentDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public LayoutCode As String = ""    '1 N. = "1" = Mer betalinfo
        Public Sub Adjust()
            ' Leading zeros are stripped here. Any check on the leading digits of the bankgiro
            ' number therefore has to be made on the value before Adjust runs.
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0"c).Trim()
            SendersName = SendersName.Trim()
            SendersAddress = SendersAddress.Trim()
            LayoutCode = LayoutCode.Trim()
        End Sub
        '"TK0"   00        10  an        043-052  Senders Bgc no.
        '        01         6  dt        053-058  Senders creation date
        '        02        30  an        059-088  Senders name
        '        03        30  an        089-118  Senders address
        '        04         6  dt        119-124  Payment date
        '        05         1  n         125-125  Layout code
    End Class

    Private Class clsBGCIP_TK2
        Public PayeeOrSupplierNumber As String = "" '15 AN. Debit  control specification (e.g. credit control number or  invoice num-ber); Justified to right with "0".
        Public PayeeName1 As String = ""    '30 AN.
        Public PayeeName2 As String = ""    '30 AN.
        Public Sub Adjust()
            ' The payee number is only trimmed. The zeros it is right-justified with stay, unlike
            ' the bankgiro numbers, which lose them.
            PayeeOrSupplierNumber = PayeeOrSupplierNumber.Trim()
            PayeeName1 = PayeeName1.Trim()
            PayeeName2 = PayeeName2.Trim()
        End Sub
    End Class
    '"TK2"   00        15  an        043-057  Payee or supplier number
    '        02        30  an        058-087  Payee name 1      
    '        03        30  an        088-117  Payee name 2      

    Private Class clsBGCIP_TK3
        Public PayeeOrSupplierNumber As String = "" '15 AN.  Debit  control specification (e.g. credit control number or  invoice num-ber); Justified to right with "0".
        Public PayeeStreetAddress As String = ""    '30 AN.
        Public PayeeTownAndCountry As String = ""   '30 AN. Less than.    30, Filled out with spaces.        Justified to the left.
        Public RiksbanksCountryCode As String = ""  '2  N.
        Public CodeForCostDebiting As String = ""   '1 AN.  Cost debit code: "0" = No cost debiting or US$ account, blank for other.
        Public CodeForMeansOfPayment As String = "" '1 N.   Code for means of payment on account, Transactions with previous supplier number "8 " have code for means of payment "9".   Otherwise code for means of payment = 0.
        Public CodeForPaymentMethod As String = ""  '1 the words "NY RUTIN" can be found at the code position.  Otherwise blank.
        Public Sub Adjust()
            ' As in clsBGCIP_TK2, the payee number keeps its leading zeros. Every field here is
            ' trimmed only, and the codes stay text, with "" where the field was blank.
            PayeeOrSupplierNumber = PayeeOrSupplierNumber.Trim()
            PayeeStreetAddress = PayeeStreetAddress.Trim()
            PayeeTownAndCountry = PayeeTownAndCountry.Trim()
            RiksbanksCountryCode = RiksbanksCountryCode.Trim()
            CodeForCostDebiting = CodeForCostDebiting.Trim()
            CodeForMeansOfPayment = CodeForMeansOfPayment.Trim()
            CodeForPaymentMethod = CodeForPaymentMethod.Trim()
        End Sub
    End Class
    '"TK3"   00        15  an        065-079  Payee or supplier number
    '        02        30  an        080-109  Payee street address
    '        03        30  an        110-139  Payee town and country      Less than.    30, Filled out with spaces.        Justified to the left.
    '        04         2  n         140-141  Riksbanks country code
    '        05         1  an        142-142  Cost debit code             '0' = No cost debiting or US$ account, blank for other.
    '        06         1  n         143-143  Code for means of           Transactions with previous supplier number "8 " have code for means of payment "9".   Otherwise code for means of payment = 0.
    '                                          payment on account
    '        07             an        144-144  Code for payment method      The words "NY RUTIN" can be found at the code position.  Otherwise blank.

    Private Class clsBGCIP_TK4
        Public PayeeOrSupplierNumber As String = "" 'an      15    Debit control specification(e.g. credit control number or invoice number). Right justified with zeros.
        Public Identification1 As String = ""   'an      80    Identification 1
        Public Identification2 As String = ""   'an      80    Identification 2
        Public Identification3 As String = ""   'an      80    Identification 3
        Public Sub Adjust()
            ' The identification fields are trimmed only. Their inner spacing is kept, unlike the
            ' whitespace collapse done on clsBGC_TK54.InvoiceNumber.
            PayeeOrSupplierNumber = PayeeOrSupplierNumber.Trim()
            Identification1 = Identification1.Trim()
            Identification2 = Identification2.Trim()
            Identification3 = Identification3.Trim()
        End Sub
    End Class
    '"TK4"   00        15  an        015-030  Payee or supplier number
    '                                        'Debit control specification(e.g. credit control number or invoice number).  Right justified with zeros.
    '        11        80  an        031-110  Identification 1
    '        12        80  an        111-190  Identification 2
    '        13        80  an        191-270  Identification 3

    Private Class clsBGCIP_TK5
        Public PayeeOrSupplierNumber As String = ""
        Public PaymentsSpecification As String = "" '30     AN. Specification of payment
        Public CustomerAmount As String = "" '15     N.   The amount the customer has in the currency specified, in the bank sent with an error-free in the supplier system.  
        Public ForexAccount As String = ""  '35     AN.   Foreign Supplier Account
        Public CurrencyCode As String = ""  '3      N.    Each bank specifies the code, for SWIFT is recommended
        Public FinalMonitoringDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo) 'Final monitoring of how many days? Today + 30, 60, 90 et c
        Public Code As String = "" '1      N.    0, 1, 2, 3  0 not having posting and without monitoring
        Public InvoiceAmount As String = "" '11     N.     The invoice amount is shown in accounting currency
        Public RiksbanksIdentificationCode As String = "" '2      N.    Comes by bank (conversion codes for currency conversion)

        Public Sub Adjust()
            PayeeOrSupplierNumber = PayeeOrSupplierNumber.Trim()
            PaymentsSpecification = PaymentsSpecification.Trim()
            ' CustomerAmount and InvoiceAmount get the decimal comma. The payee number, account
            ' and codes are only trimmed, and FinalMonitoringDate is left as set.
            CustomerAmount = CustomerAmount.TrimStart("0"c).Trim()
            CustomerAmount = CustomerAmount.PadLeft(3, "0"c)
            If CustomerAmount.Length > 2 Then
                CustomerAmount = CustomerAmount.Insert(CustomerAmount.Length - 2, ",")
            End If

            ForexAccount = ForexAccount.Trim()
            CurrencyCode = CurrencyCode.Trim()
            Code = Code.Trim()

            InvoiceAmount = InvoiceAmount.TrimStart("0"c).Trim()
            InvoiceAmount = InvoiceAmount.PadLeft(3, "0"c)
            If InvoiceAmount.Length > 2 Then
                InvoiceAmount = InvoiceAmount.Insert(InvoiceAmount.Length - 2, ",")
            End If
            RiksbanksIdentificationCode = RiksbanksIdentificationCode.Trim()

        End Sub
    End Class
    '"TK5"   77        15  an        043-057  Payee or supplier number
    '        04        30  an        058-087  Payments specification
    '        07        15  n         088-102  Customer amount
    '        08        33  an        103-135  Forex account
    '        06         3  n         136-138  Currency code
    '        09         6  dt        139-144  Unused
    '        10         2  n         145-146  Code
    '        12        11  n         147-157  Invoice amount
    '        13         2  n         158-159  Riksbanks identification code


    Private Class clsBGCIP_TK6
        Public PayeeOrSupplierNumber As String = ""
        Public PaymentsSpecification As String = "" '30     AN. Specification of payment
        Public CustomerAmount As String = "" '15     N.   The amount the customer has in the currency specified, in the bank sent with an error-free in the supplier system.  
        Public ForexAccount As String = ""  '35     AN.   Foreign Supplier Account
        Public CurrencyCode As String = ""  '3      N.    Each bank specifies the code, for SWIFT is recommended
        Public PaymentDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo) 'If post date is entered in the invoicing system, the payment date must be entered in the SWIFT occurred-recording payment. After the post date is entered in this field is carried over to subsequent SWIFT trans-actions.
        Public Code As String = "" '1      N.    0, 1, 2, 3  0 not having posting and without monitoring
        Public InvoiceAmount As String = "" '11     N.     The invoice amount is shown in accounting currency
        Public RiksbanksIdentificationCode As String = "" '2      N.    Comes by bank (conversion codes for currency conversion)

        Public Sub Adjust()
            PayeeOrSupplierNumber = PayeeOrSupplierNumber.Trim()
            PaymentsSpecification = PaymentsSpecification.Trim()
            ' Same handling as clsBGCIP_TK5.Adjust. PaymentDate is not changed here.
            CustomerAmount = CustomerAmount.TrimStart("0"c).Trim()
            CustomerAmount = CustomerAmount.PadLeft(3, "0"c)
            If CustomerAmount.Length > 2 Then
                CustomerAmount = CustomerAmount.Insert(CustomerAmount.Length - 2, ",")
            End If

            ForexAccount = ForexAccount.Trim()
            CurrencyCode = CurrencyCode.Trim()
            Code = Code.Trim()

            InvoiceAmount = InvoiceAmount.TrimStart("0"c).Trim()
            InvoiceAmount = InvoiceAmount.PadLeft(3, "0"c)
            If InvoiceAmount.Length > 2 Then
                InvoiceAmount = InvoiceAmount.Insert(InvoiceAmount.Length - 2, ",")
            End If
            RiksbanksIdentificationCode = RiksbanksIdentificationCode.Trim()

        End Sub

    End Class
    '"TK6"   99        15  an        043-057  Payee or supplier number                               dito
    '        04        30  an        058-087  Payments specification                                  1
    '        07        15  n         088-102  Customer amount                                         2
    '        08        33  an        103-135  Forex account                                           3
    '        06         3  n         136-138  Currency code                                           4
    '        09         6  dt        139-144  Unused                                                  5        Blank
    '        10         2  n         145-146  Code, should be            Even though the bank usually  6
    '                                          "" or "0"                 does not register  a particular
    '                                                                    code in this position, the cus-tomer may enter a code given in the left hand column
    '        12        11  n         147-157  Invoice amount                                          7
    '        13         2  n         158-159  Riksbanks identification   Comes by bank (conversion code  8
    '                                          code                      for currency conversion).

    Private Class clsBGCIP_TK7
        Public PayeeOrSupplierNumber As String = "" '15     AN. The reference specification that pertains to an invoice line in this case and who link to a certain  invoice
        Public RiksbankCode As String = "" '2      N.  The exchange rate on the date is entered the monitoring. The result of  currency conversion is shown
        Public Sub Adjust()
            PayeeOrSupplierNumber = PayeeOrSupplierNumber.Trim()
            RiksbankCode = RiksbankCode.Trim()
        End Sub
    End Class
    '"TK7"   68        15  an        031-045  Payee or supplier number    
    '        13         2  n         158-159  Riksbankskod                   

    Private Class clsBGCIP_TK9
        ''' <summary>
        ''' Trailer record. Only TotalAmount is money; the other numeric fields are counts or hash
        ''' totals.
        ''' </summary>
        Public SendersBankgiroNumber As String = ""
        Public TotalAmount As String = ""
        Public HashTotalPayeeNumbers As String = ""
        Public NumberOfPaymentRecords As String = ""
        Public HashTotalInvoiceAmounts As String = ""

        Public Sub Adjust()
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0"c).Trim()

            ' TotalAmount gets the comma. The hash totals and the record count below are plain
            ' integers, so an empty field becomes "0" rather than "000" and no comma is added.
            TotalAmount = TotalAmount.TrimStart("0"c).Trim()
            TotalAmount = TotalAmount.PadLeft(3, "0"c)
            If TotalAmount.Length > 2 Then
                TotalAmount = TotalAmount.Insert(TotalAmount.Length - 2, ",")
            End If

            ' "0000012345" becomes "12345", and "0000000000" becomes "0".
            HashTotalPayeeNumbers = HashTotalPayeeNumbers.TrimStart("0"c).Trim()
            If HashTotalPayeeNumbers = "" Then
                HashTotalPayeeNumbers = "0"
            End If

            NumberOfPaymentRecords = NumberOfPaymentRecords.TrimStart("0"c).Trim()
            If NumberOfPaymentRecords = "" Then
                NumberOfPaymentRecords = "0"
            End If

            HashTotalInvoiceAmounts = HashTotalInvoiceAmounts.TrimStart("0"c).Trim()
            If HashTotalInvoiceAmounts = "" Then
                HashTotalInvoiceAmounts = "0"
            End If

        End Sub

    End Class
    '"TK9"   68        10  n         058-067  Senders bankgiro number
    '        04        15  n         068-082  Total amount
    '        05        10  n         083-092  Hash total of payee

    Private Class clsBGC_TK01
        ''' <summary>
        ''' SendersCreationDate keeps its default until it is assigned; Adjust does not touch it.
        ''' </summary>
        Public SendersCreationDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)  '6      DDMMYY
        Public Product As String = ""  '40     AN.
        Public CurrencyCode As String = ""  '3      N., ISO currency code
        Public SendersCustomerNumber As String = ""  '9      AN., SendersCustomerNumber should begin with 0400 to be able to pay BGC.
        Public SendersBankgiroNumber As String = ""  '10     N., CAUTION: Bankgiro information, senders Bankgiro no. is a supplied bankgiro no., no requirement is done on format. Payment is done to both bankgiro no.

        Public Sub Adjust()
            Product = Product.Trim()
            CurrencyCode = CurrencyCode.Trim()
            ' The customer number is only trimmed, so its leading zeros stay, while the bankgiro
            ' number below loses them.
            SendersCustomerNumber = SendersCustomerNumber.Trim()
            SendersBankgiroNumber = SendersBankgiroNumber.TrimStart("0"c).Trim()
        End Sub

    End Class

    Private Class clsBGC_TK35
        Public SalaryPayDay As String = ""  '6      DDMMYY
        Public PayeesAccountNumber As String = ""  '14     AN.
        Public Amount As String = ""  '13     N.
        Public EmploymentDetails As String = ""  '25     AN.
        Public PaymentIdentification As String = ""  '40     AN.
        Public Sub Adjust()
            ' SalaryPayDay stays as trimmed DDMMYY text, not a Date.
            SalaryPayDay = SalaryPayDay.Trim()
            PayeesAccountNumber = PayeesAccountNumber.Trim()
            ' Same amount rule as elsewhere: "0000000250000" becomes "2500,00".
            Amount = Amount.TrimStart("0"c).Trim()
            Amount = Amount.PadLeft(3, "0"c)
            If Amount.Length > 2 Then
                Amount = Amount.Insert(Amount.Length - 2, ",")
            End If
            EmploymentDetails = EmploymentDetails.Trim()
            PaymentIdentification = PaymentIdentification.Trim()
        End Sub

    End Class

    Private Class clsBGC_TK09
        Public SendersCreationDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public TotalAmount As String = "" '13 N.
        Public NumberOfPaymentRecords As String = "" '6  n
        Public Sub Adjust()
            ' TotalAmount is money and gets the comma. NumberOfPaymentRecords is a count and stays
            ' a plain integer, e.g. "000042" becomes "42" and "000000" becomes "0".
            TotalAmount = TotalAmount.TrimStart("0"c).Trim()
            TotalAmount = TotalAmount.PadLeft(3, "0"c)
            If TotalAmount.Length > 2 Then
                TotalAmount = TotalAmount.Insert(TotalAmount.Length - 2, ",")
            End If
            NumberOfPaymentRecords = NumberOfPaymentRecords.TrimStart("0"c).Trim()
            If NumberOfPaymentRecords = "" Then
                NumberOfPaymentRecords = "0"
            End If
        End Sub
        '"TK9"   10        13  n         015-027  Total amount
        '        02         6  n         028-033  Number of payment records

    End Class

    ''' <summary>
    ''' Values held in gCommentCodes. clsBGC_TK43_RR.Adjust copies Description into CommentCode.
    ''' </summary>
    Private Class clsBGC_CommentCode
        Public Description As String = ""
    End Class

End Module
