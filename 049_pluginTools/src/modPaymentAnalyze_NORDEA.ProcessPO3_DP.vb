' Reads a fixed-width payment file line by line, turns each record into a typed object appended to
' the shared gNORDEA collection, and builds one summary row for NordeaData plus zero or more rows
' for NordeaFNS. The first four characters pick the record parser, and PI00 records are split
' again by a two-character payment type. Values from earlier lines (sender account, booking date,
' beneficiary account, amount, remittance id) are carried forward, so a later BM99 message that
' isFNS reports can be written as an FNS row. After the loop the summary row gets a zipped HTML
' report and a delimited list of distinct names, and both tables are added to gRecordDataSet.
Imports System.Globalization
Imports System.IO

Partial Module modPaymentAnalyze_NORDEA

    ''' <summary>
    ''' Data(2) is the input path, Data(3) goes to NORDEA_InitTables, Data(4) is the company and
    ''' Data(6) the report file. Returns True only when every line was read and both tables were
    ''' added. Any exception is logged and the function falls through to return False, with the
    ''' reader closed in Finally.
    ''' </summary>
    Private Function TO_NORDEA_Proces_PO3_DP(ByVal Data() As String) As Boolean

        Try
            LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Runs before any parsing. The rows built below come from NordeaData.NewRow and
            ' NordeaFNS.NewRow.
            NORDEA_InitTables(Data(3))

            ' Only the bare file name, without its directory, is stored as Reference in both
            ' tables.
            Dim sFileName As String = System.IO.Path.GetFileName(Data(2))
            Dim sTotal As String

            'Vi binder alla rader i specifikation.
            gNORDEA = New Collection
            ' Keyed by the name itself. It gathers distinct non-empty sender and beneficiary names
            ' for the QuickSelect column.
            Dim oSenderName As Collection = New Collection
            ' These carry-over values are never reset between payments. An FNS row therefore takes
            ' whatever was seen last, e.g. BeneAccount is set only by a type-00 payment, so after
            ' a type-02 payment it still holds the previous type-00 account, or "" if none came
            ' before.
            Dim datNavision As DateTime
            Dim UserAccount As String = ""
            Dim BeneAccount As String = ""
            Dim BeneAmount As String = ""
            Dim sRemittId As String = ""

            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)
            While Not myIN.EndOfStream
                ' Padding to 80 keeps every Substring below within range on short lines, since the
                ' widest read ends at column 80 (CNDB 52+28). A 60-character line gets 20 trailing
                ' spaces, so Substring(52, 28) returns padding instead of throwing. Longer lines
                ' are not cut.
                myLine = myIN.ReadLine.PadRight(80, " ")
                If myLine.Trim <> "" Then
                    If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 4) & " " & myLine, LogMessageEnum.eWarning, True)

                    ' Record codes not listed here fall through and are ignored without a log
                    ' entry.
                    Select Case myLine.Substring(0, 4)
                        Case "MH00"
                            Dim O As clsNORDEA_MH00 = New clsNORDEA_MH00

                            O.SendersCorporateIDnumber = myLine.Substring(12, 10)
                            O.SendersAccountNumber = myLine.Substring(34, 10)
                            O.CurrencyOrderedAmount = myLine.Substring(44, 3)
                            O.CurrencyPocketSendersAccount = myLine.Substring(53, 3)

                            ' Adjust is called on each record before it is stored and before any
                            ' of its fields are copied into the carry-over variables, so those
                            ' variables hold post-Adjust values.
                            O.Adjust()
                            gNORDEA.Add(O)

                            ' Only MH00 sets the sender account used in FNS rows. An MH10 header
                            ' leaves UserAccount unchanged.
                            UserAccount = O.SendersAccountNumber

                        Case "MH10"
                            Dim O As clsNORDEA_MH10 = New clsNORDEA_MH10

                            O.SendersCorporateIdNumber = myLine.Substring(12, 10)
                            O.CurrencyOrderedAmount = myLine.Substring(25, 3)
                            O.SendersAccountNumber = myLine.Substring(34, 35)
                            O.CurrencyPocketSendersAccount = myLine.Substring(69, 3)

                            O.Adjust()
                            gNORDEA.Add(O)

                        Case "PI00"
                            ' The payment type sits in characters 5–6. Types other than 00, 02,
                            ' 05, 06, 08 and 09 add nothing and update no carry-over values.
                            Select Case myLine.Substring(4, 2)
                                Case "00"
                                    Dim O As clsNORDEA_PI00_00 = New clsNORDEA_PI00_00

                                    O.PaymentType = myLine.Substring(4, 2)

                                    O.BeneficiaryPlusGiroAccount = myLine.Substring(11, 10)
                                    ' Requires exactly eight digits in year-month-day order under
                                    ' the invariant culture. Anything else throws FormatException,
                                    ' which the outer Catch turns into a False result for the
                                    ' whole file.
                                    O.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                                    O.OrderedAmount = myLine.Substring(32, 13)
                                    O.MessageToBeneficiary = myLine.Substring(45, 25)

                                    O.Adjust()
                                    gNORDEA.Add(O)

                                    'For Navision
                                    datNavision = O.BookingDate
                                    ' Type 00 is the only branch that records a beneficiary
                                    ' account for FNS rows.
                                    BeneAccount = O.BeneficiaryPlusGiroAccount
                                    BeneAmount = O.OrderedAmount
                                Case "02"
                                    Dim O As clsNORDEA_PI00_02 = New clsNORDEA_PI00_02

                                    O.PaymentType = myLine.Substring(4, 2)

                                    O.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                                    O.OrderedAmount = myLine.Substring(32, 13)
                                    ' The return account is stored on the record but is not
                                    ' carried into FNS rows.
                                    O.BlankOrReturnAccount = myLine.Substring(56, 10)

                                    O.Adjust()
                                    gNORDEA.Add(O)

                                    'For Navision
                                    datNavision = O.BookingDate
                                    BeneAmount = O.OrderedAmount

                                Case "05"
                                    Dim O As clsNORDEA_PI00_05 = New clsNORDEA_PI00_05

                                    O.PaymentType = myLine.Substring(4, 2)

                                    O.BeneficiaryBankgiroNumber = myLine.Substring(11, 11)
                                    O.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                                    O.OrderedAmount = myLine.Substring(32, 13)
                                    O.MessageToBeneficiary = myLine.Substring(45, 25)

                                    O.Adjust()
                                    gNORDEA.Add(O)

                                    'For Navision
                                    datNavision = O.BookingDate
                                    BeneAmount = O.OrderedAmount
                                Case "06"
                                    Dim O As clsNORDEA_PI00_06 = New clsNORDEA_PI00_06

                                    O.PaymentType = myLine.Substring(4, 2)

                                    ' The clearing number (5 characters from column 6) is kept
                                    ' apart from the 11-character account that follows it.
                                    O.ClearingNumber = myLine.Substring(6, 5)
                                    O.BeneficiaryAccountNumber = myLine.Substring(11, 11)
                                    O.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                                    O.OrderedAmount = myLine.Substring(32, 13)

                                    O.Adjust()
                                    gNORDEA.Add(O)

                                    'For Navision
                                    datNavision = O.BookingDate
                                    BeneAmount = O.OrderedAmount
                                Case "08"
                                    Dim O As clsNORDEA_PI00_08 = New clsNORDEA_PI00_08

                                    O.PaymentType = myLine.Substring(4, 2)

                                    O.ClearingNumber = myLine.Substring(6, 5)
                                    O.BeneficiaryAccountNumber = myLine.Substring(11, 11)
                                    O.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                                    O.OrderedAmount = myLine.Substring(32, 13)

                                    O.Adjust()
                                    gNORDEA.Add(O)

                                    'For Navision
                                    datNavision = O.BookingDate
                                    BeneAmount = O.OrderedAmount
                                Case "09"
                                    Dim O As clsNORDEA_PI00_09 = New clsNORDEA_PI00_09

                                    O.PaymentType = myLine.Substring(4, 2)

                                    O.ClearingNumber = myLine.Substring(6, 5)
                                    O.BeneficiaryAccountNumber = myLine.Substring(11, 11)
                                    O.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                                    O.OrderedAmount = myLine.Substring(32, 13)
                                    ' Type 09 reads a 20-character message, where types 00 and 05
                                    ' read 25.
                                    O.MessageToBeneficiary = myLine.Substring(45, 20)

                                    O.Adjust()
                                    gNORDEA.Add(O)

                                    'For Navision
                                    datNavision = O.BookingDate
                                    BeneAmount = O.OrderedAmount
                            End Select

                        Case "BA00"
                            Dim O As clsNORDEA_BA00 = New clsNORDEA_BA00

                            ' RemittId is read from the record after Adjust and becomes the
                            ' RemittId of any FNS row written later.
                            O.SendersOwnNotes = myLine.Substring(4, 18)
                            O.OwnReference = myLine.Substring(31, 35)

                            O.Adjust()
                            gNORDEA.Add(O)

                            'For Navision
                            sRemittId = O.RemittId

                        Case "BA01"
                            Dim O As clsNORDEA_BA01 = New clsNORDEA_BA01

                            O.SendersName = myLine.Substring(22, 35)

                            O.Adjust()
                            gNORDEA.Add(O)

                            ' Continue While skips only the name bookkeeping. The record has
                            ' already been added to gNORDEA. Collection.Add throws on a duplicate
                            ' key, so the Contains check is what lets repeated names through
                            ' without failing the import. Collection keys ignore case, so "ACME"
                            ' and "Acme" count as one.
                            If O.SendersName = "" Then Continue While
                            If oSenderName.Contains(O.SendersName) Then Continue While

                            oSenderName.Add(O.SendersName, O.SendersName)

                        Case "BA02"
                            Dim O As clsNORDEA_BA02 = New clsNORDEA_BA02

                            O.SendersPostalCode = myLine.Substring(4, 9)
                            O.SendersPostalAddress = myLine.Substring(13, 25)

                            O.Adjust()
                            gNORDEA.Add(O)
                        Case "BA03"
                            Dim O As clsNORDEA_BA03 = New clsNORDEA_BA03

                            O.SendersStreetAddress = myLine.Substring(4, 35)
                            O.SendersStreetAddressRow2 = myLine.Substring(39, 35)

                            O.Adjust()
                            gNORDEA.Add(O)

                        Case "BE01"
                            Dim O As clsNORDEA_BE01 = New clsNORDEA_BE01

                            O.BeneficiaryName = myLine.Substring(22, 35)

                            O.Adjust()
                            gNORDEA.Add(O)

                            If O.BeneficiaryName = "" Then Continue While
                            ' Beneficiary names share the collection with sender names, so a name
                            ' appearing in both roles is listed once.
                            If oSenderName.Contains(O.BeneficiaryName) Then Continue While

                            oSenderName.Add(O.BeneficiaryName, O.BeneficiaryName)

                        Case "BE02"
                            Dim O As clsNORDEA_BE02 = New clsNORDEA_BE02

                            O.PostalCode = myLine.Substring(4, 9)
                            O.PostalAddress = myLine.Substring(13, 25)

                            O.Adjust()
                            gNORDEA.Add(O)

                        Case "BE03"
                            Dim O As clsNORDEA_BE03 = New clsNORDEA_BE03

                            O.BeneficiaryStreetAddress = myLine.Substring(4, 35)
                            O.BeneficiaryStreetAddressRow2 = myLine.Substring(39, 35)

                            O.Adjust()
                            gNORDEA.Add(O)

                        Case "BM99"
                            Dim O As clsNORDEA_BM99 = New clsNORDEA_BM99

                            O.MessageRow1 = myLine.Substring(4, 35)
                            O.MessageRow2 = myLine.Substring(39, 35)

                            O.Adjust()
                            gNORDEA.Add(O)

                            ' The FNS row is a snapshot of the carry-over values at the moment
                            ' this message line is read.
                            If O.isFNS() Then
                                Dim fnsRow As DataRow
                                fnsRow = NordeaFNS.NewRow
                                fnsRow.Item("Reference") = sFileName
                                fnsRow.Item("Created") = PA_CREATED
                                fnsRow.Item("Company") = Data(4)
                                fnsRow.Item("CreationDate") = datNavision
                                ' PadLeft only widens. "12345" becomes "0000012345", while a value
                                ' of ten or more characters is left as is.
                                fnsRow.Item("FromBankaccount") = UserAccount.PadLeft(10, "0")
                                fnsRow.Item("ToBankaccount") = BeneAccount.PadLeft(10, "0")
                                ' The amount is stored as the string produced by the PI00 record.
                                fnsRow.Item("Amount") = BeneAmount
                                fnsRow.Item("RemittId") = sRemittId
                                NordeaFNS.Rows.Add(fnsRow)
                            End If

                        Case "CNDB"
                            Dim O As clsNORDEA_CNDB = New clsNORDEA_CNDB

                            O.Reference = myLine.Substring(4, 35)
                            O.DebitInvoiceAmount = myLine.Substring(39, 13)
                            O.OwnReference = myLine.Substring(52, 28)

                            O.Adjust()
                            gNORDEA.Add(O)
                        Case "CNKR"
                            Dim O As clsNORDEA_CNKR = New clsNORDEA_CNKR

                            O.Reference = myLine.Substring(4, 35)
                            O.CreditInvoiceAmount = myLine.Substring(39, 13)
                            O.OwnReference = myLine.Substring(52, 28)

                            O.Adjust()
                            gNORDEA.Add(O)

                        Case "MT00"
                            Dim O As clsNORDEA_MT00 = New clsNORDEA_MT00

                            ' The count and total are stored as read. Nothing here compares them
                            ' with the payments parsed above.
                            O.NumberOfPayments = myLine.Substring(29, 7)
                            O.TotalAmount = myLine.Substring(36, 15)

                            O.Adjust()
                            gNORDEA.Add(O)

                    End Select
                End If

            End While

            ' Exactly one summary row is written per imported file.
            Dim row As DataRow
            row = NordeaData.NewRow
            row.Item("Company") = Data(4)
            row.Item("Reference") = sFileName
            row.Item("Created") = PA_CREATED
            row.Item("ExtraType") = "PO3_DP"
            row.Item("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Must come after the loop, because the report is built from the records collected in
            ' gNORDEA.
            row.Item("LastReportData") = Zip(TO_NORDEA_CreateReportHtml_PO3_DP())

            sTotal = ""
            ' Enumerating a Collection yields its values. Each one is followed by the separator,
            ' so names A and B give "A]:[B]:[", and an empty collection gives "".
            For Each p As String In oSenderName
                sTotal &= p & "]:["
            Next
            row.Item("QuickSelect") = sTotal

            NordeaData.Rows.Add(row)
            ' The tables are handed over only once the whole file has been parsed. A failure
            ' anywhere earlier adds neither table.
            gRecordDataSet.Tables.Add(NordeaData)
            gRecordDataSet.Tables.Add(NordeaFNS)
            Return True

        Catch ex As Exception
            ' Errors are always logged, whatever the AutoLog setting, and control then reaches the
            ' final Return False.
            LogMessage(">>> ERROR in TO_NORDEA_Proces_PO3_DP: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' myIN is declared outside this function, so it is checked for Nothing before being
            ' closed and disposed.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try

        ' Reached only when the Try block threw.
        Return False
    End Function

End Module
