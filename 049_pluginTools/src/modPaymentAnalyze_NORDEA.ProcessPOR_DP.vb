' Reads a fixed-width POR_DP payment file line by line, turns each recognised record tag into a
' typed record object and appends it to gNORDEA in file order, while gathering the distinct sender
' and beneficiary names. After the whole file is parsed it adds one summary row to NordeaData
' holding the file name, a zipped HTML report and the joined names, then adds that table to
' gRecordDataSet. The order matters: NORDEA_InitTables runs before parsing, and the report is
' built only once gNORDEA holds every record from the file. The reader lives in a module-level
' field so the Finally block can close it whether parsing succeeds or fails.
Imports System.IO

Module modPaymentAnalyze_NORDEA
#Region "POR_DP"


    ''' <summary>
    ''' Set only by FROM_NORDEA_Proces_POR_DP and closed in its Finally block; it keeps pointing at
    ''' the last, closed reader between calls.
    ''' </summary>
    Private myIN As StreamReader


    ''' <summary>
    ''' Data(2) is the input file path, Data(3) goes to NORDEA_InitTables, and Data(4) and Data(6)
    ''' fill the Company and ReportFile columns. Returns True only when parsing, report creation and
    ''' both table adds all finish; any exception is logged and gives False.
    ''' </summary>
    Private Function FROM_NORDEA_Proces_POR_DP(Data() As String) As Boolean


        Try
            Call LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            Call NORDEA_InitTables(Data(3))


            ' A new collection is assigned on every call, so records from a previously imported
            ' file are dropped before this file is read.
            gNORDEA = New Collection

            ' Keyed by the name itself, so each distinct sender or beneficiary name is kept once;
            ' keys of a VB Collection compare without regard to case.
            Dim NameCollection As New Collection


            ' ***************************************************
            ' IMPORT
            ' ***************************************************
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            ' The file is decoded with Encoding.Default, the system ANSI code page, not UTF-8.
            Do While Not myIN.EndOfStream
                ' Padding to 80 characters lets every fixed-offset Substring below succeed on
                ' short lines. The furthest slice, the CNDB/CNKR own reference at 52 for 28, ends
                ' exactly at column 80. A 60-character MH10 line therefore still yields a blank
                ' currency at 69..71 instead of throwing. Longer lines are not cut, and characters
                ' beyond the read fields are ignored.
                myLine = myIN.ReadLine.PadRight(80, " "c)

                ' Blank or whitespace-only lines produce no record.
                If myLine.Trim = "" Then
                Else

                    If MAINDEBUG Then Call LogMessage("--- " & myLine.Substring(0, 4) & " " & myLine, LogMessageEnum.eWarning, True)

                    ' The first four characters are the record tag. Lines with a tag not listed
                    ' here are skipped without a message.
                    Select Case myLine.Substring(0, 4)
                        Case "MH00"
                            Dim MH00 As New clsNORDEA_MH00
                            ' Each record type cuts its fields at fixed zero-based offsets. Adjust
                            ' runs after all fields are set and before the object joins gNORDEA,
                            ' so gNORDEA only ever holds adjusted records.
                            MH00.BankInternalReference1 = myLine.Substring(4, 6)
                            MH00.BankInternalReference2 = myLine.Substring(26, 8)
                            MH00.SendersAccountNumber = myLine.Substring(34, 10)
                            MH00.CurrencyOrderedAmount = myLine.Substring(44, 3)
                            MH00.CurrencyPocketSendersAccount = myLine.Substring(53, 3)

                            MH00.Adjust()
                            gNORDEA.Add(MH00)

                        Case "MH10"
                            Dim MH10 As New clsNORDEA_MH10
                            MH10.CurrencyOrderedAmount = myLine.Substring(25, 3)
                            MH10.SendersAccountNumber = myLine.Substring(34, 35)
                            MH10.CurrencyPocketSendersAccount = myLine.Substring(69, 3)

                            MH10.Adjust()
                            gNORDEA.Add(MH10)

                        Case "PI00"
                            ' Characters 4..5 pick the PI00 subtype and are also stored as
                            ' PaymentType. Any subtype other than 00, 02, 05, 06, 08 or 09 adds
                            ' nothing.
                            Select Case myLine.Substring(4, 2)
                                Case "00"
                                    Dim PI00_00 As New clsNORDEA_PI00_00
                                    PI00_00.PaymentType = myLine.Substring(4, 2)
                                    PI00_00.BeneficiaryPlusGiroAccount = myLine.Substring(11, 10)
                                    ' The booking date must be exactly eight digits in
                                    ' year-month-day order at 24..31. A malformed date throws, the
                                    ' outer Catch ends the whole import with False, and the
                                    ' records parsed so far stay in gNORDEA.
                                    PI00_00.BookingDate = Date.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    PI00_00.OrderedAmount = myLine.Substring(32, 13)
                                    PI00_00.MessageToBeneficiary = myLine.Substring(45, 25)

                                    PI00_00.Adjust()
                                    gNORDEA.Add(PI00_00)

                                Case "02"
                                    Dim PI00_02 As New clsNORDEA_PI00_02
                                    PI00_02.PaymentType = myLine.Substring(4, 2)
                                    PI00_02.BookingDate = Date.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    PI00_02.OrderedAmount = myLine.Substring(32, 13)
                                    ' Subtype 02 carries no beneficiary account or message; it
                                    ' reads a ten-character field at 56 instead.
                                    PI00_02.BlankOrReturnAccount = myLine.Substring(56, 10)

                                    PI00_02.Adjust()
                                    gNORDEA.Add(PI00_02)

                                Case "05"
                                    Dim PI00_05 As New clsNORDEA_PI00_05
                                    PI00_05.PaymentType = myLine.Substring(4, 2)
                                    PI00_05.BeneficiaryBankgiroNumber = myLine.Substring(11, 11)
                                    PI00_05.BookingDate = Date.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    PI00_05.OrderedAmount = myLine.Substring(32, 13)
                                    PI00_05.MessageToBeneficiary = myLine.Substring(45, 25)

                                    PI00_05.Adjust()
                                    gNORDEA.Add(PI00_05)

                                Case "06"
                                    Dim PI00_06 As New clsNORDEA_PI00_06
                                    PI00_06.PaymentType = myLine.Substring(4, 2)
                                    ' The five characters at 6..10 hold the clearing number, and
                                    ' the account follows at 11 for 11 characters.
                                    PI00_06.ClearingNumber = myLine.Substring(6, 5)
                                    PI00_06.BeneficiaryAccountNumber = myLine.Substring(11, 11)
                                    PI00_06.BookingDate = Date.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    PI00_06.OrderedAmount = myLine.Substring(32, 13)

                                    PI00_06.Adjust()
                                    gNORDEA.Add(PI00_06)

                                Case "08"
                                    Dim PI00_08 As New clsNORDEA_PI00_08
                                    PI00_08.PaymentType = myLine.Substring(4, 2)
                                    PI00_08.ClearingNumber = myLine.Substring(6, 5)
                                    PI00_08.BeneficiaryAccountNumber = myLine.Substring(11, 11)
                                    PI00_08.BookingDate = Date.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    PI00_08.OrderedAmount = myLine.Substring(32, 13)

                                    PI00_08.Adjust()
                                    gNORDEA.Add(PI00_08)

                                Case "09"
                                    Dim PI00_09 As New clsNORDEA_PI00_09
                                    PI00_09.PaymentType = myLine.Substring(4, 2)
                                    PI00_09.ClearingNumber = myLine.Substring(6, 5)
                                    PI00_09.BeneficiaryAccountNumber = myLine.Substring(11, 11)
                                    PI00_09.BookingDate = Date.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    PI00_09.OrderedAmount = myLine.Substring(32, 13)
                                    ' Subtype 09 takes a 20-character message, where subtypes 00
                                    ' and 05 take 25 characters from the same offset.
                                    PI00_09.MessageToBeneficiary = myLine.Substring(45, 20)

                                    PI00_09.Adjust()
                                    gNORDEA.Add(PI00_09)

                            End Select


                        Case "BA00"
                            Dim BA00 As New clsNORDEA_BA00
                            BA00.SendersOwnNotes = myLine.Substring(4, 18)
                            BA00.OwnReference = myLine.Substring(31, 35)

                            BA00.Adjust()
                            gNORDEA.Add(BA00)

                        Case "BA01"
                            Dim BA01 As New clsNORDEA_BA01
                            BA01.SendersName = myLine.Substring(22, 35)

                            BA01.Adjust()
                            gNORDEA.Add(BA01)
                            ' The check runs after Adjust, so the name collected is whatever
                            ' Adjust leaves in SendersName.
                            If BA01.SendersName <> "" Then
                                ' Contains must come first, because Add with a key already present
                                ' throws. That exception would abort the whole import.
                                If Not NameCollection.Contains(BA01.SendersName) Then
                                    NameCollection.Add(BA01.SendersName, BA01.SendersName)
                                End If
                            End If

                        Case "BA02"
                            Dim BA02 As New clsNORDEA_BA02
                            BA02.SendersPostalCode = myLine.Substring(4, 9)
                            BA02.SendersPostalAddress = myLine.Substring(13, 25)

                            BA02.Adjust()
                            gNORDEA.Add(BA02)

                        Case "BA03"
                            Dim BA03 As New clsNORDEA_BA03
                            BA03.SendersStreetAddress = myLine.Substring(4, 35)
                            BA03.SendersStreetAddressRow2 = myLine.Substring(39, 35)

                            BA03.Adjust()
                            gNORDEA.Add(BA03)


                        Case "BE01"
                            Dim BE01 As New clsNORDEA_BE01
                            BE01.BeneficiaryName = myLine.Substring(22, 35)

                            BE01.Adjust()
                            gNORDEA.Add(BE01)
                            ' Beneficiary names go into the same NameCollection as sender names,
                            ' so a name appearing in both roles is stored once.
                            If BE01.BeneficiaryName <> "" Then
                                If Not NameCollection.Contains(BE01.BeneficiaryName) Then
                                    NameCollection.Add(BE01.BeneficiaryName, BE01.BeneficiaryName)
                                End If
                            End If

                        Case "BE02"
                            Dim BE02 As New clsNORDEA_BE02
                            BE02.PostalCode = myLine.Substring(4, 9)
                            BE02.PostalAddress = myLine.Substring(13, 25)

                            BE02.Adjust()
                            gNORDEA.Add(BE02)

                        Case "BE03"
                            Dim BE03 As New clsNORDEA_BE03
                            BE03.BeneficiaryStreetAddress = myLine.Substring(4, 35)
                            BE03.BeneficiaryStreetAddressRow2 = myLine.Substring(39, 35)

                            BE03.Adjust()
                            gNORDEA.Add(BE03)

                        Case "BM99"
                            Dim BM99 As New clsNORDEA_BM99
                            BM99.MessageRow1 = myLine.Substring(4, 35)
                            BM99.MessageRow2 = myLine.Substring(39, 35)

                            BM99.Adjust()
                            gNORDEA.Add(BM99)

                        Case "CNDB"
                            Dim CNDB As New clsNORDEA_CNDB
                            CNDB.Reference = myLine.Substring(4, 35)
                            ' The amount is kept as the raw 13-character text at 39..51.
                            CNDB.DebitInvoiceAmount = myLine.Substring(39, 13)
                            CNDB.OwnReference = myLine.Substring(52, 28)

                            CNDB.Adjust()
                            gNORDEA.Add(CNDB)

                        Case "CNKR"
                            Dim CNKR As New clsNORDEA_CNKR
                            CNKR.Reference = myLine.Substring(4, 35)
                            CNKR.CreditInvoiceAmount = myLine.Substring(39, 13)
                            CNKR.OwnReference = myLine.Substring(52, 28)

                            CNKR.Adjust()
                            gNORDEA.Add(CNKR)

                            ' ***************************************************
                            ' NEW: ADDED ON 20140526
                            ' ***************************************************
                        Case "FE00"
                            Dim FE00 As New clsNORDEA_FE00
                            ' The two-character error code at 4..5 is followed by a 68-character
                            ' message ending at column 73.
                            FE00.ErrorCode = myLine.Substring(4, 2)
                            FE00.ErrorMessage = myLine.Substring(6, 68)

                            FE00.Adjust()
                            gNORDEA.Add(FE00)

                        Case "MT00"
                            Dim MT00 As New clsNORDEA_MT00
                            ' Payment count and total amount are read as text at 29..35 and
                            ' 36..50; nothing here checks them against the parsed PI00 records.
                            MT00.NumberOfPayments = myLine.Substring(29, 7)
                            MT00.TotalAmount = myLine.Substring(36, 15)

                            MT00.Adjust()
                            gNORDEA.Add(MT00)


                    End Select
                End If
            Loop

            ' Only the file name without its directory is stored as the row's Reference.
            Dim pFilename As String = Path.GetFileName(Data(2))

            ' The row is only added to the table after the report has been built, so a failure in
            ' report creation leaves NordeaData without a new row.
            Dim currRow As DataRow = NordeaData.NewRow

            currRow("Company") = Data(4)
            currRow("Reference") = pFilename
            currRow("Created") = PA_CREATED
            currRow("ExtraType") = "POR_DP"
            currRow("ReportFile") = Data(6)

            ' ***************************************************
            ' CREATE HTML REPORT
            ' ***************************************************
            Call LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The report is generated after the loop, when every parsed record is in gNORDEA, and
            ' the Zip result is stored in the row.
            currRow("LastReportData") = Zip(FROM_NORDEA_CreateReportHtml_POR_DP())

            ' Each name is followed by the separator "]:[", so names A and B give "A]:[B]:[", with
            ' a trailing separator; no collected names give an empty string.
            Dim NamesString As String = ""
            For Each o As String In NameCollection
                NamesString = NamesString & o & "]:["
            Next

            currRow("QuickSelect") = NamesString
            NordeaData.Rows.Add(currRow)
            ' DataSet.Tables.Add throws if NordeaData already belongs to a DataSet. In that case
            ' the Catch returns False even though the row was already added.
            gRecordDataSet.Tables.Add(NordeaData)

            ' Assigning the function name sets the return value; the Finally block still runs
            ' before the function returns.
            FROM_NORDEA_Proces_POR_DP = True

        Catch ex As Exception
            ' Only the exception message is logged, not the line or record tag being parsed when
            ' it failed.
            Call LogMessage(">>> ERROR in FROM_NORDEA_Proces_POR_DP: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' The reader is closed on both success and failure. If the exception came before a new
            ' reader was opened, this closes the previous, already closed reader again, which does
            ' not throw.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If

        End Try


    End Function

#End Region
End Module
