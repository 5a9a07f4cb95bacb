' Record classes for payment lines, each with public fields that a caller fills from a parsed line
' and then normalises in place by calling Adjust once. Every Adjust trims its text fields and
' rewrites OrderedAmount, a digit string without a separator, into a comma-decimal string whose
' last two digits are the fraction. The CBP record also replaces its one-letter urgency code with
' a readable label. The message record can be tested for one fixed text, and PaymentTypeRecord
' pairs an id with its description. Running Adjust twice adds a second comma, so "123,45" would
' become "123,4,5".
Partial Module modPaymentAnalyze_NORDEA

    Partial Private Class clsNORDEA_PI00_03_CBP

        ''' <summary>
        ''' Normalises the record in place; the amount steps must run in this order, because padding
        ''' only works once the leading zeros are gone.
        ''' </summary>
        Public Sub Adjust()
            PaymentType = PaymentType.Trim()
            ' Removes leading zeros first, so "000012345" becomes "12345" and then "123,45"; an
            ' all-zero or empty amount becomes "" here and ends up as "0,00".
            OrderedAmount = OrderedAmount.TrimStart(New Char() {"0"c}).Trim()
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            ' The value has at least three digits now, so "5" or "50" become "0,05" or "0,50".
            If OrderedAmount.Length > 2 Then OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            TransferPurpose = TransferPurpose.Trim()
            PaymentUrgency = PaymentUrgency.Trim()
            ' Trimming happens before this check, so an all-blank code reaches the empty case; any
            ' other unlisted code is kept as it is.
            Select Case PaymentUrgency
                Case "N" : PaymentUrgency = "Normal (N)"
                Case "E" : PaymentUrgency = "Express (E)"
                Case "F" : PaymentUrgency = "Same Day (F)"
                Case "S" : PaymentUrgency = "Intercompany (S)"
                Case "" : PaymentUrgency = "Cheque Payment (blank)"
            End Select
            CurrencyOrderedAmount = CurrencyOrderedAmount.Trim()
            Charges = Charges.Trim()
            SendInCurrency = SendInCurrency.Trim()
        End Sub
    End Class

    '- Betalningsdatum
    '- Skattekontonummer
    '- Nettobelopp (för banköverföringspost)
    '- Meddelande till mottagaren (Betalningsändamål)
    Private Class clsNORDEA_PI00_05
        Public PaymentType As String = ""
        Public BeneficiaryBankgiroNumber As String = ""
        ''' <summary>
        ''' The default is midnight on today's date a hundred years back: the date is formatted with
        ''' a fixed 00:00:00 time and parsed back, which drops the current time of day.
        ''' </summary>
        Public BookingDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss",
                                     System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""
        ''' <summary>
        ''' The message is trimmed by Adjust but otherwise kept as read.
        ''' </summary>
        Public MessageToBeneficiary As String = "" ' detta kan också vara KOD = 09 Bankavgift. Men vi tar ändå inte med dessa i MT940 

        Public Sub Adjust()
            PaymentType = PaymentType.Trim()
            BeneficiaryBankgiroNumber = BeneficiaryBankgiroNumber.Trim()
            ' Same amount rule as the other records: "0000500" becomes "500" and then "5,00".
            OrderedAmount = OrderedAmount.TrimStart(New Char() {"0"c}).Trim()
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            MessageToBeneficiary = MessageToBeneficiary.Trim()
        End Sub
    End Class


    '- Datum
    '- Mottagarens kontonummer/clearingnummer
    '- Nettobelopp (för utbetalning/Leverantörsbetalning)
    Private Class clsNORDEA_PI00_06
        Public PaymentType As String = ""
        Public ClearingNumber As String = ""
        Public BeneficiaryAccountNumber As String = ""
        Public BookingDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss",
                                     System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""

        ''' <summary>
        ''' Trims the clearing and account numbers separately; they are not joined here.
        ''' </summary>
        Public Sub Adjust()
            PaymentType = PaymentType.Trim()
            ClearingNumber = ClearingNumber.Trim()
            BeneficiaryAccountNumber = BeneficiaryAccountNumber.Trim()
            OrderedAmount = OrderedAmount.TrimStart(New Char() {"0"c}).Trim()
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
        End Sub
    End Class

    '- Datum
    '- Mottagarens kontonummer/clearingnummer
    '- Nettobelopp (för inbetalning/Lönetransaktion)
    Private Class clsNORDEA_PI00_08
        Public PaymentType As String = ""
        Public ClearingNumber As String = ""
        Public BeneficiaryAccountNumber As String = ""
        Public BookingDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss",
                                     System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""

        ''' <summary>
        ''' Does the same steps as the record above, field for field.
        ''' </summary>
        Public Sub Adjust()
            PaymentType = PaymentType.Trim()
            ClearingNumber = ClearingNumber.Trim()
            BeneficiaryAccountNumber = BeneficiaryAccountNumber.Trim()
            OrderedAmount = OrderedAmount.TrimStart(New Char() {"0"c}).Trim()
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
        End Sub
    End Class

    '- Datum
    '- Mottagarens kontonummer/clearingnummer
    '- Nettobelopp (för inbetalning/Lönetransaktion) 
    Private Class clsNORDEA_PI00_09
        Public PaymentType As String = ""
        Public ClearingNumber As String = ""
        Public BeneficiaryAccountNumber As String = ""
        Public BookingDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss",
                                     System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""
        Public MessageToBeneficiary As String = ""

        ''' <summary>
        ''' Trims the account fields and the message as well as formatting the amount; the booking
        ''' date is left as it is.
        ''' </summary>
        Public Sub Adjust()
            PaymentType = PaymentType.Trim()
            ClearingNumber = ClearingNumber.Trim()
            BeneficiaryAccountNumber = BeneficiaryAccountNumber.Trim()

            OrderedAmount = OrderedAmount.TrimStart(New Char() {"0"c}).Trim()
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            MessageToBeneficiary = MessageToBeneficiary.Trim()
        End Sub
    End Class


    ''' <summary>
    ''' Keeps currency and charges as trimmed text, with no code-to-label mapping like the one the
    ''' urgency field gets.
    ''' </summary>
    Private Class clsNORDEA_PI00_POR
        Public PaymentType As String = ""
        Public BookingDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss",
                                     System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""
        Public TransferPurpose As String = "" ' "Utlandsbetalning"       , Leverantörsbetalning
        Public PaymentMethod As String = "" ' "Swift"       ,                    Utlandsbetalning
        Public CurrencyOrderedAmount As String = ""
        Public Charges As String = ""
        Public SendInCurrency As String = ""


        ''' <summary>
        ''' Apart from the amount, each field is only trimmed, so empty input stays empty.
        ''' </summary>
        Public Sub Adjust()
            PaymentType = PaymentType.Trim()
            OrderedAmount = OrderedAmount.TrimStart(New Char() {"0"c}).Trim()
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            TransferPurpose = TransferPurpose.Trim()
            PaymentMethod = PaymentMethod.Trim()
            CurrencyOrderedAmount = CurrencyOrderedAmount.Trim()
            Charges = Charges.Trim()
            SendInCurrency = SendInCurrency.Trim()
        End Sub
    End Class

    ''' <summary>
    ''' Holds two message rows, which Adjust trims.
    ''' </summary>
    Private Class clsNORDEA_BM99
        Public MessageRow1 As String = ""
        Public MessageRow2 As String = ""

        Public Sub Adjust()
            MessageRow1 = MessageRow1.Trim()
            MessageRow2 = MessageRow2.Trim()
        End Sub
        ''' <summary>
        ''' Compares the whole first row with one fixed word, so leading or trailing spaces make it
        ''' fail unless Adjust has run first.
        ''' </summary>
        Public Function isFNS() As Boolean
            Return MessageRow1 = "TACKNINGSBIDRAG"
        End Function
    End Class

    ''' <summary>
    ''' Holds an id and its description; both fields are public and stay Nothing unless the
    ''' constructor or a caller sets them.
    ''' </summary>
    Private Class PaymentTypeRecord
        Public Id As String
        Public Description As String
        Public Sub New(ByVal _id As String, ByVal _description As String)
            Id = _id
            Description = _description
        End Sub
    End Class

End Module
