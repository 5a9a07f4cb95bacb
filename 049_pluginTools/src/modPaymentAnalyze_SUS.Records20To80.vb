' Holds one class per record type of a fixed-field payment file. Each class exposes its fields as
' public strings that start empty, plus an Adjust method that normalizes them in place once they
' are filled. Adjust trims whitespace and strips leading zeros from codes, postcodes and line
' numbers. It also turns digit-only amounts into text with a comma before the last two digits. The
' payment record class additionally swaps its payment type and account code for values looked up
' in gPaymentType and gCodeAccount. Amount formatting is not repeatable, since a second Adjust on
' "12,34" yields "12,,34", so each filled record must pass through Adjust only once.
Partial Module modPaymentAnalyze_SUS

	Partial Private Class clsSUS_20
		Public AgreementNo As String = ""
		Public DistributionCode1 As String = ""
		Public NameUnit As String = ""
		Public NameDept As String = ""
		Public DeliveryAddress As String = ""
		Public PlaceName As String = ""
		Public Postcode As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
			NameUnit = NameUnit.Trim
			NameDept = NameDept.Trim
			DeliveryAddress = DeliveryAddress.Trim
			PlaceName = PlaceName.Trim
			' The string "0" is converted to the character '0' for TrimStart, so a postcode of
			' only zeros such as "00000" ends up empty.
			Postcode = Postcode.Trim.TrimStart("0")
			' Trim runs before TrimStart so padded input like " 0042" becomes "42"; in the other
			' order the leading space would stop TrimStart and the zeros would stay.
			DistributionCode1 = DistributionCode1.Trim.TrimStart("0")
		End Sub
	End Class

	''' <summary>
	''' Record with a telephone number and a media-spec copy; every field is trimmed, and only the
	''' distribution code also loses its leading zeros.
	''' </summary>
	Private Class clsSUS_21
		Public AgreementNo As String = ""
		Public DistributionCode1 As String = ""
		Public TelephoneNumber As String = ""
		Public MediaSpecCopy As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
			DistributionCode1 = DistributionCode1.Trim.TrimStart("0")
			TelephoneNumber = TelephoneNumber.Trim
			MediaSpecCopy = MediaSpecCopy.Trim
		End Sub
	End Class

	Private Class clsSUS_22
		Public AgreementNo As String = ""
		Public DistributionCode1 As String = ""
		Public Name As String = ""
		Public COaddress As String = ""
		Public DeliveryAddress As String = ""
		Public PlaceName As String = ""
		Public Postcode As String = ""

		Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
			' Unlike the record 20 and 21 classes, the distribution code here keeps its leading
			' zeros; only the postcode is stripped.
			DistributionCode1 = DistributionCode1.Trim
			Name = Name.Trim
			COaddress = COaddress.Trim
			DeliveryAddress = DeliveryAddress.Trim
            PlaceName = PlaceName.Trim
			Postcode = Postcode.Trim.TrimStart("0")
        End Sub
    End Class

	''' <summary>
	''' Numbered free-text record at agreement level, keyed by agreement number and distribution
	''' code rather than by payment ID.
	''' </summary>
	Private Class clsSUS_25
		Public AgreementNo As String = ""
		Public DistributionCode1 As String = ""
		Public LineNumber As String = ""
		Public TextLines As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
            DistributionCode1 = DistributionCode1.Trim
			' Leading zeros go, so "007" becomes "7" and "000" becomes an empty string.
			LineNumber = LineNumber.Trim.TrimStart("0")
            TextLines = TextLines.Trim
		End Sub
	End Class

	''' <summary>
	''' Payment record, the only class here whose Adjust fills a default and maps codes through
	''' lookup tables; its amounts use the same comma formatting as the other amount records.
	''' </summary>
	Private Class clsSUS_30
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public DistributionCode1 As String = ""
		Public PaymentMethod As String = "" 'If blank - Normal
		Public ClientNumber As String = ""
		Public ClientName As String = ""
		Public Infoline As String = ""
		Public CodeAbsence As String = ""
        Public TypePayment As String = ""
        Public ClearingNumber As String = ""
        Public AccountNumber As String = ""
		Public CodeAccount As String = ""
		Public NoInsert As String = ""
        Public AmountPaid As String = ""
        Public AmountDeduction As String = ""
        Public DistributionCode2 As String = ""
		Public IDinsert As String = ""

		Public Sub Adjust()
			PaymentMethod = PaymentMethod.Trim
			If PaymentMethod = "" Then PaymentMethod = "Normal"
			Try
                ' The key is the trimmed type prefixed with "K", so " 5" looks up "K5"; if the
                ' lookup throws for any reason the exception is swallowed and TypePayment keeps
                ' its original, untrimmed text.
                TypePayment = gPaymentType("K" & TypePayment.Trim).ToString
            Catch ex As Exception

            End Try
            Try
                ' Keyed by the trimmed code without a prefix; a failed lookup leaves the untrimmed
                ' original in place.
                CodeAccount = gCodeAccount(CodeAccount.Trim).ToString
            Catch ex As Exception

            End Try
			' Leading zeros are removed first so the padding and comma position depend only on
			' significant digits: "0001234" becomes "1234" and then "12,34"; a lone "5" is padded
			' to "005" and becomes "0,05".
			AmountPaid = Me.AmountPaid.Trim.TrimStart("0")
			' A blank or all-zero amount strips to "". Padding to three digits gives "000", so the
			' next line yields "0,00".
			AmountPaid = AmountPaid.PadLeft(3, "0"c)
            ' After PadLeft the string has at least three characters, so this test always passes;
            ' the comma lands two characters from the end, making the last two digits the
            ' hundredths.
            If AmountPaid.Length > 2 Then AmountPaid = AmountPaid.Insert(AmountPaid.Length - 2, ",")

			' Same formatting as the paid amount: "0000050" becomes "50", then "050", then "0,50".
			AmountDeduction = Me.AmountDeduction.Trim.TrimStart("0")
			AmountDeduction = AmountDeduction.PadLeft(3, "0"c)
            If AmountDeduction.Length > 2 Then AmountDeduction = AmountDeduction.Insert(AmountDeduction.Length - 2, ",")

			DistributionCode1 = DistributionCode1.Trim.TrimStart("0")
			DistributionCode2 = DistributionCode2.Trim.TrimStart("0")
			ClientNumber = ClientNumber.Trim
			ClientName = ClientName.Trim
            ' Clearing and account numbers lose leading zeros here, whereas the record 73 class
            ' only trims its clearing and account numbers.
            ClearingNumber = ClearingNumber.Trim.TrimStart("0")
            AccountNumber = AccountNumber.Trim.TrimStart("0")
			NoInsert = NoInsert.Trim.TrimStart("0")
			IDinsert = IDinsert.Trim.TrimStart("0")
			' Runs after the lookup above, so it trims either the looked-up text or the original
			' code left behind when the lookup failed.
			CodeAccount = CodeAccount.Trim
            Infoline = Infoline.Trim
			CodeAbsence = CodeAbsence.Trim
		End Sub
	End Class

	''' <summary>
	''' International account record; Adjust only trims, so no field loses leading zeros.
	''' </summary>
	Private Class clsSUS_31
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public DistributionCode1 As String = ""
		Public PaymentMethod As String = ""
		Public ClientNumber As String = ""
		Public ClientName As String = ""
		Public TypeAccount As String = ""
		Public AccountNoInt As String = ""
		Public BIC As String = ""

        Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            DistributionCode1 = DistributionCode1.Trim
            PaymentMethod = PaymentMethod.Trim
            ClientNumber = ClientNumber.Trim
            ClientName = ClientName.Trim
            TypeAccount = TypeAccount.Trim
            AccountNoInt = AccountNoInt.Trim
            BIC = BIC.Trim

        End Sub
    End Class

	''' <summary>
	''' Correction record; both correction amounts get the zero-strip, pad-to-three and comma steps
	''' of the payment record, so "0000100" reads "1,00".
	''' </summary>
	Private Class clsSUS_33
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public CodeAdjustment As String = ""
		Public ClientNumber As String = ""
		Public TextCorr As String = ""
		Public CorrectionAmountPaid As String = ""
		Public CorrectionAmountDeduction As String = ""

		Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            CodeAdjustment = CodeAdjustment.Trim
            ClientNumber = ClientNumber.Trim
            TextCorr = TextCorr.Trim
            CorrectionAmountPaid = CorrectionAmountPaid.Trim.TrimStart("0")
			CorrectionAmountPaid = CorrectionAmountPaid.PadLeft(3, "0"c)
			If CorrectionAmountPaid.Length > 2 Then CorrectionAmountPaid = CorrectionAmountPaid.Insert(CorrectionAmountPaid.Length - 2, ",")

            CorrectionAmountDeduction = CorrectionAmountDeduction.Trim.TrimStart("0")
			CorrectionAmountDeduction = CorrectionAmountDeduction.PadLeft(3, "0"c)
			If CorrectionAmountDeduction.Length > 2 Then CorrectionAmountDeduction = CorrectionAmountDeduction.Insert(CorrectionAmountDeduction.Length - 2, ",")
        End Sub
    End Class

	''' <summary>
	''' Address record keyed by payment ID; Adjust trims the address fields and strips leading zeros
	''' from the postcode alone.
	''' </summary>
	Private Class clsSUS_36
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public DeliveryAddress As String = ""
		Public COaddress As String = ""
		Public PlaceName As String = ""
		Public Postcode As String = ""

		Public Sub Adjust()
			IDpayment = IDpayment.Trim
			DeliveryAddress = DeliveryAddress.Trim
			COAddress = COAddress.Trim
			PlaceName = PlaceName.Trim
			Postcode = Postcode.Trim.TrimStart("0")
		End Sub
	End Class

	''' <summary>
	''' Continuation address line for a payment; all three fields are trimmed and nothing else
	''' changes.
	''' </summary>
	Private Class clsSUS_37
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public ContinuationAddress As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
			IDpayment = IDpayment.Trim
			ContinuationAddress = ContinuationAddress.Trim
		End Sub
	End Class

	''' <summary>
	''' Foreign address record; the postcode is zero-stripped like the domestic ones, so "0AB1"
	''' becomes "AB1" because TrimStart removes only leading '0' characters.
	''' </summary>
	Private Class clsSUS_41
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public CountryName As String = ""
		Public IntAddress As String = ""
		Public IntPlaceName As String = ""
		Public IntPostcode As String = ""

		Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            CountryName = CountryName.Trim
            IntAddress = IntAddress.Trim
			IntPlaceName = IntPlaceName.Trim
            IntPostcode = IntPostcode.Trim.TrimStart("0")
        End Sub
    End Class

	''' <summary>
	''' Care-of and continued address lines for a payment; every field is only trimmed.
	''' </summary>
	Private Class clsSUS_42
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public COaddress As String = ""
		Public AddressContd As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
			IDpayment = IDpayment.Trim
			COAddress = COAddress.Trim
			AddressContd = AddressContd.Trim
		End Sub
	End Class

	''' <summary>
	''' Record whose Adjust only trims, so year-week, period, layout and cash desk values keep their
	''' leading zeros.
	''' </summary>
	Private Class clsSUS_43
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public IDunemploymentCard As String = ""
		Public YearWeek1 As String = ""
		Public YearWeek2 As String = ""
		Public Period1 As String = ""
		Public Period2 As String = ""
		Public PrintSupplierID As String = ""
		Public LayoutID As String = ""
		Public CashDeskNo As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
			IDpayment = IDpayment.Trim
			IDunemploymentCard = IDunemploymentCard.Trim
			YearWeek1 = YearWeek1.Trim
			YearWeek2 = YearWeek2.Trim
            Period1 = Period1.Trim
            Period2 = Period2.Trim
			PrintSupplierID = PrintSupplierID.Trim
			LayoutID = LayoutID.Trim
			CashDeskNo = CashDeskNo.Trim
		End Sub
	End Class

	''' <summary>
	''' Fixed text line for a payment; the line number is zero-stripped and the text trimmed.
	''' </summary>
	Private Class clsSUS_54
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public LineNumber As String = ""
		Public TextFixedLine As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            LineNumber = LineNumber.Trim.TrimStart("0")
            TextFixedLine = TextFixedLine.Trim
		End Sub
	End Class

	''' <summary>
	''' Text line carrying an amount; Amount is formatted like the payment amounts, while Sign is
	''' stored separately, only trimmed, and not applied to Amount.
	''' </summary>
	Private Class clsSUS_55
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public LineNumber As String = ""
		Public TextLine As String = ""
		Public Amount As String = ""
		Public Sign As String = ""

		Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            LineNumber = LineNumber.Trim.TrimStart("0")
            TextLine = TextLine.Trim
			Amount = Amount.Trim.TrimStart("0")
			Amount = Amount.PadLeft(3, "0"c)
			If Amount.Length > 2 Then Amount = Amount.Insert(Amount.Length - 2, ",")

            Sign = Sign.Trim

		End Sub
	End Class

	''' <summary>
	''' Numbered text line for a payment, normalized the same way as the record 54 class.
	''' </summary>
	Private Class clsSUS_60
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public LineNumber As String = ""
		Public TextLine As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
			IDpayment = IDpayment.Trim
			LineNumber = LineNumber.Trim.TrimStart("0")
			TextLine = TextLine.Trim
		End Sub
	End Class

	''' <summary>
	''' Text record with a second text and a postcode; both the line number and the postcode lose
	''' leading zeros.
	''' </summary>
	Private Class clsSUS_65
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public LineNumber As String = ""
		Public Text As String = ""
		Public Text2 As String = ""
		Public Postcode As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            LineNumber = LineNumber.Trim.TrimStart("0")
            Text = Text.Trim
			Text2 = Text2.Trim
            Postcode = Postcode.Trim.TrimStart("0")
        End Sub
    End Class

    ''' <summary>
    ''' Numbered reference line for a payment; only the line number is zero-stripped.
    ''' </summary>
    Private Class clsSUS_66
        Public AgreementNo As String = ""
        Public IDpayment As String = ""
        Public LineNumber As String = ""
        Public Reference As String = ""

        Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            LineNumber = LineNumber.Trim.TrimStart("0")
            Reference = Reference.Trim
        End Sub
    End Class

	''' <summary>
	''' Numbered text line with the same layout and normalization as the record 60 class.
	''' </summary>
	Private Class clsSUS_70
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public LineNumber As String = ""
		Public TextLine As String = ""

        Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            IDpayment = IDpayment.Trim
            LineNumber = LineNumber.Trim.TrimStart("0")
            TextLine = TextLine.Trim
        End Sub
	End Class

	''' <summary>
	''' Record with account details, client and feedback code; every field is only trimmed, so
	''' leading zeros in clearing and account numbers survive.
	''' </summary>
	Private Class clsSUS_73
		Public AgreementNo As String = ""
		Public IDpayment As String = ""
		Public FunctionCode As String = ""
		Public ClientNumber As String = ""
		Public Prefix As String = ""
		Public ClearingNumber As String = ""
		Public AccountNumber As String = ""
		Public PaymentType As String = ""
		Public CodeFeedback As String = ""
		Public TypeAccount As String = ""
		Public AccountNoInt As String = ""
		Public BIC As String = ""
		Public ClientName As String = ""

		Public Sub Adjust()
			AgreementNo = AgreementNo.Trim
			IDpayment = IDpayment.Trim
			FunctionCode = FunctionCode.Trim
			ClientNumber = ClientNumber.Trim
			Prefix = Prefix.Trim
			ClearingNumber = ClearingNumber.Trim
			AccountNumber = AccountNumber.Trim
			PaymentType = PaymentType.Trim
			CodeFeedback = CodeFeedback.Trim
			TypeAccount = TypeAccount.Trim
			AccountNoInt = AccountNoInt.Trim
			BIC = BIC.Trim
			ClientName = ClientName.Trim
		End Sub
	End Class

	''' <summary>
	''' Agreement-level information record; both fields are only trimmed.
	''' </summary>
	Private Class clsSUS_75
		Public AgreementNo As String = ""
		Public AMSinfo As String = ""

        Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            AMSinfo = AMSinfo.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Agreement-level record with a destination code and information text; all fields are only
    ''' trimmed, so the destination code keeps its leading zeros.
    ''' </summary>
    Private Class clsSUS_76
		Public AgreementNo As String = ""
		Public DestinationCode As String = ""
		Public Info As String = ""

        Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            DestinationCode = DestinationCode.Trim
            Info = Info.Trim
        End Sub
    End Class

    ''' <summary>
    ''' Totals record; each of the six totals goes through the zero-strip, pad and comma steps, so
    ''' "000000123456" becomes "1234,56" and an all-zero or blank total becomes "0,00".
    ''' </summary>
    Private Class clsSUS_80
		Public AgreementNo As String = ""
		Public TotalPaid As String = ""
		Public TotalCorrPlus As String = ""
		Public TotalCorrMinus As String = ""
		Public TotalDeductions As String = ""
		Public TotalDeductionCorrPlus As String = ""
		Public TotalDeductionCorrMinus As String = ""

        Public Sub Adjust()
            TotalPaid = TotalPaid.Trim.TrimStart("0")
            TotalPaid = TotalPaid.PadLeft(3, "0"c)
            If TotalPaid.Length > 2 Then TotalPaid = TotalPaid.Insert(TotalPaid.Length - 2, ",")

            TotalCorrPlus = TotalCorrPlus.Trim.TrimStart("0")
            TotalCorrPlus = TotalCorrPlus.PadLeft(3, "0"c)
            If TotalCorrPlus.Length > 2 Then TotalCorrPlus = TotalCorrPlus.Insert(TotalCorrPlus.Length - 2, ",")

            ' Plus and minus corrections stay as two separate unsigned totals; Adjust does not net
            ' them against each other or against TotalPaid.
            TotalCorrMinus = TotalCorrMinus.Trim.TrimStart("0")
            TotalCorrMinus = TotalCorrMinus.PadLeft(3, "0"c)
            If TotalCorrMinus.Length > 2 Then TotalCorrMinus = TotalCorrMinus.Insert(TotalCorrMinus.Length - 2, ",")

            TotalDeductions = TotalDeductions.Trim.TrimStart("0")
            TotalDeductions = TotalDeductions.PadLeft(3, "0"c)
            If TotalDeductions.Length > 2 Then TotalDeductions = TotalDeductions.Insert(TotalDeductions.Length - 2, ",")

            TotalDeductionCorrPlus = TotalDeductionCorrPlus.Trim.TrimStart("0")
            TotalDeductionCorrPlus = TotalDeductionCorrPlus.PadLeft(3, "0"c)
            If TotalDeductionCorrPlus.Length > 2 Then TotalDeductionCorrPlus = TotalDeductionCorrPlus.Insert(TotalDeductionCorrPlus.Length - 2, ",")

            ' Deduction corrections follow the same pattern, so a single digit such as
            ' "000000000007" becomes "7", then "007", then "0,07".
            TotalDeductionCorrMinus = TotalDeductionCorrMinus.Trim.TrimStart("0")
            TotalDeductionCorrMinus = TotalDeductionCorrMinus.PadLeft(3, "0"c)
            If TotalDeductionCorrMinus.Length > 2 Then TotalDeductionCorrMinus = TotalDeductionCorrMinus.Insert(TotalDeductionCorrMinus.Length - 2, ",")
        End Sub
    End Class

End Module
