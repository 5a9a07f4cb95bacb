' Imports a fixed-width SUS payment text file and stores a summary of it in the shared record
' dataset. Each non-blank line is padded to 225 characters, and its first two characters pick a
' record class (01, 02 or 03) whose fields are cut at fixed offsets. Each record is adjusted,
' added to gFromSUS, and its client name is added once to a name list. After the whole file is
' read, an HTML report is zipped into one SUSdata row, a report file is written, and SUSdata is
' added to gRecordDataSet and flagged for posting.
Imports System.IO

Partial Module modPaymentAnalyze_SUS

    ' specific for SUS
    Dim MAINDEBUG As Boolean = False
    ''' <summary>
    ''' Holds the current padded input line; it is module-level, so it keeps the last line read
    ''' after the import ends.
    ''' </summary>
    Dim myLine As String = ""

    'TO SUS
    Dim gFromSUS As New Collection
    ''' <summary>
    ''' gFromSUS is rebuilt on each import call and holds the parsed record objects of all three
    ''' types in file order.
    ''' </summary>
    Dim gToSUS As New Collection
    ''' <summary>
    ''' Gets one summary row per import, and the whole table is then added to
    ''' modCommon.gRecordDataSet.
    ''' </summary>
    Dim SUSdata As New DataTable

    'Tables
    Dim gCodeCause As New Collection
    Dim gPaymentMethod As New Collection
    Dim gPaymentType As New Collection
    Dim gPaymentMethod03 As New Collection
    Dim gCodeAccount As New Collection
    Dim gErrorCode As New Collection


    ''' <summary>
    ''' Data positions used: 2 input path, 3 passed to SUS_InitTables and FROM_SUS_CreateReport, 4
    ''' company, 5 dataset name, 6 report file, 8 debug flag. Returns True only when every step
    ''' succeeds; any exception is logged and gives False.
    ''' </summary>
    Friend Function FROM_SUS_Proces(Data() As String) As Boolean

        Try
            ' Debug logging is on only when Data(8) is exactly "1"; any other value turns it off.
            MAINDEBUG = (Data(8) = "1")

            modCommon.LogMessage(" • initializing tables ...", modCommon.LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' The tables are set up before any line is parsed.
            SUS_InitTables(Data(3))

            modCommon.LogMessage(" • importing...", modCommon.LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            'columns 183 --> 195 (1 char) --> the code of cause
            Dim mySUS As clsSUS_01
            Dim mySUS_2 As clsSUS_02
            Dim mySUS_3 As clsSUS_03

            ' Names are used as their own keys so that Contains can skip duplicates; VB Collection
            ' keys compare without regard to case.
            Dim NamesFromSUS As New Collection
            ' Resetting here keeps records from an earlier call out of this import.
            gFromSUS = New Collection

            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            Do While Not myIN.EndOfStream
                ' Padding to 225 lets every Substring up to offset 219 plus 6 stay in range; a
                ' 200-character line gets trailing spaces, so its later fields read as blanks
                ' instead of throwing.
                myLine = myIN.ReadLine().PadRight(225, " "c)
                If myLine.Trim = "" Then
                Else

                    If MAINDEBUG Then modCommon.LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

                    ' The two-character prefix selects the layout; lines with any other prefix are
                    ' skipped without a message.
                    Select Case myLine.Substring(0, 2)

                        Case "01" 'standaard windows textfile

                            mySUS = New clsSUS_01
                            mySUS.AgreementNo = myLine.Substring(2, 6)
                            mySUS.IDpayment = myLine.Substring(12, 44)
                            mySUS.AmountPaid = myLine.Substring(56, 15)
                            ' ParseExact throws on blanks or bad digits, such as "        " from
                            ' padding, and that exception aborts the whole import through the
                            ' outer Catch.
                            mySUS.DateRun = Date.ParseExact(myLine.Substring(71, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            mySUS.DatePayment = Date.ParseExact(myLine.Substring(79, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            mySUS.NameClient = myLine.Substring(147, 36)
                            mySUS.ClientNumber = myLine.Substring(183, 12)
                            mySUS.CodeCause = myLine.Substring(195, 1)
                            mySUS.SPU_ID = myLine.Substring(196, 11)
                            mySUS.ClientIDdelsystem = myLine.Substring(214, 5)
                            mySUS.DistributionCode1 = myLine.Substring(219, 6)

                            mySUS.Adjust()

                            gFromSUS.Add(mySUS)
                            ' The name is only added after Adjust runs, so the list uses its
                            ' adjusted value.
                            If Not NamesFromSUS.Contains(mySUS.NameClient) Then NamesFromSUS.Add(mySUS.NameClient, mySUS.NameClient)

                        Case "02" 'standaard windows textfile

                            mySUS_2 = New clsSUS_02
                            mySUS_2.AgreementNo = myLine.Substring(2, 6)
                            mySUS_2.IDpayment = myLine.Substring(12, 44)
                            mySUS_2.AmountPaid = myLine.Substring(56, 15)
                            mySUS_2.DateRun = Date.ParseExact(myLine.Substring(71, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            mySUS_2.DatePayment = Date.ParseExact(myLine.Substring(79, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)

                            ' Type 02 shares offsets 2 to 87 and 147 to 195 with type 01, and adds
                            ' payment and bank fields in between.
                            mySUS_2.PaymentMethod = myLine.Substring(87, 3)
                            mySUS_2.ClearNo = myLine.Substring(90, 5)
                            mySUS_2.CodeAccount = myLine.Substring(105, 2)
                            mySUS_2.PaymentType = myLine.Substring(107, 2)
                            mySUS_2.BankName = myLine.Substring(109, 30)

                            Try
                                ' A stop date that cannot be parsed, such as a blank one, is
                                ' ignored, so the line is still imported without DateStop.
                                mySUS_2.DateStop = Date.ParseExact(myLine.Substring(139, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            Catch ex As Exception

                            End Try

                            mySUS_2.NameClient = myLine.Substring(147, 36)
                            mySUS_2.ClientNumber = myLine.Substring(183, 12)
                            ' Offset 195 is a 15-character amount here, while type 01 reads a
                            ' 1-character cause code at the same place.
                            mySUS_2.AmountDeduction = myLine.Substring(195, 15)
                            mySUS_2.ClientIDdelsystem = myLine.Substring(214, 5)
                            mySUS_2.DistributionCode1 = myLine.Substring(219, 6)

                            mySUS_2.Adjust()

                            gFromSUS.Add(mySUS_2)
                            If Not NamesFromSUS.Contains(mySUS_2.NameClient) Then NamesFromSUS.Add(mySUS_2.NameClient, mySUS_2.NameClient)

                        Case "03" 'standaard windows textfile

                            mySUS_3 = New clsSUS_03
                            mySUS_3.AgreementNo = myLine.Substring(2, 6)
                            mySUS_3.IDpayment = myLine.Substring(12, 44)
                            mySUS_3.AmountPaid = myLine.Substring(56, 15)
                            mySUS_3.DateRun = Date.ParseExact(myLine.Substring(71, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            mySUS_3.DatePayment = Date.ParseExact(myLine.Substring(79, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)

                            mySUS_3.PaymentMethod = myLine.Substring(87, 3)
                            mySUS_3.ClearNo = myLine.Substring(90, 5)
                            ' Only type 03 reads the 10-character account number at offsets 95 to
                            ' 104.
                            mySUS_3.AccountNumber = myLine.Substring(95, 10)
                            mySUS_3.CodeAccount = myLine.Substring(105, 2)
                            mySUS_3.PaymentType = myLine.Substring(107, 2)
                            mySUS_3.TotalReceived = myLine.Substring(109, 15)
                            mySUS_3.TotalPaid = myLine.Substring(124, 15)
                            mySUS_3.NameClient = myLine.Substring(147, 36)
                            mySUS_3.ClientNumber = myLine.Substring(183, 12)
                            mySUS_3.AmountDeduction = myLine.Substring(195, 15)
                            mySUS_3.CodeAdjust = myLine.Substring(210, 1)
                            mySUS_3.ErrorCode = myLine.Substring(211, 3)
                            mySUS_3.ClientIDdelsystem = myLine.Substring(214, 5)
                            mySUS_3.DistributionCode1 = myLine.Substring(219, 6)

                            mySUS_3.Adjust()

                            gFromSUS.Add(mySUS_3)
                            If Not NamesFromSUS.Contains(mySUS_3.NameClient) Then NamesFromSUS.Add(mySUS_3.NameClient, mySUS_3.NameClient)

                    End Select

                End If

            Loop


            ' Only the file name, without its folder, is stored as the reference.
            Dim myFile As String = Path.GetFileName(Data(2))

            Dim myRecord As DataRow = SUSdata.NewRow
                'Name, Reference, [Created], ExtraType, ReportFile, LastReportData, Look, QuickSelect, [Default]
                myRecord("Company") = Data(4)
                myRecord("Reference") = myFile
                myRecord("Created") = PA_CREATED
                myRecord("ExtraType") = Data(3)
                myRecord("ReportFile") = Data(6)

                modCommon.LogMessage(" • creating HTML report ...", modCommon.LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                ' The HTML report is built after the whole file is read, and it is stored zipped
                ' in the row.
                myRecord("LastReportData") = modPaymentAnalyze.Zip(FROM_SUS_CreateReportHtml())
                modCommon.LogMessage(" • creating report ...", modCommon.LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                FROM_SUS_CreateReport(Data(6), Data(3))

                Dim myQuickSelect As String = ""
                For Each myName As String In NamesFromSUS
                    ' Each name is followed by the separator, so names A and B give "A]:[B]:[",
                    ' including a trailing separator.
                    myQuickSelect &= myName & "]:["
                Next
                myRecord("QuickSelect") = myQuickSelect
            SUSdata.Rows.Add(myRecord)

            modCommon.LogMessage(" • processing data ...", modCommon.LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                ' The record dataset name and the post flag are set together with adding the
                ' table, so the dataset is marked for posting only after a successful import.
                modCommon.gRecordDataSet.Tables.Add(SUSdata)
                modCommon.gSettingsRuntime.Rows(0)("RecordDataSetName") = Data(5)
                modCommon.gSettingsRuntime.Rows(0)("PostRecordDataSet") = True

            modCommon.LogMessage(" • data saved to dataset [" & Data(5) & "]", modCommon.LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' Logs the row count of every table in the shared dataset, not just SUSdata.
            For Each myTab As DataTable In modCommon.gRecordDataSet.Tables
                modCommon.LogMessage(" • tablename: " & myTab.TableName & "(" & myTab.Rows.Count.ToString & " rows)", modCommon.LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Next

            Return True

        Catch ex As Exception
            ' After logging, control goes to the Return False below.
            modCommon.LogMessage(">>> ERROR in FROM_SUS_Proces: " & ex.Message, modCommon.LogMessageEnum.eError, True)
        Finally
            ' Finally closes the reader after both a success and an error, including when Return
            ' True has already run.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try

        Return False

    End Function




End Module
