' Reads a fixed-width payment file in which each line starts with a two-character record code,
' turns each recognised line into a small record object, and builds two reports from the result.
' TOTALIN_FROM_Proces drives the run. It resets the output table with TOTALIN_InitTables and
' parses every line into the module-level collection gTOTALINfrom in file order. It then hands
' that collection to TOTALIN_FROM_CreateReportHtml, whose markup is stored zipped in a data row,
' and to TOTALIN_FROM_CreateReport, which writes an Excel workbook. Each record class's Adjust
' call normalises its raw slices before storage, so both reports see the same trimmed,
' zero-stripped, comma-decimal values. The parsed collection, the reader and the data table are
' module fields, so the steps must run in this order and one run must finish before another
' begins.
Imports System.IO
Imports System.Text
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

''' <summary>
''' All state below is module-level and shared across calls, so a second run overwrites the first
''' run's parsed records, reader and data table.
''' </summary>
Module modPaymentAnalyze_TOTALIN

#Region "Declarations FROM"

    ''' <summary>
    ''' Set on each run from the debug argument; when True, every non-blank input line is logged as
    ''' a warning with its two-character code before it is parsed.
    ''' </summary>
    Private MAINDEBUG As Boolean = False
    ''' <summary>
    ''' The reader and the current line are fields rather than locals, so the Finally block in
    ''' TOTALIN_FROM_Proces can close the reader whatever happened during parsing.
    ''' </summary>
    Dim myIN As StreamReader
    Dim myLine As String = ""

    ''' <summary>
    ''' Ordered list of parsed record objects, one per recognised line, in the order they appear in
    ''' the file. Both report builders walk it and pick the layout by the object's type, so it must
    ''' be filled before either of them is called.
    ''' </summary>
    Private gTOTALINfrom As New Collection

    ''' <summary>
    ''' Single-row output table. TOTALIN_InitTables replaces it with a fresh instance holding the
    ''' columns before each run, and TOTALIN_FROM_Proces then attaches it to gRecordDataSet.
    ''' </summary>
    Private TOTALINdata As New DataTable

#End Region

#Region "Classes"

    ''' <summary>
    ''' Opening record (code 00), holding the file identifier, the creation timestamp and the
    ''' file-type fields.
    ''' </summary>
    Private Class cls00
        Public TotalInId As String = ""
        ''' <summary>
        ''' The default is midnight of today's date a hundred years back, built by formatting and
        ''' reparsing so the time part is zero. The reports print an empty value for any date fifty
        ''' or more years old, so a date left at this default never shows as a date.
        ''' </summary>
        Public Timestamp As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
        Public FileSendingDelivery As String = ""
        Public FileType As String = ""
        Public FileTypeName As String = ""

        ''' <summary>
        ''' Only trims spaces from the fixed-width slices; the timestamp is already parsed by then.
        ''' </summary>
        Public Sub Adjust()
            Me.TotalInId = Me.TotalInId.Trim
            Me.FileSendingDelivery = Me.FileSendingDelivery.Trim
            Me.FileType = Me.FileType.Trim
            Me.FileTypeName = Me.FileTypeName.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Account record (code 10), holding the receiving account, the currency and the posting date.
    ''' </summary>
    Private Class cls10
        Public ReceivingAccount As String = ""
        Public Currency As String = ""
        Public PostingDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)

        Public Sub Adjust()
            ' Leading zeros are stripped after trimming, so a zero-padded account such as
            ' "000012345" becomes "12345", and an all-zero or blank field becomes empty.
            Me.ReceivingAccount = Me.ReceivingAccount.Trim.TrimStart("0"c)
            Me.Currency = Me.Currency.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Payment record (code 20), holding the reference, the amount, the transaction number and the
    ''' receiving number.
    ''' </summary>
    Private Class cls20
        Public CustomerReference As String = ""
        Public Amount As String = ""
        Public TransactionNumber As String = ""
        Public ReceivingBankgiroNumber As String = ""

        Public Sub Adjust()
            ' References lose their leading zeros, so "000123" becomes "123".
            Me.CustomerReference = Me.CustomerReference.Trim.TrimStart("0"c)
            ' The amount is kept as text with an implied two decimals. Raw "000000000012345" trims
            ' to "12345", padding leaves it unchanged, and the comma goes before the last two
            ' digits, giving "123,45". Raw "000000000000005" becomes "5", pads to "005" and gives
            ' "0,05"; an all-zero field gives "0,00". After padding the length is at least three,
            ' so the comma is always inserted.
            Me.Amount = Me.Amount.Trim.TrimStart("0"c)
            Me.Amount = Me.Amount.PadLeft(3, "0"c)
            If Me.Amount.Length > 2 Then Me.Amount = Me.Amount.Insert(Me.Amount.Length - 2, ",")
            Me.TransactionNumber = Me.TransactionNumber.Trim
            Me.ReceivingBankgiroNumber = Me.ReceivingBankgiroNumber.Trim.TrimStart("0"c)
        End Sub
    End Class
    ''' <summary>
    ''' Deduction record (code 25). Its layout matches code 20 up to position 69, after which a
    ''' one-character deduction code comes before the receiving number.
    ''' </summary>
    Private Class cls25
        Public CustomerReference As String = ""
        Public Amount As String = ""
        Public TransactionSerialnumber As String = ""
        Public DeductionCode As String = ""
        Public ReceivingBankgiroNumber As String = ""

        Public Sub Adjust()
            Me.CustomerReference = Me.CustomerReference.Trim.TrimStart("0"c)
            Me.Amount = Me.Amount.Trim.TrimStart("0"c)
            Me.Amount = Me.Amount.PadLeft(3, "0"c)
            If Me.Amount.Length > 2 Then Me.Amount = Me.Amount.Insert(Me.Amount.Length - 2, ",")
            Me.TransactionSerialnumber = Me.TransactionSerialnumber.Trim
            Me.DeductionCode = Me.DeductionCode.Trim
            ' Codes 0, 1 and 2 become readable text; any other value, including a blank, is kept
            ' as the trimmed raw code.
            Select Case Me.DeductionCode
                Case "0" : Me.DeductionCode = "Total deduction and no residual amount"
                Case "1" : Me.DeductionCode = "Partial deduction, residual amount exists"
                Case "2" : Me.DeductionCode = "Final deduction where part deduction occurred, no residual amount"
            End Select
            Me.ReceivingBankgiroNumber = Me.ReceivingBankgiroNumber.Trim.TrimStart("0"c)
        End Sub
    End Class
    ''' <summary>
    ''' Reference record (code 30) with two 35-character references. They are only trimmed, so
    ''' leading zeros survive.
    ''' </summary>
    Private Class cls30
        Public ReferenceNumber1 As String = ""
        Public ReferenceNumber2 As String = ""

        Public Sub Adjust()
            Me.ReferenceNumber1 = Me.ReferenceNumber1.Trim
            Me.ReferenceNumber2 = Me.ReferenceNumber2.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Message record (code 40) with two 35-character message texts.
    ''' </summary>
    Private Class cls40
        Public Message1 As String = ""
        Public Message2 As String = ""

        Public Sub Adjust()
            ' Unlike the reference record, leading zeros are stripped from each message, so a
            ' message that starts with zeros loses them.
            Me.Message1 = Me.Message1.Trim.TrimStart("0"c)
            Me.Message2 = Me.Message2.Trim.TrimStart("0"c)
        End Sub
    End Class
    ''' <summary>
    ''' Name record (code 50). Name1 also feeds the quick-select list and the name anchors in the
    ''' HTML report.
    ''' </summary>
    Private Class cls50
        Public Name1 As String = ""
        Public Name2 As String = ""

        Public Sub Adjust()
            Me.Name1 = Me.Name1.Trim
            Me.Name2 = Me.Name2.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Address record (code 51) with two trimmed address lines.
    ''' </summary>
    Private Class cls51
        Public Address1 As String = ""
        Public Address2 As String = ""

        Public Sub Adjust()
            Me.Address1 = Me.Address1.Trim
            Me.Address2 = Me.Address2.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Postal code, city and country record (code 52).
    ''' </summary>
    Private Class cls52
        Public PostalCode As String = ""
        Public City As String = ""
        Public CountryCode As String = ""

        Public Sub Adjust()
            Me.PostalCode = Me.PostalCode.Trim
            Me.City = Me.City.Trim
            Me.CountryCode = Me.CountryCode.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Sender record (code 60), holding the sender account, the origin code and the registration
    ''' number.
    ''' </summary>
    Private Class cls60
        Public SenderAccount As String = ""
        Public OriginCode As String = ""
        Public SenderCompanyRegistrationNumber As String = ""

        Public Sub Adjust()
            Me.SenderAccount = Me.SenderAccount.Trim.TrimStart("0"c)
            Me.OriginCode = Me.OriginCode.Trim
            ' Unlike the deduction code, every value is mapped here. 1, 2 and 3 get text, and
            ' anything else, including a blank field, becomes "Other". The origin code is
            ' therefore never empty after Adjust and always gets a report row.
            Select Case Me.OriginCode
                Case "1" : Me.OriginCode = "Account"
                Case "2" : Me.OriginCode = "Bankgiro number"
                Case "3" : Me.OriginCode = "Banks own reference"
                Case Else : Me.OriginCode = "Other"
            End Select
            Me.SenderCompanyRegistrationNumber = Me.SenderCompanyRegistrationNumber.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Second name record (code 61), handled like code 50 in both reports and in the quick-select
    ''' list.
    ''' </summary>
    Private Class cls61
        Public Name1 As String = ""
        Public Name2 As String = ""

        Public Sub Adjust()
            Me.Name1 = Me.Name1.Trim
            Me.Name2 = Me.Name2.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Second address record (code 62).
    ''' </summary>
    Private Class cls62
        Public Address1 As String = ""
        Public Address2 As String = ""

        Public Sub Adjust()
            Me.Address1 = Me.Address1.Trim
            Me.Address2 = Me.Address2.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Second postal code, city and country record (code 63).
    ''' </summary>
    Private Class cls63
        Public PostalCode As String = ""
        Public City As String = ""
        Public CountryCode As String = ""

        Public Sub Adjust()
            Me.PostalCode = Me.PostalCode.Trim
            Me.City = Me.City.Trim
            Me.CountryCode = Me.CountryCode.Trim
        End Sub
    End Class
    ''' <summary>
    ''' International payment record (code 70) with bank costs, the sending bank's amount, their
    ''' currencies and an exchange rate.
    ''' </summary>
    Private Class cls70
        Public CostsInOtherBanks As String = ""
        Public CurrencyForCostsInOtherBanks As String = ""
        Public AmountFromSendingBank As String = ""
        Public CurrencyForAmountFromSendingBank As String = ""
        Public ExchangeRateNordea As String = ""

        Public Sub Adjust()
            ' Each amount here gets the same two-decimal formatting as the payment amount, so
            ' "000000000001500" becomes "15,00".
            Me.CostsInOtherBanks = Me.CostsInOtherBanks.Trim.TrimStart("0"c)
            Me.CostsInOtherBanks = Me.CostsInOtherBanks.PadLeft(3, "0"c)
            If Me.CostsInOtherBanks.Length > 2 Then Me.CostsInOtherBanks = Me.CostsInOtherBanks.Insert(Me.CostsInOtherBanks.Length - 2, ",")
            Me.CurrencyForCostsInOtherBanks = Me.CurrencyForCostsInOtherBanks.Trim
            Me.AmountFromSendingBank = Me.AmountFromSendingBank.Trim.TrimStart("0"c)
            Me.AmountFromSendingBank = Me.AmountFromSendingBank.PadLeft(3, "0"c)
            If Me.AmountFromSendingBank.Length > 2 Then Me.AmountFromSendingBank = Me.AmountFromSendingBank.Insert(Me.AmountFromSendingBank.Length - 2, ",")
            Me.CurrencyForAmountFromSendingBank = Me.CurrencyForAmountFromSendingBank.Trim
            ' The exchange rate gets the same treatment and is also shown with exactly two
            ' decimals: a 12-character "000000010523" becomes "105,23".
            Me.ExchangeRateNordea = Me.ExchangeRateNordea.Trim.TrimStart("0"c)
            Me.ExchangeRateNordea = Me.ExchangeRateNordea.PadLeft(3, "0"c)
            If Me.ExchangeRateNordea.Length > 2 Then Me.ExchangeRateNordea = Me.ExchangeRateNordea.Insert(Me.ExchangeRateNordea.Length - 2, ",")
        End Sub
    End Class
    ''' <summary>
    ''' End record (code 90), holding the transaction count, the total amount and the statement
    ''' reference.
    ''' </summary>
    Private Class cls90
        Public NumberOfTransactions As String = ""
        Public TotalAmount As String = ""
        Public AccountStatementReference As String = ""

        Public Sub Adjust()
            ' The count is only zero-stripped, not padded, so "00000012" becomes "12" and an
            ' all-zero count becomes empty. The total gets the two-decimal amount formatting.
            Me.NumberOfTransactions = Me.NumberOfTransactions.Trim.TrimStart("0"c)
            Me.TotalAmount = Me.TotalAmount.Trim.TrimStart("0"c)
            Me.TotalAmount = Me.TotalAmount.PadLeft(3, "0"c)
            If Me.TotalAmount.Length > 2 Then Me.TotalAmount = Me.TotalAmount.Insert(Me.TotalAmount.Length - 2, ",")
            Me.AccountStatementReference = Me.AccountStatementReference.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Closing record (code 99) carrying a line count, zero-stripped like the transaction count.
    ''' </summary>
    Private Class cls99
        Public NumberOfLines As String = ""

        Public Sub Adjust()
            Me.NumberOfLines = Me.NumberOfLines.Trim.TrimStart("0"c)
        End Sub
    End Class

#End Region

#Region "FROM Process"

    ''' <summary>
    ''' Entry point for one file conversion. It returns True only when parsing, table building and
    ''' dataset registration all complete without an exception. Any exception, such as a malformed
    ''' date in a 00 or 10 record, is logged and yields False after the reader is closed. Failures
    ''' inside the two report builders are caught there and do not make this function return False.
    ''' </summary>
    Friend Function TOTALIN_FROM_Proces(ByVal Data() As String) As Boolean
        Try
            'Data(2) = inputfile fullpath
            'Data(3) = extra method
            'Data(4) = Company
            'Data(5) = filename(s) for dataset
            'Data(6) = path for reportfile
            'Data(8) = debug mode (1=on)

            MAINDEBUG = (Data(8) = "1")

            ' The AutoLog value in the first runtime-settings row is passed as the log flag for
            ' these progress messages; error messages below always pass True.
            LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Must run first, because the data row created below takes its columns from the fresh
            ' TOTALINdata.
            TOTALIN_InitTables()

            LogMessage(" • importing...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Collects distinct non-empty Name1 values from 50 and 61 records, in first-seen
            ' order, for the QuickSelect column. Each entry is keyed by the name itself so
            ' Contains can catch duplicates. Collection keys compare without regard to case, so
            ' names that differ only in case are kept once.
            Dim colQuickSelect As New Collection

            ' Only the "TOTALIN" method value parses the file. Any other value skips straight to
            ' building the data row and reports from the current contents of gTOTALINfrom.
            Select Case Data(3)
                Case "TOTALIN"
                    ' A new collection for each parse, so records from an earlier call in the same
                    ' process are not reported again.
                    gTOTALINfrom = New Collection
                    ' The file is decoded with the runtime's default encoding (Encoding.Default)
                    ' rather than a fixed one.
                    myIN = New StreamReader(Data(2), System.Text.Encoding.Default)
                    While Not myIN.EndOfStream
                        ' Short lines are padded with spaces to 80 characters so every
                        ' fixed-position Substring below stays in range; the widest slice, in the
                        ' 25 record, ends at position 78. Longer lines are left as they are.
                        myLine = myIN.ReadLine.PadRight(80, " "c)
                        ' Blank or all-space lines are skipped. Because of the padding above,
                        ' every line that remains has at least 80 characters, so reading its
                        ' two-character code cannot fail.
                        If myLine.Trim = "" Then Continue While
                        If MAINDEBUG = True Then LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

                        ' The first two characters select the record type; a code not listed here
                        ' is ignored and produces no object.
                        Select Case myLine.Substring(0, 2)
                            Case "00"
                                Dim cTotalIN00 As New cls00

                                ' Positions are zero-based: the identifier is characters 2 to 13
                                ' and the timestamp 14 to 27, while characters 28 to 33 are not
                                ' read.
                                cTotalIN00.TotalInId = myLine.Substring(2, 12)
                                ' ParseExact throws unless the slice is exactly a valid
                                ' yyyyMMddHHmmss value, and that aborts the whole run through the
                                ' outer Catch.
                                cTotalIN00.Timestamp = Date.ParseExact(myLine.Substring(14, 14), "yyyyMMddHHmmss", Globalization.DateTimeFormatInfo.InvariantInfo)
                                cTotalIN00.FileSendingDelivery = myLine.Substring(34, 2)
                                cTotalIN00.FileType = myLine.Substring(36, 3)
                                cTotalIN00.FileTypeName = myLine.Substring(39, 10)
                                cTotalIN00.Adjust()

                                gTOTALINfrom.Add(cTotalIN00)

                            Case "10"
                                Dim cTotalIN10 As New cls10

                                ' A 36-character account slice; Adjust removes its zero padding.
                                cTotalIN10.ReceivingAccount = myLine.Substring(2, 36)
                                cTotalIN10.Currency = myLine.Substring(38, 3)
                                ' As with the opening timestamp, a blank or invalid posting date
                                ' throws and ends the run.
                                cTotalIN10.PostingDate = Date.ParseExact(myLine.Substring(41, 8), "yyyyMMdd", Globalization.DateTimeFormatInfo.InvariantInfo)
                                cTotalIN10.Adjust()

                                gTOTALINfrom.Add(cTotalIN10)

                            Case "20"
                                Dim cTotalIN20 As New cls20

                                cTotalIN20.CustomerReference = myLine.Substring(2, 35)
                                ' The amount is a 15-character slice covering positions 37 to 51;
                                ' Adjust turns it into a comma-decimal string.
                                cTotalIN20.Amount = myLine.Substring(37, 15)
                                cTotalIN20.TransactionNumber = myLine.Substring(52, 17)
                                cTotalIN20.ReceivingBankgiroNumber = myLine.Substring(69, 8)
                                cTotalIN20.Adjust()

                                gTOTALINfrom.Add(cTotalIN20)

                            Case "25"
                                Dim cTotalIN25 As New cls25

                                cTotalIN25.CustomerReference = myLine.Substring(2, 35)
                                cTotalIN25.Amount = myLine.Substring(37, 15)
                                cTotalIN25.TransactionSerialnumber = myLine.Substring(52, 17)
                                ' The one-character deduction code shifts the receiving number one
                                ' position to the right compared with the 20 record, to 70 instead
                                ' of 69.
                                cTotalIN25.DeductionCode = myLine.Substring(69, 1)
                                cTotalIN25.ReceivingBankgiroNumber = myLine.Substring(70, 8)
                                cTotalIN25.Adjust()

                                gTOTALINfrom.Add(cTotalIN25)

                            Case "30"
                                Dim cTotalIN30 As New cls30

                                cTotalIN30.ReferenceNumber1 = myLine.Substring(2, 35)
                                cTotalIN30.ReferenceNumber2 = myLine.Substring(37, 35)
                                cTotalIN30.Adjust()

                                gTOTALINfrom.Add(cTotalIN30)

                            Case "40"
                                Dim cTotalIN40 As New cls40

                                cTotalIN40.Message1 = myLine.Substring(2, 35)
                                cTotalIN40.Message2 = myLine.Substring(37, 35)
                                cTotalIN40.Adjust()

                                gTOTALINfrom.Add(cTotalIN40)

                            Case "50"
                                Dim cTotalIN50 As New cls50

                                cTotalIN50.Name1 = myLine.Substring(2, 35)
                                cTotalIN50.Name2 = myLine.Substring(37, 35)
                                cTotalIN50.Adjust()

                                gTOTALINfrom.Add(cTotalIN50)
                                ' Names are checked only after Adjust, so trimmed values are
                                ' compared, and an empty Name1 is never added.
                                If cTotalIN50.Name1 <> "" Then
                                    If colQuickSelect.Contains(cTotalIN50.Name1) = False Then
                                        colQuickSelect.Add(cTotalIN50.Name1, cTotalIN50.Name1)
                                    End If
                                End If

                            Case "51"
                                Dim cTotalIN51 As New cls51

                                cTotalIN51.Address1 = myLine.Substring(2, 35)
                                cTotalIN51.Address2 = myLine.Substring(37, 35)
                                cTotalIN51.Adjust()

                                gTOTALINfrom.Add(cTotalIN51)

                            Case "52"
                                Dim cTotalIN52 As New cls52

                                cTotalIN52.PostalCode = myLine.Substring(2, 9)
                                cTotalIN52.City = myLine.Substring(11, 35)
                                cTotalIN52.CountryCode = myLine.Substring(46, 2)
                                cTotalIN52.Adjust()

                                gTOTALINfrom.Add(cTotalIN52)

                            Case "60"
                                Dim cTotalIN60 As New cls60

                                cTotalIN60.SenderAccount = myLine.Substring(2, 36)
                                ' The one-character origin code sits between the 36-character
                                ' account and the 20-character registration number.
                                cTotalIN60.OriginCode = myLine.Substring(38, 1)
                                cTotalIN60.SenderCompanyRegistrationNumber = myLine.Substring(39, 20)
                                cTotalIN60.Adjust()

                                gTOTALINfrom.Add(cTotalIN60)

                            Case "61"
                                Dim cTotalIN61 As New cls61

                                cTotalIN61.Name1 = myLine.Substring(2, 35)
                                cTotalIN61.Name2 = myLine.Substring(37, 35)
                                cTotalIN61.Adjust()

                                gTOTALINfrom.Add(cTotalIN61)
                                ' Same rule as for 50 records. Both share colQuickSelect, so a
                                ' name already collected from a 50 record is not added again here.
                                If cTotalIN61.Name1 <> "" Then
                                    If colQuickSelect.Contains(cTotalIN61.Name1) = False Then
                                        colQuickSelect.Add(cTotalIN61.Name1, cTotalIN61.Name1)
                                    End If
                                End If

                            Case "62"
                                Dim cTotalIN62 As New cls62

                                cTotalIN62.Address1 = myLine.Substring(2, 35)
                                cTotalIN62.Address2 = myLine.Substring(37, 35)
                                cTotalIN62.Adjust()

                                gTOTALINfrom.Add(cTotalIN62)

                            Case "63"
                                Dim cTotalIN63 As New cls63

                                cTotalIN63.PostalCode = myLine.Substring(2, 9)
                                cTotalIN63.City = myLine.Substring(11, 35)
                                cTotalIN63.CountryCode = myLine.Substring(46, 2)
                                cTotalIN63.Adjust()

                                gTOTALINfrom.Add(cTotalIN63)

                            Case "70"
                                Dim cTotalIN70 As New cls70

                                ' Characters 20 to 37 are not read; the sending bank's amount
                                ' starts at position 38.
                                cTotalIN70.CostsInOtherBanks = myLine.Substring(2, 15)
                                cTotalIN70.CurrencyForCostsInOtherBanks = myLine.Substring(17, 3)
                                cTotalIN70.AmountFromSendingBank = myLine.Substring(38, 15)
                                cTotalIN70.CurrencyForAmountFromSendingBank = myLine.Substring(53, 3)
                                cTotalIN70.ExchangeRateNordea = myLine.Substring(56, 12)
                                cTotalIN70.Adjust()

                                gTOTALINfrom.Add(cTotalIN70)

                            Case "90"
                                Dim cTotalIN90 As New cls90

                                ' The count, total and reference sit in positions 2 to 9, 10 to 26
                                ' and 27 to 37.
                                cTotalIN90.NumberOfTransactions = myLine.Substring(2, 8)
                                cTotalIN90.TotalAmount = myLine.Substring(10, 17)
                                cTotalIN90.AccountStatementReference = myLine.Substring(27, 11)
                                cTotalIN90.Adjust()

                                gTOTALINfrom.Add(cTotalIN90)

                            Case "99"
                                Dim cTotalIN99 As New cls99

                                ' The line count is a 15-character slice. It is only shown in the
                                ' reports and is not compared with the number of lines read.
                                cTotalIN99.NumberOfLines = myLine.Substring(2, 15)
                                cTotalIN99.Adjust()

                                gTOTALINfrom.Add(cTotalIN99)

                        End Select
                    End While
            End Select

            ' save data to dataset
            Dim myInputfile As String = Path.GetFileName(Data(2))

            ' One row describes the whole input file, and Reference holds the input file name
            ' without its folder.
            Dim drv As DataRow = TOTALINdata.NewRow()
            drv("Company") = Data(4)
            drv("Reference") = myInputfile
            drv("Created") = PA_CREATED
            drv("ExtraType") = "FROM"
            drv("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' The HTML report is built first and stored after passing through Zip. If building
            ' fails, the method returns an empty string, and that is what gets stored.
            drv("LastReportData") = Zip(TOTALIN_FROM_CreateReportHtml())

            LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' The Excel workbook goes to the report-file path from the arguments. Both reports
            ' only read gTOTALINfrom, so their order here does not change either output.
            TOTALIN_FROM_CreateReport(Data(6))

            ' Each name is followed by "]:[", so names A and B give "A]:[B]:[" with a trailing
            ' separator, and no names give an empty string.
            Dim myQuickSelect As String = ""
            For Each sEntry As String In colQuickSelect
                myQuickSelect &= sEntry & "]:["
            Next
            drv("QuickSelect") = myQuickSelect

            ' The row is added before the table joins the dataset. DataSet.Tables.Add throws if
            ' the dataset already holds a table with the same name, which would end the run
            ' through the Catch.
            TOTALINdata.Rows.Add(drv)
            gRecordDataSet.Tables.Add(TOTALINdata)
            ' The dataset name and the PostRecordDataSet flag are written into the first
            ' runtime-settings row rather than returned.
            gSettingsRuntime.Rows(0)("RecordDataSetName") = Data(5)
            gSettingsRuntime.Rows(0)("PostRecordDataSet") = True

            LogMessage(" • data saved to dataset [" & Data(5) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Logs every table currently in gRecordDataSet with its row count, not just the one
            ' added here.
            For Each mDataTable As DataTable In gRecordDataSet.Tables
                LogMessage(" • tablename: " & mDataTable.TableName & "(" & mDataTable.Rows.Count.ToString & " rows)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Next

            Return True
        Catch ex As Exception
            ' The exception text goes to the log, and the function falls through to return False.
            LogMessage(">>> ERROR in TOTALIN_FROM_Proces: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Runs on success and on failure, closing and disposing the reader whether parsing
            ' finished or threw.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try
        ' Reached only through the Catch path.
        Return False
    End Function

    ''' <summary>
    ''' Writes the parsed records to a one-sheet workbook at strOutputfile. rnr is the current row,
    ''' and each section heading and field moves it down. Sections 00, 20, 25, 70 and 90 get a
    ''' heading with a light-grey band. Errors are logged and not rethrown.
    ''' </summary>
    Private Sub TOTALIN_FROM_CreateReport(ByVal strOutputfile As String)
        Try
            ' Any existing file is deleted first, so the package starts from an empty workbook
            ' instead of loading the old one.
            If FileExists(strOutputfile) Then File.Delete(strOutputfile)

            ' Number of columns shaded for each section heading, columns A to I.
            Dim colMax As Integer = 9
            Using pk As New ExcelPackage(New FileInfo(strOutputfile))
                Dim ws As ExcelWorksheet = pk.Workbook.Worksheets.Add("TOTALIN_REPORT")

                ' Row 1 holds the title, row 2 stays empty, and the first section heading lands on
                ' row 3.
                Dim rnr As Integer = 1
                ws.Cells(rnr, 1).Value = "Payment Analyze - TOTALIN Report"
                ws.Cells(rnr, 1).Style.Font.Size = 16
                ws.Cells(rnr, 1).Style.Font.Bold = True

                rnr += 1
                ' Records are taken in file order, and each type gets its own block of rows.
                For Each ObjectLine In gTOTALINfrom
                    If TypeOf ObjectLine Is cls00 Then
                        Dim oLine As cls00 = CType(ObjectLine, cls00)

                        rnr += 1
                        ws.Cells(rnr, 1).Value = "Opening record"
                        ws.Cells(rnr, 1).Style.Font.Size = 14
                        ws.Cells(rnr, 1).Style.Font.Bold = True
                        For intCol = 1 To colMax
                            ws.Cells(rnr, intCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(rnr, intCol).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "TotalIn ID: " & oLine.TotalInId

                        rnr += 1
                        ' Dates fifty or more years before now, including the hundred-years-back
                        ' default, print as an empty value. DateDiff by year compares calendar
                        ' years only, so any date in the year fifty before the current one counts
                        ' as 50.
                        If DateDiff(DateInterval.Year, oLine.Timestamp, Now) < 50 Then
                            ws.Cells(rnr, 2).Value = "Timestamp: " & Format(oLine.Timestamp, "yyyy-MM-dd HH:mm:ss")
                        Else
                            ws.Cells(rnr, 2).Value = "Timestamp: "
                        End If

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "File sending/delivery: " & oLine.FileSendingDelivery

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "File type: " & oLine.FileType

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "Name of file type: " & oLine.FileTypeName

                        ' Leaves rnr on an empty row that the following 10 record writes into
                        ' without advancing first. For example, with the title on row 1 and the
                        ' heading on row 3, the fields fill rows 4 to 8 and rnr ends at 9. The
                        ' account then lands on row 9, the currency on row 10 and the posting date
                        ' on row 11.
                        rnr += 1

                    ElseIf TypeOf ObjectLine Is cls10 Then
                        Dim oLine As cls10 = CType(ObjectLine, cls10)

                        ' There is no increment here; this relies on the preceding opening record
                        ' having left rnr on an unused row.
                        ws.Cells(rnr, 2).Value = "Receiving account: " & oLine.ReceivingAccount

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "Currency: " & oLine.Currency

                        rnr += 1
                        If DateDiff(DateInterval.Year, oLine.PostingDate, Now) < 50 Then
                            ws.Cells(rnr, 2).Value = "Posting date: " & Format(oLine.PostingDate, "yyyy-MM-dd")
                        Else
                            ws.Cells(rnr, 2).Value = "Posting date: "
                        End If

                    ElseIf TypeOf ObjectLine Is cls20 Then
                        Dim oLine As cls20 = CType(ObjectLine, cls20)

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "Payment Record"
                        ws.Cells(rnr, 2).Style.Font.Size = 14
                        ws.Cells(rnr, 2).Style.Font.Bold = True
                        For intCol = 2 To colMax
                            ws.Cells(rnr, intCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(rnr, intCol).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Customer reference: " & oLine.CustomerReference

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Amount: " & oLine.Amount

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Transaction serialnumber: " & oLine.TransactionNumber

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Receiving bankgiro number: " & oLine.ReceivingBankgiroNumber

                    ElseIf TypeOf ObjectLine Is cls25 Then
                        Dim oLine As cls25 = CType(ObjectLine, cls25)

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "Deduction Record"
                        ws.Cells(rnr, 2).Style.Font.Size = 14
                        ws.Cells(rnr, 2).Style.Font.Bold = True
                        For intCol = 2 To colMax
                            ws.Cells(rnr, intCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(rnr, intCol).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Customer reference: " & oLine.CustomerReference

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Amount: " & oLine.Amount

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Transaction serialnumber: " & oLine.TransactionSerialnumber

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Deduction code: " & oLine.DeductionCode

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Receiving bankgiro number: " & oLine.ReceivingBankgiroNumber

                    ElseIf TypeOf ObjectLine Is cls30 Then
                        Dim oLine As cls30 = CType(ObjectLine, cls30)

                        ' For 30 to 63 records, only non-empty fields get a row, and rnr moves
                        ' only when a row is written.
                        If oLine.ReferenceNumber1 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Reference number1: " & oLine.ReferenceNumber1
                        End If

                        If oLine.ReferenceNumber2 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Reference number2: " & oLine.ReferenceNumber2
                        End If

                    ElseIf TypeOf ObjectLine Is cls40 Then
                        Dim oLine As cls40 = CType(ObjectLine, cls40)

                        If oLine.Message1 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Message1: " & oLine.Message1
                        End If

                        If oLine.Message2 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Message2: " & oLine.Message2
                        End If

                    ElseIf TypeOf ObjectLine Is cls50 Then
                        Dim oLine As cls50 = CType(ObjectLine, cls50)

                        If oLine.Name1 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Name1: " & oLine.Name1
                        End If

                        If oLine.Name2 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Name2: " & oLine.Name2
                        End If

                    ElseIf TypeOf ObjectLine Is cls51 Then
                        Dim oLine As cls51 = CType(ObjectLine, cls51)

                        If oLine.Address1 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Address1: " & oLine.Address1
                        End If

                        If oLine.Address2 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Address2: " & oLine.Address2
                        End If

                    ElseIf TypeOf ObjectLine Is cls52 Then
                        Dim oLine As cls52 = CType(ObjectLine, cls52)

                        If oLine.PostalCode <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Postal code: " & oLine.PostalCode
                        End If

                        If oLine.City <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "City: " & oLine.City
                        End If

                        If oLine.CountryCode <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Country code: " & oLine.CountryCode
                        End If

                    ElseIf TypeOf ObjectLine Is cls60 Then
                        Dim oLine As cls60 = CType(ObjectLine, cls60)

                        If oLine.SenderAccount <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Sender account: " & oLine.SenderAccount
                        End If

                        If oLine.OriginCode <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Origin code: " & oLine.OriginCode
                        End If

                        If oLine.SenderCompanyRegistrationNumber <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Sender company registration number: " & oLine.SenderCompanyRegistrationNumber
                        End If

                    ElseIf TypeOf ObjectLine Is cls61 Then
                        Dim oLine As cls61 = CType(ObjectLine, cls61)

                        If oLine.Name1 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Name1: " & oLine.Name1
                        End If

                        If oLine.Name2 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Name2: " & oLine.Name2
                        End If

                    ElseIf TypeOf ObjectLine Is cls62 Then
                        Dim oLine As cls62 = CType(ObjectLine, cls62)

                        If oLine.Address1 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Address1: " & oLine.Address1
                        End If

                        If oLine.Address2 <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Address2: " & oLine.Address2
                        End If

                    ElseIf TypeOf ObjectLine Is cls63 Then
                        Dim oLine As cls63 = CType(ObjectLine, cls63)

                        If oLine.PostalCode <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Postal code: " & oLine.PostalCode
                        End If

                        If oLine.City <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "City: " & oLine.City
                        End If

                        If oLine.CountryCode <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Country code: " & oLine.CountryCode
                        End If

                    ElseIf TypeOf ObjectLine Is cls70 Then
                        Dim oLine As cls70 = CType(ObjectLine, cls70)

                        ' The 70 heading is always written, and each field is skipped when empty.
                        ' The three amount fields never are, since Adjust gives them at least
                        ' "0,00".
                        rnr += 1
                        ws.Cells(rnr, 2).Value = "Incoming International Payment Record"
                        ws.Cells(rnr, 2).Style.Font.Size = 14
                        ws.Cells(rnr, 2).Style.Font.Bold = True
                        For intCol = 2 To colMax
                            ws.Cells(rnr, intCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(rnr, intCol).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        If oLine.CostsInOtherBanks <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Costs in other banks: " & oLine.CostsInOtherBanks
                        End If

                        If oLine.CurrencyForCostsInOtherBanks <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Currency for costs in other banks: " & oLine.CurrencyForCostsInOtherBanks
                        End If

                        If oLine.AmountFromSendingBank <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Amount from sending: " & oLine.AmountFromSendingBank
                        End If

                        If oLine.CurrencyForAmountFromSendingBank <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Currency for amount from sending bank: " & oLine.CurrencyForAmountFromSendingBank
                        End If

                        If oLine.ExchangeRateNordea <> "" Then
                            rnr += 1
                            ws.Cells(rnr, 3).Value = "Exchange rate Nordea: " & oLine.ExchangeRateNordea
                        End If

                    ElseIf TypeOf ObjectLine Is cls90 Then
                        Dim oLine As cls90 = CType(ObjectLine, cls90)

                        rnr += 1
                        ws.Cells(rnr, 2).Value = "End Record"
                        ws.Cells(rnr, 2).Style.Font.Size = 14
                        ws.Cells(rnr, 2).Style.Font.Bold = True
                        For intCol = 2 To colMax
                            ws.Cells(rnr, intCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(rnr, intCol).Style.Fill.BackgroundColor.SetColor(Color.LightGray)
                        Next

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Number of transactions: " & oLine.NumberOfTransactions

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Total amount: " & oLine.TotalAmount

                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Account statement reference for total amount: " & oLine.AccountStatementReference

                    ElseIf TypeOf ObjectLine Is cls99 Then
                        Dim oLine As cls99 = CType(ObjectLine, cls99)

                        ' The line-count row is followed by one extra step, so a gap separates
                        ' this block from anything written after it.
                        rnr += 1
                        ws.Cells(rnr, 3).Value = "Number of lines: " & oLine.NumberOfLines
                        rnr += 1
                    End If
                Next

                ' Nothing reaches disk until Save. An exception before this point leaves no file,
                ' because the old one was already deleted.
                pk.Save()
            End Using
        Catch ex As Exception
            ' Errors are only logged, so the caller is not told that the workbook is missing.
            LogMessage(">>> ERROR in TOTALIN_FROM_CreateReport: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the same records as the workbook builder but emits an HTML table, returning its markup
    ''' or an empty string on error. Field values go through TOTALIN_HtmlEncode, while the fixed
    ''' labels, anchors and "&amp;nbsp;" are inserted as literal markup. The second argument to
    ''' ReportTableAddRow is 1 for file-level rows, 2 for record headings and 00/10 fields, and 3
    ''' for nested fields.
    ''' </summary>
    Private Function TOTALIN_FROM_CreateReportHtml() As String
        Try
            Dim colMax As Integer = 5
            Dim tblReport As New Web.UI.HtmlControls.HtmlTable
            ' A "::"-delimited list of the StringReverse forms of Name1 values that already have
            ' an anchor. It starts with "::" so every entry, including the first, is matched as
            ' "::X::".
            Dim sNames As String = "::"

            tblReport.Attributes.Add("cellpadding", "0")
            tblReport.Attributes.Add("cellspacing", "0")
            tblReport.Attributes.Add("width", "100%")

            ' Anchor at the top of the table, paired with the "bottom" anchor added after the
            ' loop.
            tblReport.Rows.Add(ReportTableAddRow(colMax, 1, "<a name='top'></a>", "pa_report_header"))

            For Each ObjectLine In gTOTALINfrom
                If TypeOf ObjectLine Is cls00 Then
                    Dim oLine As cls00 = CType(ObjectLine, cls00)

                    tblReport.Rows.Add(ReportTableAddRow(colMax, 1, "Opening Record", "pa_report_header"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "TotalIn ID: " & TOTALIN_HtmlEncode(oLine.TotalInId), "pa_report_entry"))
                    ' Same fifty-year rule as the workbook: older dates, including the class
                    ' default, show an empty value.
                    If DateDiff(DateInterval.Year, oLine.Timestamp, Now) < 50 Then
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Timestamp: " & oLine.Timestamp.ToString("yyyy-MM-dd HH:mm:ss"), "pa_report_entry"))
                    Else
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Timestamp: ", "pa_report_entry"))
                    End If
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "File sending/delivery: " & TOTALIN_HtmlEncode(oLine.FileSendingDelivery), "pa_report_entry"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "File type: " & TOTALIN_HtmlEncode(oLine.FileType), "pa_report_entry"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Name file type: " & TOTALIN_HtmlEncode(oLine.FileTypeName), "pa_report_entry"))


                ElseIf TypeOf ObjectLine Is cls10 Then
                    Dim oLine As cls10 = CType(ObjectLine, cls10)

                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Receiving account: " & TOTALIN_HtmlEncode(oLine.ReceivingAccount), "pa_report_entry"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Currency: " & TOTALIN_HtmlEncode(oLine.Currency), "pa_report_entry"))
                    If DateDiff(DateInterval.Year, oLine.PostingDate, Now) < 50 Then
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Posting date: " & oLine.PostingDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Posting date: ", "pa_report_entry"))
                    End If


                ElseIf TypeOf ObjectLine Is cls20 Then
                    Dim oLine As cls20 = CType(ObjectLine, cls20)

                    ' Unlike the workbook, empty fields of 20 and 25 records are left out here.
                    ' Amount is never empty after Adjust, so its row always appears.
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Payment Record", "pa_report_section"))
                    If oLine.CustomerReference <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Customer reference: " & TOTALIN_HtmlEncode(oLine.CustomerReference), "pa_report_entry"))
                    If oLine.Amount <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Amount: " & TOTALIN_HtmlEncode(oLine.Amount), "pa_report_entry"))
                    If oLine.TransactionNumber <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Transaction serialnumber: " & TOTALIN_HtmlEncode(oLine.TransactionNumber), "pa_report_entry"))
                    If oLine.ReceivingBankgiroNumber <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Receiving bankgiro number: " & TOTALIN_HtmlEncode(oLine.ReceivingBankgiroNumber), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls25 Then
                    Dim oLine As cls25 = CType(ObjectLine, cls25)

                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Deduction Record", "pa_report_section"))
                    If oLine.CustomerReference <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Customer reference: " & TOTALIN_HtmlEncode(oLine.CustomerReference), "pa_report_entry"))
                    If oLine.Amount <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Amount: " & TOTALIN_HtmlEncode(oLine.Amount), "pa_report_entry"))
                    If oLine.TransactionSerialnumber <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Transaction serialnumber: " & TOTALIN_HtmlEncode(oLine.TransactionSerialnumber), "pa_report_entry"))
                    If oLine.DeductionCode <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Deduction code: " & TOTALIN_HtmlEncode(oLine.DeductionCode), "pa_report_entry"))
                    If oLine.ReceivingBankgiroNumber <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Receiving bankgiro number: " & TOTALIN_HtmlEncode(oLine.ReceivingBankgiroNumber), "pa_report_entry"))


                ElseIf TypeOf ObjectLine Is cls30 Then
                    Dim oLine As cls30 = CType(ObjectLine, cls30)

                    If oLine.ReferenceNumber1 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Reference number1: " & TOTALIN_HtmlEncode(oLine.ReferenceNumber1), "pa_report_entry"))
                    If oLine.ReferenceNumber2 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Reference number2: " & TOTALIN_HtmlEncode(oLine.ReferenceNumber2), "pa_report_entry"))


                ElseIf TypeOf ObjectLine Is cls40 Then
                    Dim oLine As cls40 = CType(ObjectLine, cls40)

                    If oLine.Message1 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Message1: " & TOTALIN_HtmlEncode(oLine.Message1), "pa_report_entry"))
                    If oLine.Message2 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Message2: " & TOTALIN_HtmlEncode(oLine.Message2), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls50 Then
                    Dim oLine As cls50 = CType(ObjectLine, cls50)

                    ' The first time a Name1 is seen, in either a 50 or a 61 record since both
                    ' share sNames, its row carries an anchor named from StringReverse of the
                    ' name; later occurrences get a plain row. For example, if StringReverse gives
                    ' R, sNames goes from "::" to "::R::", and the next record with the same name
                    ' finds "::R::" and gets no anchor. Name1 is written even when empty, unlike
                    ' Name2.
                    If sNames.Contains("::" & StringReverse(oLine.Name1) & "::") = False Then
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "<a name='" & TOTALIN_HtmlEncode(StringReverse(oLine.Name1)) & "'></a>Name1: " & TOTALIN_HtmlEncode(oLine.Name1), "pa_report_entry"))
                        ' Appending the name and a closing "::" keeps the list delimited on both
                        ' sides for the next Contains test.
                        sNames &= StringReverse(oLine.Name1) & "::"
                    Else
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Name1: " & TOTALIN_HtmlEncode(oLine.Name1), "pa_report_entry"))
                    End If
                    If oLine.Name2 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Name2: " & TOTALIN_HtmlEncode(oLine.Name2), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls51 Then
                    Dim oLine As cls51 = CType(ObjectLine, cls51)

                    If oLine.Address1 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Address1: " & TOTALIN_HtmlEncode(oLine.Address1), "pa_report_entry"))
                    If oLine.Address2 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Address2: " & TOTALIN_HtmlEncode(oLine.Address2), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls52 Then
                    Dim oLine As cls52 = CType(ObjectLine, cls52)

                    If oLine.PostalCode <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Postal code: " & TOTALIN_HtmlEncode(oLine.PostalCode), "pa_report_entry"))
                    If oLine.City <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "City: " & TOTALIN_HtmlEncode(oLine.City), "pa_report_entry"))
                    If oLine.CountryCode <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Country code: " & TOTALIN_HtmlEncode(oLine.CountryCode), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls60 Then
                    Dim oLine As cls60 = CType(ObjectLine, cls60)

                    If oLine.SenderAccount <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Sender account: " & TOTALIN_HtmlEncode(oLine.SenderAccount), "pa_report_entry"))
                    If oLine.OriginCode <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Origin code: " & TOTALIN_HtmlEncode(oLine.OriginCode), "pa_report_entry"))
                    If oLine.SenderCompanyRegistrationNumber <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Sender company registration number: " & TOTALIN_HtmlEncode(oLine.SenderCompanyRegistrationNumber), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls61 Then
                    Dim oLine As cls61 = CType(ObjectLine, cls61)

                    ' Shares sNames with the 50 branch, so a name already anchored from a 50
                    ' record is not anchored again here.
                    If sNames.Contains("::" & StringReverse(oLine.Name1) & "::") = False Then
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "<a name='" & TOTALIN_HtmlEncode(StringReverse(oLine.Name1)) & "'></a>Name1: " & TOTALIN_HtmlEncode(oLine.Name1), "pa_report_entry"))
                        sNames &= StringReverse(oLine.Name1) & "::"
                    Else
                        tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Name1: " & TOTALIN_HtmlEncode(oLine.Name1), "pa_report_entry"))
                    End If
                    If oLine.Name2 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Name2: " & TOTALIN_HtmlEncode(oLine.Name2), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls62 Then
                    Dim oLine As cls62 = CType(ObjectLine, cls62)

                    If oLine.Address1 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Address1: " & TOTALIN_HtmlEncode(oLine.Address1), "pa_report_entry"))
                    If oLine.Address2 <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Address2: " & TOTALIN_HtmlEncode(oLine.Address2), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls63 Then
                    Dim oLine As cls63 = CType(ObjectLine, cls63)

                    If oLine.PostalCode <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Postal code: " & TOTALIN_HtmlEncode(oLine.PostalCode), "pa_report_entry"))
                    If oLine.City <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "City: " & TOTALIN_HtmlEncode(oLine.City), "pa_report_entry"))
                    If oLine.CountryCode <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Country code: " & TOTALIN_HtmlEncode(oLine.CountryCode), "pa_report_entry"))

                ElseIf TypeOf ObjectLine Is cls70 Then
                    Dim oLine As cls70 = CType(ObjectLine, cls70)

                    ' As in the workbook, the 70 section heading is always added, while each of
                    ' its fields appears only when non-empty.
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "Incoming International Payment Record", "pa_report_section"))
                    If oLine.CostsInOtherBanks <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Costs in other banks: " & TOTALIN_HtmlEncode(oLine.CostsInOtherBanks), "pa_report_entry"))
                    If oLine.CurrencyForCostsInOtherBanks <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Currency for costs in other banks: " & TOTALIN_HtmlEncode(oLine.CurrencyForCostsInOtherBanks), "pa_report_entry"))
                    If oLine.AmountFromSendingBank <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Amount from sending bank: " & TOTALIN_HtmlEncode(oLine.AmountFromSendingBank), "pa_report_entry"))
                    If oLine.CurrencyForAmountFromSendingBank <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Currency for amount from sending bank: " & TOTALIN_HtmlEncode(oLine.CurrencyForAmountFromSendingBank), "pa_report_entry"))
                    If oLine.ExchangeRateNordea <> "" Then tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Exchange rate Nordea: " & TOTALIN_HtmlEncode(oLine.ExchangeRateNordea), "pa_report_entry"))


                ElseIf TypeOf ObjectLine Is cls90 Then
                    Dim oLine As cls90 = CType(ObjectLine, cls90)

                    ' The 90 fields are added unconditionally, so an empty transaction count still
                    ' gets a labelled row.
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 2, "End Record", "pa_report_section"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Number of transactions: " & TOTALIN_HtmlEncode(oLine.NumberOfTransactions), "pa_report_entry"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Total amount: " & TOTALIN_HtmlEncode(oLine.TotalAmount), "pa_report_entry"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Account statement reference for total amount: " & TOTALIN_HtmlEncode(oLine.AccountStatementReference), "pa_report_entry"))


                ElseIf TypeOf ObjectLine Is cls99 Then
                    Dim oLine As cls99 = CType(ObjectLine, cls99)

                    ' A 99 record closes a file block with the line count followed by an empty
                    ' spacer row.
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 3, "Number of lines: " & TOTALIN_HtmlEncode(oLine.NumberOfLines), "pa_report_entry"))
                    tblReport.Rows.Add(ReportTableAddRow(colMax, 1, "&nbsp;", "pa_report_entry"))
                End If
            Next

            ' Bottom anchor, paired with the top anchor.
            tblReport.Rows.Add(ReportTableAddRow(colMax, 1, "<a name='bottom'></a>", "pa_report_entry"))

            ' The table is rendered through an HtmlTextWriter into a StringWriter, and that text
            ' is the return value.
            Dim myWriter As New StringWriter
            Dim myHtmlWriter As New Web.UI.HtmlTextWriter(myWriter)
            tblReport.RenderControl(myHtmlWriter)

            Return myWriter.ToString
        Catch ex As Exception
            LogMessage(">>> ERROR in TOTALIN_FROM_CreateReportHtml: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        ' Reached only after the Catch; the caller then stores the zipped form of an empty string.
        Return ""
    End Function

#End Region

#Region "Tools"

    ''' <summary>
    ''' Wraps HttpUtility.HtmlEncode so characters such as &lt; and &amp; in file values are written
    ''' as entities instead of being read as markup.
    ''' </summary>
    Private Function TOTALIN_HtmlEncode(ByVal strValue As String) As String
        Return System.Web.HttpUtility.HtmlEncode(strValue)
    End Function

    ''' <summary>
    ''' Replaces TOTALINdata with a new, empty table named PA_FROM_TOTALIN_DATA that has the columns
    ''' below, and must run before a row is created from it. A failure here is only logged.
    ''' </summary>
    Private Sub TOTALIN_InitTables()
        Try
            Dim myTableprefix = "PA_FROM_TOTALIN"

            'init table TOTALIN (data)
            TOTALINdata = New DataTable

            TOTALINdata.TableName = myTableprefix & "_DATA"
            TOTALINdata.Columns.Add(New DataColumn("Company", System.Type.GetType("System.String")))
            TOTALINdata.Columns.Add(New DataColumn("Reference", System.Type.GetType("System.String")))
            ' Created and PaymentDate are typed as DateTime, so any value assigned to them must
            ' convert to a date or the assignment throws.
            TOTALINdata.Columns.Add(New DataColumn("Created", System.Type.GetType("System.DateTime")))
            TOTALINdata.Columns.Add(New DataColumn("PaymentDate", System.Type.GetType("System.DateTime")))
            TOTALINdata.Columns.Add(New DataColumn("ExtraType", System.Type.GetType("System.String")))
            TOTALINdata.Columns.Add(New DataColumn("LastReportData", System.Type.GetType("System.String")))
            TOTALINdata.Columns.Add(New DataColumn("QuickSelect", System.Type.GetType("System.String")))
            TOTALINdata.Columns.Add(New DataColumn("Inputfile", System.Type.GetType("System.String")))
            TOTALINdata.Columns.Add(New DataColumn("ReportFile", System.Type.GetType("System.String")))

        Catch ex As Exception
            LogMessage(">>> ERROR in TOTALIN_InitTables: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

End Module
