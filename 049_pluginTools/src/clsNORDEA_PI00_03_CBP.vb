' Holds the fields of one PI00_03-layout payment record as public values. BookingDate defaults to
' midnight one hundred years before the current day. There is no Adjust method, so every value
' stays exactly as assigned.
Partial Module modPaymentAnalyze_NORDEA
    Partial Private Class clsNORDEA_PI00_03_CBP
        Public PaymentType As String = ""
        Public BookingDate As Date = DateTime.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""
        Public TransferPurpose As String = ""
        Public PaymentUrgency As String = ""
        Public CurrencyOrderedAmount As String = ""
        Public Charges As String = ""
        Public SendInCurrency As String = ""
    End Class
End Module
