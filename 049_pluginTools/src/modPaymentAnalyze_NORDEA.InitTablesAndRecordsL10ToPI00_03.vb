' Sets up the two NORDEA working tables, fills the shared payment-type collection, and defines one
' record class per fixed-width record kind. NORDEA_InitTables picks a table-name prefix from the
' direction named in the option text, then rebuilds NordeaData and NordeaFNS from scratch.
' LoadPaymentTypes replaces gNordeaPaymentTypes with six coded descriptions keyed by their code.
' Each record class keeps its field text as strings, and its Adjust method rewrites them in place:
' it trims padding, turns zero-padded cent amounts into comma-decimal text, and expands short
' codes into readable labels.
Option Strict Off
Option Explicit On

Partial Module modPaymentAnalyze_NORDEA

    ''' <summary>
    ''' Rebuilds the module-level NordeaData and NordeaFNS tables for the chosen report option. Only
    ''' the table names depend on strOption; the column layout is the same for every option.
    ''' </summary>
    Private Sub NORDEA_InitTables(ByVal strOption As String)
        Try

            Dim strPrefix As String
            strPrefix = ""
            ' Options starting "From NORDEA" get the PA_FROM_NORDEA prefix, and the three "To
            ' NORDEA" options get PA_TO_NORDEA. The match is exact and case-sensitive, so any
            ' other text leaves the prefix empty and the tables are named "_DATA" and "_FNS".
            Select Case strOption

                Case "From NORDEA DA1 (Domestic Payments)", "From NORDEA POR (Domestic Payments)", "From NORDEA DA1 (Cross-Border Payments)", "From NORDEA POR (Cross-Border Payments)"
                    strPrefix = "PA_FROM_NORDEA"
                Case "To NORDEA PO3 (Domestic Payments)", "To NORDEA PO3 (Cross-Border Payments)", "To NORDEA Salary"
                    strPrefix = "PA_TO_NORDEA"

            End Select
            ' A new DataTable replaces the previous reference on every call, so rows gathered
            ' before this call are no longer reachable through NordeaData.
            NordeaData = New DataTable
            NordeaData.TableName = strPrefix & "_DATA"
            NordeaData.Columns.Add(New DataColumn("Company", System.Type.GetType("System.String")))
            NordeaData.Columns.Add(New DataColumn("Reference", System.Type.GetType("System.String")))
            NordeaData.Columns.Add(New DataColumn("Created", System.Type.GetType("System.DateTime")))
            NordeaData.Columns.Add(New DataColumn("PaymentDate", System.Type.GetType("System.DateTime")))
            NordeaData.Columns.Add(New DataColumn("ExtraType", System.Type.GetType("System.String")))
            NordeaData.Columns.Add(New DataColumn("LastReportData", System.Type.GetType("System.String")))
            NordeaData.Columns.Add(New DataColumn("QuickSelect", System.Type.GetType("System.String")))
            NordeaData.Columns.Add(New DataColumn("Inputfile", System.Type.GetType("System.String")))
            NordeaData.Columns.Add(New DataColumn("ReportFile", System.Type.GetType("System.String")))

            ' The second table has no Inputfile or ReportFile columns. Its Amount column is a
            ' string, so amounts keep the comma-decimal text produced by the Adjust methods below
            ' instead of being parsed as numbers.
            NordeaFNS = New DataTable()
            NordeaFNS.TableName = strPrefix & "_FNS"
            NordeaFNS.Columns.Add(New DataColumn("Reference", System.Type.GetType("System.String")))
            NordeaFNS.Columns.Add(New DataColumn("Created", System.Type.GetType("System.DateTime")))
            NordeaFNS.Columns.Add(New DataColumn("Company", System.Type.GetType("System.String")))
            NordeaFNS.Columns.Add(New DataColumn("CreationDate", System.Type.GetType("System.DateTime")))
            NordeaFNS.Columns.Add(New DataColumn("FromBankaccount", System.Type.GetType("System.String")))
            NordeaFNS.Columns.Add(New DataColumn("ToBankaccount", System.Type.GetType("System.String")))
            NordeaFNS.Columns.Add(New DataColumn("Amount", System.Type.GetType("System.String")))
            NordeaFNS.Columns.Add(New DataColumn("RemittId", System.Type.GetType("System.String")))
        Catch ex As Exception
            LogMessage(">>> ERROR in NORDEA_InitTables: " & ex.Message, modCommon.LogMessageEnum.eError, True)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the shared payment-type lookup from fixed code and description pairs. Each entry is
    ''' stored under its two-digit code string, for example "05", so later lookups can fetch a
    ''' description by the code read from a record.
    ''' </summary>
    Private Sub LoadPaymentTypes()
        Try
            ' A fresh Collection is assigned on each call, so calling this again does not hit
            ' duplicate keys from an earlier load.
            gNordeaPaymentTypes = New Collection
            Dim oPayTypeRecord As PaymentTypeRecord

            ' Paymenttype FROM NORDEA Bankaccount
            oPayTypeRecord = New PaymentTypeRecord("00", "Giro payment to a PlusGiro account")
            ' The second argument to Add is the key. A key that is already present makes Add
            ' throw, the Catch below logs it, and the entries after it are never added.
            gNordeaPaymentTypes.Add(oPayTypeRecord, oPayTypeRecord.Id)

            ' Paymenttype FROM NORDEA Bankaccount
            oPayTypeRecord = New PaymentTypeRecord("02", "Money order")
            gNordeaPaymentTypes.Add(oPayTypeRecord, oPayTypeRecord.Id)

            ' Paymenttype FROM NORDEA Bankaccount
            oPayTypeRecord = New PaymentTypeRecord("05", "Giro payment to a bankgiro number")
            gNordeaPaymentTypes.Add(oPayTypeRecord, oPayTypeRecord.Id)

            ' Paymenttype FROM NORDEA Bankaccount
            oPayTypeRecord = New PaymentTypeRecord("06", "Pension payment")
            gNordeaPaymentTypes.Add(oPayTypeRecord, oPayTypeRecord.Id)

            ' Paymenttype FROM NORDEA Bankaccount
            oPayTypeRecord = New PaymentTypeRecord("08", "Salary payment")
            gNordeaPaymentTypes.Add(oPayTypeRecord, oPayTypeRecord.Id)

            ' Paymenttype FROM NORDEA Bankaccount
            oPayTypeRecord = New PaymentTypeRecord("09", "Deposit to a bank account")
            gNordeaPaymentTypes.Add(oPayTypeRecord, oPayTypeRecord.Id)

        Catch ex As Exception
            ' The failure is only logged. gNordeaPaymentTypes then holds just the entries added
            ' before the error, and may be empty.
            LogMessage(">>> ERROR in :LoadPaymentTypes" & ex.Message, modCommon.LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Salary record. Adjust reformats only the two amount fields; all the other fields keep their
    ''' raw fixed-width text, including any padding spaces.
    ''' </summary>
    Private Class clsNORDEA_L10

        Public EmployerIdentificationNumber As String = ""
        Public SerialNumber As String = ""
        Public PersonalIdentityNumber As String = ""
        Public EmployeeNumber As String = ""
        Public GrossSalary As String = ""
        Public AmountPaid As String = ""
        Public DeductionFounding As String = ""
        Public Textcode As String = ""
        Public PaymentDay As String = ""
        Public Currency As String = ""
        Public Payslip As String = ""
        Public Filler As String = ""
        Public Type As String = ""
        Public EmployeeType As String = ""
        Public coAddress As String = ""
        Public Address1 As String = ""
        Public Address2 As String = ""
        Public ZipCode As String = ""
        Public Place As String = ""
        Public CountryCode As String = ""

        ''' <summary>
        ''' Adjust is not idempotent. Running it a second time turns "123,45" into "123,,45",
        ''' because the comma is inserted again two characters from the end.
        ''' </summary>
        Public Sub Adjust()
            ' Zeros are stripped before spaces are trimmed, so a value with leading spaces keeps
            ' its leading zeros: " 0012" ends as "00,12". With Option Strict Off, the string "0"
            ' passes to TrimStart as the character '0'.
            GrossSalary = GrossSalary.TrimStart("0").Trim
            ' Padding to three digits guarantees at least one digit before the comma, so the
            ' following If is always true. Examples: "0000012345" becomes "12345" and then
            ' "123,45"; "0000000005" becomes "005" and then "0,05"; an empty or all-zero field
            ' becomes "0,00".
            GrossSalary = GrossSalary.PadLeft(3, "0"c)
            If GrossSalary.Length > 2 Then
                GrossSalary = GrossSalary.Insert(GrossSalary.Length - 2, ",")
            End If

            AmountPaid = AmountPaid.TrimStart("0").Trim
            AmountPaid = AmountPaid.PadLeft(3, "0"c)
            If AmountPaid.Length > 2 Then
                AmountPaid = AmountPaid.Insert(AmountPaid.Length - 2, ",")
            End If

        End Sub

    End Class
    Private Class clsNORDEA_U00

        Public EmployerNumber As String = ""
        Public SerialNumber As String = ""
        Public PersonalIdentityNumber As String = ""
        Public EmployeeNumber As String = ""
        Public EmployeeNumber2 As String = ""
        Public isNew As String = ""
        Public EmployeeName As String = ""
        Public coAddress As String = ""
        Public Address1 As String = ""
        Public Address2 As String = ""
        Public ZipCode As String = ""
        Public Place As String = ""
        Public CountryCode As String = ""
        Public Account As String = ""

        ''' <summary>
        ''' Adjust makes no change here, so every U00 field keeps the text exactly as it was
        ''' assigned.
        ''' </summary>
        Public Sub Adjust()

        End Sub

    End Class

    Private Class clsNORDEA_S99

        Public SupplierNumber As String = ""
        Public SerialNumber As String = ""

        Public Sub Adjust()

        End Sub

    End Class

    Private Class clsNORDEA_I00

        Public SupplierNumber As String = ""
        Public SerialNumber As String = ""

        Public Sub Adjust()

        End Sub

    End Class

    ''' <summary>
    ''' Adjust trims only the corporate id and account number. DEBADV and both currency fields stay
    ''' untrimmed.
    ''' </summary>
    Private Class clsNORDEA_MH01
        Public DEBADV As String = ""
        Public PaymentSendersCorporateIdNumber As String = ""
        Public SendersAccountNumber As String = ""
        ''' <summary>
        ''' Formatting with a fixed 00:00:00 time and parsing the result back gives midnight of the
        ''' calendar day one hundred years before now. The time of day is dropped, and the value
        ''' changes with the current date.
        ''' </summary>
        Public BookingDate As Date = DateTime.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public CurrencyOrderedAmount As String = ""
        Public CurrencyPocketSendersAccount As String = ""

        Public Sub Adjust()
            PaymentSendersCorporateIdNumber = PaymentSendersCorporateIdNumber.Trim
            SendersAccountNumber = SendersAccountNumber.Trim
        End Sub

    End Class

    Private Class clsNORDEA_MH10
        Public DEBADV As String = ""
        Public SendersCorporateIdNumber As String = ""
        Public CurrencyOrderedAmount As String = ""
        Public SendersAccountNumber As String = ""
        Public CurrencyPocketSendersAccount As String = ""
        Public BookingDate As Date = DateTime.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)

        ''' <summary>
        ''' Same trimming as MH01. The currency codes and DEBADV stay untrimmed here too.
        ''' </summary>
        Public Sub Adjust()
            SendersCorporateIdNumber = SendersCorporateIdNumber.Trim
            SendersAccountNumber = SendersAccountNumber.Trim
        End Sub

    End Class

    Private Class clsNORDEA_DR00
        Public ClearingNumber As String = ""
        Public BeneficiaryAccountNumber As String = ""
        Public DebitedAmount As String = ""
        Public BankInternalReference As String = ""
        Public Info1 As String = ""
        Public Info2 As String = ""
        Public Info3 As String = ""
        Public PaymentMethod As String = ""
        Public TransferPurpose As String = ""
        Public Charges As String = ""

        Public Sub Adjust()
            ClearingNumber = ClearingNumber.Trim
            BeneficiaryAccountNumber = BeneficiaryAccountNumber.Trim
            ' Same zero-strip, pad and comma sequence as the salary amounts, for example
            ' "000000150000" becomes "1500,00". Info1 to Info3 are left untrimmed.
            DebitedAmount = DebitedAmount.TrimStart("0").Trim
            DebitedAmount = DebitedAmount.PadLeft(3, "0"c)
            If DebitedAmount.Length > 2 Then
                DebitedAmount = DebitedAmount.Insert(DebitedAmount.Length - 2, ",")
            End If
            BankInternalReference = BankInternalReference.Trim
            PaymentMethod = PaymentMethod.Trim
            ' The code is trimmed before matching, so a field of spaces counts as blank and maps
            ' to the cheque label. Any code not listed keeps its trimmed raw text.
            Select Case PaymentMethod
                Case "N"
                    PaymentMethod = "Normal (N)"
                Case "E"
                    PaymentMethod = "Express (E)"
                Case "F"
                    PaymentMethod = "Same Day (F)"
                Case "S"
                    PaymentMethod = "Intercompany (S)"
                Case ""
                    PaymentMethod = "Cheque Payment (blank)"
            End Select
            TransferPurpose = TransferPurpose.Trim
            Charges = Charges.Trim

        End Sub

    End Class

    Private Class clsNORDEA_DR01
        Public OrderedAmount As String = ""
        Public ExchangeRate As String = ""
        Public CurrencyOrderedAmount As String = ""

        ''' <summary>
        ''' Only OrderedAmount is reformatted. ExchangeRate and CurrencyOrderedAmount keep their raw
        ''' text, including padding.
        ''' </summary>
        Public Sub Adjust()
            OrderedAmount = OrderedAmount.TrimStart("0").Trim
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then
                OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            End If
        End Sub

    End Class

    Private Class clsNORDEA_BA00
        Public SendersOwnNotes As String = ""
        Public OwnReference As String = ""
        Public RemittId As String = ""

        Public Sub Adjust()
            ' RemittId is cut from the untrimmed OwnReference, so the eight characters after the
            ' first two are taken from the raw field positions. Trimming first would shift those
            ' positions. An OwnReference shorter than ten characters makes Substring throw
            ' ArgumentOutOfRangeException, and the remaining trims are then skipped.
            RemittId = OwnReference.Substring(2, 8)
            SendersOwnNotes = SendersOwnNotes.Trim
            OwnReference = OwnReference.Trim
        End Sub

    End Class

    Private Class clsNORDEA_BA01
        Public SendersName As String = ""

        Public Sub Adjust()
            SendersName = SendersName.Trim
        End Sub
    End Class
    Private Class clsNORDEA_BA02
        Public SendersPostalCode As String = ""
        Public SendersPostalAddress As String = ""

        Public Sub Adjust()
            SendersPostalCode = SendersPostalCode.Trim
            SendersPostalAddress = SendersPostalAddress.Trim
        End Sub

    End Class

    Private Class clsNORDEA_BA03
        Public SendersStreetAddress As String = ""
        Public SendersStreetAddressRow2 As String = ""

        Public Sub Adjust()
            SendersStreetAddress = SendersStreetAddress.Trim
            SendersStreetAddressRow2 = SendersStreetAddressRow2.Trim
        End Sub

    End Class


    Private Class clsNORDEA_BE00
        Public PaymentMethod As String = ""
        Public SortingCode As String = ""
        Public BeneficiaryAccount As String = ""
        Public BIC As String = ""

        Public Sub Adjust()
            PaymentMethod = PaymentMethod.Trim
            ' Only SWT and CHK are expanded. Any other method code keeps its trimmed raw value.
            Select Case PaymentMethod
                Case "SWT"
                    PaymentMethod = "Account Deposit to a Foreign Bank (SWT)"
                Case "CHK"
                    PaymentMethod = "Cheque Payment (CHK)"
            End Select

            SortingCode = SortingCode.Trim
            BeneficiaryAccount = BeneficiaryAccount.Trim
            BIC = BIC.Trim

        End Sub

    End Class

    Private Class clsNORDEA_BE01
        Public BeneficiaryAccount As String = ""
        Public BeneficiaryName As String = ""
        Public CountryCode As String = ""
        Public PaymentTypePlainText As String = ""


        Public Sub Adjust()
            BeneficiaryAccount = BeneficiaryAccount.Trim
            BeneficiaryName = BeneficiaryName.Trim
            CountryCode = CountryCode.Trim
            PaymentTypePlainText = PaymentTypePlainText.Trim

        End Sub

    End Class

    Private Class clsNORDEA_BE02
        Public PostalCode As String = ""
        Public PostalAddress As String = ""

        Public Sub Adjust()
            PostalCode = PostalCode.Trim
            PostalAddress = PostalAddress.Trim
        End Sub

    End Class

    Private Class clsNORDEA_BE03
        Public BeneficiaryStreetAddress As String = ""
        Public BeneficiaryStreetAddressRow2 As String = ""


        Public Sub Adjust()
            BeneficiaryStreetAddress = BeneficiaryStreetAddress.Trim
            BeneficiaryStreetAddressRow2 = BeneficiaryStreetAddressRow2.Trim
        End Sub

    End Class


    Private Class clsNORDEA_IB01
        Public BIC As String = ""
        Public BeneficiaryBankName As String = ""
        Public BankCode As String = ""


        Public Sub Adjust()
            BIC = BIC.Trim
            BeneficiaryBankName = BeneficiaryBankName.Trim
            BankCode = BankCode.Trim

        End Sub

    End Class

    Private Class clsNORDEA_IB02
        Public LocationReceivingBank As String = ""
        Public AddressReceivingBank1 As String = ""
        Public AddressReceivingBank2 As String = ""
        Public CountryCode As String = ""


        Public Sub Adjust()
            LocationReceivingBank = LocationReceivingBank.Trim
            AddressReceivingBank1 = AddressReceivingBank1.Trim
            AddressReceivingBank2 = AddressReceivingBank2.Trim
            CountryCode = CountryCode.Trim

        End Sub

    End Class

    Private Class clsNORDEA_IB03
        Public BeneficiaryBankAddressRow1 As String = ""
        Public BeneficiaryBankAddressRow2 As String = ""


        Public Sub Adjust()
            BeneficiaryBankAddressRow1 = BeneficiaryBankAddressRow1.Trim
            BeneficiaryBankAddressRow2 = BeneficiaryBankAddressRow2.Trim

        End Sub

    End Class

    Private Class clsNORDEA_FE00
        Public ErrorCode As String = ""
        Public ErrorMessage As String = ""

        Public Sub Adjust()
            ErrorCode = ErrorCode.Trim
            ErrorMessage = ErrorMessage.Trim
        End Sub

    End Class

    Private Class clsNORDEA_MT00
        Public NumberOfPayments As String = ""
        Public TotalAmount As String = ""

        Public Sub Adjust()
            ' The payment count loses its leading zeros but is not padded, so "00012" becomes "12"
            ' and an all-zero count becomes an empty string.
            NumberOfPayments = NumberOfPayments.TrimStart("0").Trim
            ' The total follows the same cent formatting as the other amounts, so an all-zero
            ' total gives "0,00".
            TotalAmount = TotalAmount.TrimStart("0").Trim
            TotalAmount = TotalAmount.PadLeft(3, "0"c)
            If TotalAmount.Length > 2 Then
                TotalAmount = TotalAmount.Insert(TotalAmount.Length - 2, ",")
            End If

        End Sub

    End Class

    Private Class clsNORDEA_CNDB
        Public Reference As String = ""
        Public DebitInvoiceAmount As String = ""
        Public OwnReference As String = ""

        Public Sub Adjust()
            Reference = Reference.Trim
            ' Unlike the amounts above, this one is trimmed before the zeros are stripped and gets
            ' no padding or comma. "0000012345" stays "12345", and an all-zero amount becomes an
            ' empty string.
            DebitInvoiceAmount = DebitInvoiceAmount.Trim.TrimStart("0")
            OwnReference = OwnReference.Trim
        End Sub

    End Class

    Private Class clsNORDEA_CNKR
        Public Reference As String = ""
        Public CreditInvoiceAmount As String = ""
        Public OwnReference As String = ""

        Public Sub Adjust()
            Reference = Reference.Trim
            ' Same handling as the debit amount in CNDB: leading zeros removed, no decimal comma,
            ' and all zeros gives an empty string.
            CreditInvoiceAmount = CreditInvoiceAmount.Trim.TrimStart("0")
            OwnReference = OwnReference.Trim
        End Sub

    End Class

    Private Class clsNORDEA_MT01
        Public NumberOfPayments As String = ""
        Public TotalAmount As String = ""

        Public Sub Adjust()
            ' Same count and total handling as MT00, so a zero count also becomes an empty string
            ' here.
            NumberOfPayments = NumberOfPayments.TrimStart("0").Trim
            TotalAmount = TotalAmount.TrimStart("0").Trim
            TotalAmount = TotalAmount.PadLeft(3, "0"c)
            If TotalAmount.Length > 2 Then
                TotalAmount = TotalAmount.Insert(TotalAmount.Length - 2, ",")
            End If

        End Sub

    End Class

    Private Class clsNORDEA_MH00
        Public SendersCorporateIDnumber As String = ""
        Public SendersAccountNumber As String = ""
        Public CurrencyOrderedAmount As String = ""
        Public CurrencyPocketSendersAccount As String = ""
        Public BankInternalReference1 As String = ""
        Public BankInternalReference2 As String = ""

        ''' <summary>
        ''' Only the id, the account and the two bank references are trimmed. The currency fields
        ''' keep their padding.
        ''' </summary>
        Public Sub Adjust()
            SendersCorporateIDnumber = SendersCorporateIDnumber.Trim
            SendersAccountNumber = SendersAccountNumber.Trim
            BankInternalReference1 = BankInternalReference1.Trim
            BankInternalReference2 = BankInternalReference2.Trim

        End Sub

    End Class

    Private Class clsNORDEA_PI00_00
        Public PaymentType As String = ""
        Public BeneficiaryPlusGiroAccount As String = ""
        ''' <summary>
        ''' BookingDate has the same default as the other record classes, midnight one hundred years
        ''' back. Adjust never changes it.
        ''' </summary>
        Public BookingDate As Date = DateTime.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""
        Public MessageToBeneficiary As String = ""

        Public Sub Adjust()
            PaymentType = PaymentType.Trim
            BeneficiaryPlusGiroAccount = BeneficiaryPlusGiroAccount.Trim
            MessageToBeneficiary = MessageToBeneficiary.Trim
            ' OrderedAmount is converted to comma-decimal text, while PaymentType keeps its code
            ' form because no lookup is done here.
            OrderedAmount = OrderedAmount.TrimStart("0").Trim
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then
                OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            End If

        End Sub

    End Class

    Private Class clsNORDEA_PI00_02
        Public PaymentType As String = ""
        Public BookingDate As Date = DateTime.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""
        Public BlankOrReturnAccount As String = ""


        Public Sub Adjust()
            PaymentType = PaymentType.Trim
            BlankOrReturnAccount = BlankOrReturnAccount.Trim
            ' BlankOrReturnAccount is trimmed, so an all-space field ends as an empty string.
            OrderedAmount = OrderedAmount.TrimStart("0").Trim
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then
                OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            End If
        End Sub

    End Class

    Private Class clsNORDEA_PI00_03
        Public PaymentType As String = ""
        Public BookingDate As Date = DateTime.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public OrderedAmount As String = ""
        Public TransferPurpose As String = ""
        Public PaymentMethod As String = ""
        Public CurrencyOrderedAmount As String = ""
        Public Charges As String = ""
        Public SendInCurrency As String = ""

        Public Sub Adjust()
            PaymentType = PaymentType.Trim
            ' Same cent formatting as the other ordered amounts, for example "00000099" becomes
            ' "99", is padded to "099", and ends as "0,99".
            OrderedAmount = OrderedAmount.TrimStart("0").Trim
            OrderedAmount = OrderedAmount.PadLeft(3, "0"c)
            If OrderedAmount.Length > 2 Then
                OrderedAmount = OrderedAmount.Insert(OrderedAmount.Length - 2, ",")
            End If
            TransferPurpose = TransferPurpose.Trim
            PaymentMethod = PaymentMethod.Trim
            ' Same code-to-label mapping as the DR00 record: blank or all-space becomes the cheque
            ' label, and unknown codes stay as trimmed text.
            Select Case PaymentMethod
                Case "N"
                    PaymentMethod = "Normal (N)"
                Case "E"
                    PaymentMethod = "Express (E)"
                Case "F"
                    PaymentMethod = "Same Day (F)"
                Case "S"
                    PaymentMethod = "Intercompany (S)"
                Case ""
                    PaymentMethod = "Cheque Payment (blank)"
            End Select
            ' The last three fields are only trimmed. No code lookup or amount formatting is
            ' applied to them.
            CurrencyOrderedAmount = CurrencyOrderedAmount.Trim
            Charges = Charges.Trim
            SendInCurrency = SendInCurrency.Trim
        End Sub

    End Class

End Module
