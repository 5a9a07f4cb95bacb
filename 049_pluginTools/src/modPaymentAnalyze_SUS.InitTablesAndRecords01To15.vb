' Builds the shared lookup tables and the empty result table used when analysing payment files,
' and defines record classes that hold one parsed item each. SUS_InitTables fills the module-level
' SUSdata table and the g* code collections. The Adjust methods of the record classes later read
' those collections to replace short codes with readable descriptions. SUS_InitTables must
' therefore run before any Adjust call; otherwise every lookup throws, the exception is caught,
' and the raw code stays in the field. Adjust also trims text and turns digit-only amounts into
' strings with a comma before the last two digits.
Imports System.IO
Imports System.Globalization

Partial Module modPaymentAnalyze_SUS

    'The new way for everyting after 2018


    Private Sub SUS_InitTables(strOption As String)

        'Strings
        Dim sTableName As String = ""


        ' One Try covers all the setup. If any step throws, such as a repeated key passed to
        ' Collection.Add, the remaining collections are not rebuilt and keep whatever they held
        ' before, possibly Nothing.
        Try

            ' Each table name is shared by two options. Any other option string matches no Case,
            ' so sTableName stays empty and the table is named just "_DATA".
            Select Case strOption

                Case "From SUS Payments", "From SUS Salary"

                    sTableName = "PA_FROM_SUS"

                Case "To SUS Payments", "To SUS Salary"

                    sTableName = "PA_TO_SUS"


            End Select

            ' Each call replaces SUSdata with a new, empty table, so rows added to the previous
            ' instance are not carried over.
            SUSdata = New System.Data.DataTable
            SUSdata.TableName = sTableName & "_DATA"

            ' The order of these Add calls sets the column indexes, so code that fills rows by
            ' position must follow it. Type.GetType resolves these core type names from their full
            ' names.
            SUSdata.Columns.Add(New DataColumn("Reference", Type.GetType("System.String")))
            SUSdata.Columns.Add(New DataColumn("Created", Type.GetType("System.DateTime")))
            SUSdata.Columns.Add(New DataColumn("Company", Type.GetType("System.String")))
            SUSdata.Columns.Add(New DataColumn("PaymentDate", Type.GetType("System.DateTime")))
            SUSdata.Columns.Add(New DataColumn("ExtraType", Type.GetType("System.String")))
            SUSdata.Columns.Add(New DataColumn("LastReportData", Type.GetType("System.String")))
            SUSdata.Columns.Add(New DataColumn("QuickSelect", Type.GetType("System.String")))
            SUSdata.Columns.Add(New DataColumn("Inputfile", Type.GetType("System.String")))
            SUSdata.Columns.Add(New DataColumn("ReportFile", Type.GetType("System.String")))

            'Type = 1 Info post Table 05
            gCodeCause = New Collection
            ' Collection.Add takes the item first and the key second. The description is stored
            ' under the code, so gCodeCause("K3") returns "Blocked". Collection keys compare
            ' without regard to case.
            gCodeCause.Add("Lost", "K1")
            gCodeCause.Add("Stolen", "K2")
            gCodeCause.Add("Blocked", "K3")
            gCodeCause.Add("Validity Period Expired", "K4")

            'Type = 2
            'Type = 3 Table 10 and 15
            gPaymentMethod = New Collection
            ' These keys are three-letter codes used without any prefix. The trimmed raw field is
            ' the whole key, so "KOR" yields "Correction".
            gPaymentMethod.Add("Bankgiro payment", "BGG")
            gPaymentMethod.Add("PlusGiro payment", "GIR")
            gPaymentMethod.Add("Swedbank or savings bank", "INS")
            gPaymentMethod.Add("Commercial bank", "INA")
            gPaymentMethod.Add("International payment", "INT")
            gPaymentMethod.Add("Cash payment advice", "SPU")
            gPaymentMethod.Add("PlusGiro payment card", "PGU")
            gPaymentMethod.Add("Letter", "BRE")
            gPaymentMethod.Add("Correction", "KOR")
            ' New from 1st of december 2008
            gPaymentMethod.Add("Rejected payment cause in item type 03", "AVV")
            gPaymentMethod.Add("Entered in error account", "FEL")
            gPaymentMethod.Add("Stopped online", "STO")
            gPaymentMethod.Add("Stopped in batch", "STB")


            'Posttyp 03 2018 and forward
            gPaymentMethod03 = New Collection
            ' Only three keys exist here. clsSUS_03 converts through this collection, so a code
            ' such as "BGG" in that class fails the lookup, is logged as a warning and stays raw.
            gPaymentMethod03.Add("Rejected payment", "AVV")
            gPaymentMethod03.Add("Stopped online", "STO")
            gPaymentMethod03.Add("Stopped in batch", "STB")


            'Post type 02 and 03
            gCodeAccount = New Collection

            ' Two-letter keys shared by clsSUS_02 and clsSUS_03. Both look up the trimmed field
            ' directly, so "PK" becomes "Personal account".
            gCodeAccount.Add("Swedbank or savings bank", "SP")
            gCodeAccount.Add("Commercial bank", "AF")
            gCodeAccount.Add("Personal account", "PK")
            gCodeAccount.Add("PlusGiro giro payment", "PG")
            gCodeAccount.Add("Bankgiro payment", "BG")
            gCodeAccount.Add("International payment", "IB")


            'Type = 3 Post 03
            gErrorCode = New Collection
            ' The keys are "K" plus three digits. clsSUS_03 adds only the "K", so the raw field
            ' must keep its leading zeros: "004" finds "K004", but "4" looks for "K4", which is
            ' not in this collection, and stays raw.
            gErrorCode.Add("Correction item already exists", "K001")
            gErrorCode.Add("Other payment with the same ID payment already exists", "K002")
            gErrorCode.Add("Account number connection not found", "K004")
            gErrorCode.Add("Agreement terminated", "K005")
            gErrorCode.Add("Agreement not found", "K006")
            gErrorCode.Add("Payment type not found in the agreement", "K007")
            gErrorCode.Add("The batch may only contain one unique agreement number", "K008")
            gErrorCode.Add("Amount not numerical in amount item", "K009")
            gErrorCode.Add("Clearing and account numbers not numerical", "K010")
            gErrorCode.Add("Civic registration number not numerical", "K011")
            gErrorCode.Add("Clearing, account number and civic registration number not numerical", "K012")
            gErrorCode.Add("Amount not numerical in correction item", "K013")
            gErrorCode.Add("Code adjustment is not s, + or -", "K014")
            gErrorCode.Add("Total in closing item does not correspond with the total of the payments", "K015")
            gErrorCode.Add("Closing item not numerical", "K016")
            gErrorCode.Add("Duplicate, payment file already exists", "K017")
            gErrorCode.Add("Batch already exists for this agreement", "K018")

            ' The numbering has gaps, for example no K019 or K021. A code that falls in a gap
            ' fails the lookup and remains unchanged.
            gErrorCode.Add("Agreement terminated between submission of file and payment date", "K020")
            gErrorCode.Add("Payment exceeds agreed max. amount", "K022")
            gErrorCode.Add("The items in the batch are not in the correct order", "K029")
            gErrorCode.Add("Correction rejected, amount item entered in error account", "K030")
            gErrorCode.Add("Correction rejected, amount item rejected", "K031")
            gErrorCode.Add("Correction rejected, amount item stopped in batch", "K032")
            gErrorCode.Add("Correction rejected, amount item stopped online", "K033")


            gErrorCode.Add("Correction rejected, amount item relates only to notification", "K034")
            gErrorCode.Add("Correction rejected, amount not found in correction", "K035")
            gErrorCode.Add("Agreement regarding payment to Bankgiro not found", "K037")
            gErrorCode.Add("Agreement regarding payment to PlusGiro not found", "K038")
            gErrorCode.Add("Agreement regarding payment via cash advice (SPU) not found", "K039")
            gErrorCode.Add("PGU specified from the payer, agreement regarding this function not found", "K040")
            gErrorCode.Add("Incorrect item type, payment rejected", "K041")
            gErrorCode.Add("Correction rejected, payment not found", "K042")
            gErrorCode.Add("Date incorrect, all payments rejected", "K043")
            gErrorCode.Add("Clearing and account numbers incorrect in check digit control", "K045")
            gErrorCode.Add("Clearing and account numbers incorrect, rejected according to rules in agreement", "K046")

            gErrorCode.Add("Payment rejected, no payment method can be determined", "K047")
            gErrorCode.Add("The combination of payment method/notification method invalid", "K048")
            gErrorCode.Add("Letter or notification without payment must not have amount", "K050")
            gErrorCode.Add("Recipient ID/civic registration number incorrect/not found, payment rejected", "K054")
            gErrorCode.Add("Recipient ID/civic registration number incorrect/not found, payment entered in the bank?s error account", "K055")
            gErrorCode.Add("Incorrect code for special run, payment rejected", "K056")
            gErrorCode.Add("Amount zero, order rejected", "K057")
            gErrorCode.Add("Incorrect clearing number for savings bank", "K058")
            gErrorCode.Add("Agreement ID not found in format conversion table", "K059")
            gErrorCode.Add("Impermissible combination of depositories", "K060")
            gErrorCode.Add("Management number not numerical", "K063")
            gErrorCode.Add("Corporate identity number not numerical", "K064")
            gErrorCode.Add("Clearing number not numerical", "K065")
            gErrorCode.Add("Payment date too old", "K066")
            gErrorCode.Add("Payment date too far in the future", "K067")
            gErrorCode.Add("Payment date incorrect", "K068")
            gErrorCode.Add("Payment date not found", "K069")
            gErrorCode.Add("Payment type not numerical, payment rejected", "K070")
            gErrorCode.Add("Incorrect file format", "K072")

            gErrorCode.Add("Agreement number not numerical", "K074")
            gErrorCode.Add("Reconciliation item not found, all payments rejected", "K075")
            gErrorCode.Add("Opening item not found, all payments rejected", "K076")
            gErrorCode.Add("Correction specified, agreement regarding this function not found", "K079")
            gErrorCode.Add("Stop specified, agreement regarding this function not found", "K080")
            gErrorCode.Add("Error in batch determination in event of correction, call your bank", "K084")

            gErrorCode.Add("Correction rejected, exceeds max. number of corrections", "K085")

            gErrorCode.Add("Sequence error, distribution code not in ascending order", "K092")
            gErrorCode.Add("Corporate identity number in opening item not the same as in agreement", "K094")
            gErrorCode.Add("Corporate identity number not found in opening item", "K095")
            gErrorCode.Add("All payment orders have been rejected transaction by transaction", "K097")

            gErrorCode.Add("Too many address items for unemployment card, batch rejected", "K100")

            gErrorCode.Add("Authentication check not performed", "K103")
            gErrorCode.Add("Clearing number incorrect", "K104")

            gErrorCode.Add("Account number incorrect", "K105")
            gErrorCode.Add("Check digit incorrect", "K106")
            gErrorCode.Add("Clearing number not found", "K107")
            gErrorCode.Add("Check error", "K108")
            gErrorCode.Add("Clnr check error", "K109")

            gErrorCode.Add("Amount not numerical in closing total item, incorrect amount replaced with zero", "K110")

            gErrorCode.Add("PlusGiro account not found at PlusGirot, payment rejected", "K111")
            gErrorCode.Add("OCR reference not found for giro payment to OCR account, payment rejected", "K112")
            ' Note!
            ' This external error code will occur from time to time. Understanding of the message can vary. If a rejected payment gets this message, it may appear that it has not been rejected. All payments that are rejected on item type 3 must be checked. This can be done by checking in the stop systems if the person is registered as stopped on the day of run. Contact the IT Service Desk for assistance with the above.
            gErrorCode.Add("Incorrect insert number, correct before payment", "K113")

            ' Payment to a bank account
            gErrorCode.Add("Account number not deposit account", "K122")
            gErrorCode.Add("Type of account is incorrect", "K142")

            'International payment codes, for payment of amounts via abroad

            gErrorCode.Add("BIC/National ID is mandatory", "K143")
            gErrorCode.Add("BIC/National ID is incorrect", "K144")
            gErrorCode.Add("Recipient country not permitted", "K145")
            gErrorCode.Add("IBAN must be specified for a bank account abroad", "K146")
            gErrorCode.Add("IBAN not permitted for a Swedish account", "K147")
            gErrorCode.Add("Recipient?s IBAN is incorrectly specified", "K148")
            gErrorCode.Add("Country code in IBAN incorrectly specified, IBAN always begins with the recipient bank?s country code", "K149")
            gErrorCode.Add("IBAN contains invalid characters. The first or last character may not be „:? or „-?", "K150")
            gErrorCode.Add("IBAN contains invalid characters", "K151")

            ' These descriptions repeat texts from the payment method tables. Values may repeat
            ' freely; only keys must be unique.
            gErrorCode.Add("Stopped online", "K172")
            gErrorCode.Add("Stopped in Batch", "K173")


            'Type = 4 Info post Tabel 10
            gPaymentType = New Collection
            ' The keys are "K" plus two digits. Several descriptions repeat (K19 and K20 are both
            ' "Student grant"), which Collection allows because only the key must be unique.
            gPaymentType.Add("Salary, regular", "K01")
            gPaymentType.Add("Salary, extra", "K02")
            gPaymentType.Add("Travelling expenses", "K03")
            gPaymentType.Add("Deposit", "K05")
            gPaymentType.Add("Transfer with advice", "K06")
            gPaymentType.Add("Transfer without advice", "K07")
            gPaymentType.Add("Payment", "K08")
            gPaymentType.Add("Child support", "K10")
            gPaymentType.Add("Advance maintenance payment", "K11")
            gPaymentType.Add("Daily allowance", "K12")
            gPaymentType.Add("Pension", "K15")
            gPaymentType.Add("Pension, AMF", "K16")
            gPaymentType.Add("Student grant", "K19")
            gPaymentType.Add("Student grant", "K20")
            gPaymentType.Add("Study allowance", "K21")
            gPaymentType.Add("Study Allowance", "K22")
            gPaymentType.Add("Study allowance", "K23")
            gPaymentType.Add("Unemployment benefit", "K30")
            gPaymentType.Add("Unit trusts", "K35")
            gPaymentType.Add("Remuneration", "K40")
            gPaymentType.Add("Insurance compensation", "K41")
            gPaymentType.Add("Special compensation", "K42")
            gPaymentType.Add("Pension, Alecta", "K43")
            gPaymentType.Add("Payment, Sparfond", "K45")
            gPaymentType.Add("RFV Maintenance Support", "K46")
            gPaymentType.Add("Housing allowance", "K47")
            gPaymentType.Add("RFV Occupation injury annuity", "K48")
            gPaymentType.Add("RFV Partial pension", "K49")
            gPaymentType.Add("RFV Occupational injury annuity", "K50")
            gPaymentType.Add("RFV Car allowance", "K51")
            gPaymentType.Add("RFV Family allowance", "K52")
            gPaymentType.Add("RFV Assistance benefit", "K53")
            gPaymentType.Add("RFV Pension/Activity support", "K54")
            gPaymentType.Add("RFV Disability/Care allowance", "K55")
            gPaymentType.Add("RFV voluntary pension", "K56")
            gPaymentType.Add("e-salary total Salary regular/paper notification", "K57")
            gPaymentType.Add("e-salary total Salary extra/paper notification", "K58")
            gPaymentType.Add("Letter", "K90")
            gPaymentType.Add("Control data", "K91")

        Catch ex As Exception

            ' The True argument is passed through to LogMessage as is. After this point, SUSdata
            ' and any collections built before the failure exist, while later ones do not.
            LogMessage(">>> ERROR in SUS_InitTables: " & ex.Message, LogMessageEnum.eError, True)

        End Try

    End Sub


    ''' <summary>
    ''' Holds one record with every field as a string except two dates. The caller fills the fields
    ''' and then calls Adjust exactly once. A second call would corrupt the amount: "123,45" would
    ''' become "123,4,5", because the comma is inserted again at length minus two. It would also
    ''' look up the description "Lost" as the key "KLost", which fails and leaves the description in
    ''' place.
    ''' </summary>
    Private Class clsSUS_01

        Public AgreementNo As String = ""
        Public IDpayment As String = ""
        Public AmountPaid As String = ""

        ''' <summary>
        ''' The default is midnight of the calendar day one hundred years before the object is
        ''' created. The invariant format and parse strip the time of day. Because it depends on
        ''' Now, instances created on different days get different defaults, so a test for "not set"
        ''' cannot compare against a fixed date.
        ''' </summary>
        Public DateRun As DateTime = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public DatePayment As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public NameClient As String = ""
        Public ClientNumber As String = ""
        Public CodeCause As String = ""
        Public SPU_ID As String = ""

        Public ClientIDdelsystem As String = ""
        Public DistributionCode1 As String = ""


        Public Sub Adjust()
            NameClient = NameClient.Trim
            IDpayment = IDpayment.Trim
            ' Amounts arrive as digits with an implied two decimals. "0012345" becomes "123,45",
            ' and an all-zero or blank field becomes "000", then "0,00". Shorter values are padded
            ' with zeros to three digits before the comma is inserted.
            AmountPaid = AmountPaid.Trim.TrimStart("0"c)
            AmountPaid = AmountPaid.PadLeft(3, "0"c)
            If AmountPaid.Length > 2 Then
                AmountPaid = AmountPaid.Insert(AmountPaid.Length - 2, ",")
            End If
            ' The trimmed code gets a "K" prefix, so "2" becomes "K2", which is "Stolen". An
            ' unknown code, or a call made before SUS_InitTables, lands in the empty Catch and
            ' leaves CodeCause untouched, including any surrounding spaces.
            If CodeCause.Trim <> "" Then
                Try
                    CodeCause = gCodeCause("K" & CodeCause.Trim).ToString
                Catch ex As Exception
                End Try
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Same field-then-Adjust pattern as clsSUS_01, with a second amount and two code conversions.
    ''' The single-call rule applies here too, because each amount gains another comma on every
    ''' call.
    ''' </summary>
    Private Class clsSUS_02

        Public AgreementNo As String = ""
        Public IDpayment As String = ""
        Public AmountPaid As String = ""

        Public DateRun As DateTime = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public DatePayment As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public PaymentMethod As String = ""
        Public ClearNo As String = ""
        Public CodeAccount As String = ""
        Public PaymentType As String = ""
        Public BankName As String = ""
        ''' <summary>
        ''' Uses the same hundred-years-back midnight placeholder as the other dates.
        ''' </summary>
        Public DateStop As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public NameClient As String = ""
        Public ClientNumber As String = ""
        Public AmountDeduction As String = ""

        Public ClientIDdelsystem As String = ""
        Public DistributionCode1 As String = ""

        Public Sub Adjust()
            NameClient = NameClient.Trim
            BankName = BankName.Trim
            IDpayment = IDpayment.Trim
            ' After PadLeft(3), the length is at least three, so the comma is always added. For
            ' example, "5" becomes "005" and then "0,05", and "1000" keeps its trailing zeros and
            ' becomes "10,00".
            AmountPaid = AmountPaid.Trim.TrimStart("0"c)
            AmountPaid = AmountPaid.PadLeft(3, "0"c)
            If AmountPaid.Length > 2 Then
                AmountPaid = AmountPaid.Insert(AmountPaid.Length - 2, ",")
            End If
            ' A blank deduction comes out as "0,00", the same as an explicit zero, so later code
            ' cannot tell the two apart.
            AmountDeduction = AmountDeduction.Trim.TrimStart("0"c)
            AmountDeduction = AmountDeduction.PadLeft(3, "0"c)
            If AmountDeduction.Length > 2 Then
                AmountDeduction = AmountDeduction.Insert(AmountDeduction.Length - 2, ",")
            End If
            ' Unlike the code-account lookup below, a miss here is logged as a warning tagged with
            ' the raw code and "_02", so unknown codes show up in the log. The field keeps its raw
            ' value either way.
            If PaymentMethod.Trim <> "" Then
                Try
                    PaymentMethod = gPaymentMethod(PaymentMethod.Trim).ToString
                Catch ex As Exception
                    LogMessage("[" & PaymentMethod.Trim & "_02]: " & ex.Message, LogMessageEnum.eWarning, True)
                End Try
            End If

            ' A failed account-code lookup is swallowed without logging and leaves the raw
            ' two-letter code.
            If CodeAccount.Trim <> "" Then
                Try
                    CodeAccount = gCodeAccount(CodeAccount.Trim).ToString
                Catch ex As Exception

                End Try
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Carries the fullest record: two totals, a deduction, an adjustment code and an error code
    ''' besides the payment fields. Adjust converts four amounts and three codes, and like the
    ''' others it must run only once per instance.
    ''' </summary>
    Private Class clsSUS_03

        Public AgreementNo As String = ""
        Public IDpayment As String = ""
        Public AmountPaid As String = ""

        Public DateRun As DateTime = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public DatePayment As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public PaymentMethod As String = ""
        Public ClearNo As String = ""
        Public AccountNumber As String = ""
        Public CodeAccount As String = ""
        Public PaymentType As String = ""

        Public TotalReceived As String = ""
        Public TotalPaid As String = ""
        Public NameClient As String = ""
        Public ClientNumber As String = ""
        Public AmountDeduction As String = ""

        Public CodeAdjust As String = ""
        Public ErrorCode As String = ""

        Public ClientIDdelsystem As String = ""
        Public DistributionCode1 As String = ""


        Public Sub Adjust()
            NameClient = NameClient.Trim
            IDpayment = IDpayment.Trim
            AmountPaid = AmountPaid.Trim.TrimStart("0"c)
            AmountPaid = AmountPaid.PadLeft(3, "0"c)
            If AmountPaid.Length > 2 Then
                AmountPaid = AmountPaid.Insert(AmountPaid.Length - 2, ",")
            End If
            AmountDeduction = AmountDeduction.Trim.TrimStart("0"c)
            AmountDeduction = AmountDeduction.PadLeft(3, "0"c)
            If AmountDeduction.Length > 2 Then
                AmountDeduction = AmountDeduction.Insert(AmountDeduction.Length - 2, ",")
            End If
            If PaymentMethod.Trim <> "" Then
                Try
                    ' Converts through the three-entry gPaymentMethod03, not gPaymentMethod, and
                    ' logs misses with the "_03" tag.
                    PaymentMethod = gPaymentMethod03(PaymentMethod.Trim).ToString
                Catch ex As Exception
                    LogMessage("[" & PaymentMethod.Trim & "_03]: " & ex.Message, LogMessageEnum.eWarning, True)
                End Try

            End If

            If CodeAccount.Trim <> "" Then
                Try
                    CodeAccount = gCodeAccount(CodeAccount.Trim).ToString
                Catch ex As Exception

                End Try
            End If

            ' The test and the lookup key both use the trimmed code. An
            ' unknown code keeps its raw value through the empty Catch.
            If ErrorCode.Trim <> "" Then
                Try
                    ErrorCode = gErrorCode("K" & ErrorCode.Trim).ToString
                Catch ex As Exception

                End Try
            End If


            ' The totals follow the same implied two-decimal rule, so "000000100" becomes "100"
            ' and then "1,00". They stay strings, so any arithmetic on them must first parse the
            ' comma as the decimal separator.
            TotalPaid = TotalPaid.Trim.TrimStart("0"c)
            TotalPaid = TotalPaid.PadLeft(3, "0"c)
            If TotalPaid.Length > 2 Then
                TotalPaid = TotalPaid.Insert(TotalPaid.Length - 2, ",")
            End If

            TotalReceived = TotalReceived.Trim.TrimStart("0"c)
            TotalReceived = TotalReceived.PadLeft(3, "0"c)
            If TotalReceived.Length > 2 Then
                TotalReceived = TotalReceived.Insert(TotalReceived.Length - 2, ",")
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Adjust trims only the feedback agreement number and the identity number. AgreementNo keeps
    ''' any padding it arrived with.
    ''' </summary>
    Private Class clsSUS_05

        Public AgreementNo As String = ""
        ''' <summary>
        ''' Same per-instance placeholder date as the other record classes.
        ''' </summary>
        Public PaymentDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
        Public AgreementNoFeedback As String = ""
        Public CorporateIdNo As String = ""

        Public Sub Adjust()

            AgreementNoFeedback = AgreementNoFeedback.Trim
            CorporateIdNo = CorporateIdNo.Trim

        End Sub

    End Class

    ''' <summary>
    ''' Adjust trims every text field, including AgreementNo, which the payment record classes leave
    ''' untrimmed.
    ''' </summary>
    Private Class clsSUS_10

        Public AgreementNo As String = ""
        Public NameUnit As String = ""
        Public NameDept As String = ""
        Public DeliveryAddress As String = ""
        Public PlaceName As String = ""
        Public Postcode As String = ""

        Sub New()

        End Sub

        Public Sub Adjust()
            AgreementNo = AgreementNo.Trim
            NameUnit = NameUnit.Trim
            NameDept = NameDept.Trim
            DeliveryAddress = DeliveryAddress.Trim
            PlaceName = PlaceName.Trim
            ' Leading zeros are stripped with no padding afterwards, so "01234" becomes "1234" and
            ' an all-zero postcode becomes an empty string.
            Postcode = Postcode.Trim.TrimStart("0"c)
        End Sub

    End Class

    ''' <summary>
    ''' Holds one numbered text line. Adjust trims the text and normalises the line number.
    ''' </summary>
    Private Class clsSUS_15

        Public AgreementNo As String = ""
        Public LineNumber As String = ""
        Public TextLines As String = ""

        Sub New()

        End Sub

        Public Sub Adjust()


            AgreementNo = AgreementNo.Trim
            ' TrimStart removes every leading zero and nothing pads the result, so "007" becomes
            ' "7" but "000" becomes empty. Any code that turns this value back into a number has
            ' to handle the empty case.
            LineNumber = LineNumber.Trim.TrimStart("0"c)
            TextLines = TextLines.Trim

        End Sub

    End Class

    Private Partial Class clsSUS_20

    End Class

End Module
