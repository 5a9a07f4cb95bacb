' Reads a fixed-width payment file line by line, turns each record into an object whose class is
' chosen by its two-character record code, and collects those objects in the shared gToSUS
' collection in file order. TO_SUS_Proces drives the whole run. It sets the global debug flag,
' prepares tables through SUS_InitTables, imports the file, then builds a summary row in SUSdata
' holding a zipped HTML report and a list of distinct client names, writes a separate report file,
' and attaches SUSdata to gRecordDataSet. The reader lives in the module field myIN so the Finally
' block can close it on every exit path. Any exception stops the run, is logged and yields False;
' True is returned only after the dataset has been populated.
Imports System.Globalization
Imports System.IO
Module modPaymentAnalyze_SUS
    ''' <summary>
    ''' Held at module level so the Finally block in TO_SUS_Proces can reach it; each call replaces
    ''' it and closes it before returning, so no file stays open between calls.
    ''' </summary>
    Private myIN As StreamReader

    ''' <summary>
    ''' Data is a positional argument array: index 2 is the input file path, 3 an extra type passed
    ''' to table setup and to the report, 4 the company, 5 the dataset name, 6 the report file, and
    ''' 8 the debug flag. Indexes 0, 1 and 7 are not read. An array with fewer than nine entries
    ''' throws at the first check, and the function returns False.
    ''' </summary>
    Friend Function TO_SUS_Proces(ByVal Data() As String) As Boolean
        Try
            ' Only the exact string "1" turns debug mode on; any other value turns it off for
            ' this run.
            If Data(8) = "1" Then
                'global debug-mode
                MAINDEBUG = True
            Else
                ' MAINDEBUG is global, so it is set explicitly on every call rather than left over
                ' from an earlier run.
                MAINDEBUG = False
            End If

            'initialize tables
            LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' The same Data(3) value goes here, into the ExtraType column and into
            ' TO_SUS_CreateReport, so all three see one value.
            SUS_InitTables(Data(3))

            'now ready to do analysis of paymentfile.
            LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' CorpHelper is a Visual Basic Collection keyed by the name itself. Its key lookup
            ' ignores letter case, so names that differ only in case are kept once, under the
            ' first spelling seen.
            Dim CorpHelper As New Collection
            ' gToSUS is replaced rather than cleared, so an earlier call's records are dropped.
            ' The new collection holds only this file's records, in file order, as objects of
            ' mixed record classes.
            gToSUS = New Collection
            Dim iCounter As Integer = 0
            ' Encoding.Default decodes with the process default encoding: the ANSI code page on
            ' .NET Framework and UTF-8 on .NET Core. That choice changes how non-ASCII names are
            ' read.
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)
            Do Until myIN.EndOfStream
                ' Padding to 180 characters keeps every Substring below in range, because the
                ' furthest slices end exactly at 180, for example IDinsert Substring(177, 3) and
                ' Info Substring(10, 170). A 100-character "10" record is padded with spaces, so
                ' its cut-off fields become blanks instead of throwing. Lines longer than 180 are
                ' kept whole, and characters past 180 are ignored.
                myLine = myIN.ReadLine.PadRight(180, " "c)
                ' Whitespace-only lines are skipped before counting, so iCounter numbers only
                ' non-blank lines; it is used only in the debug log.
                If myLine.Trim = "" Then Continue Do
                iCounter += 1
                ' Debug lines are logged as warnings with the log flag forced to True, unlike the
                ' progress messages, which follow the AutoLog setting.
                If MAINDEBUG = True Then LogMessage(iCounter.ToString & ":" & myLine, LogMessageEnum.eWarning, True)

                'Here we Have one record.
                'What are we going to do with this record?
                'Depending on the first two characters we will do something.

                Select Case myLine.Substring(0, 2)

                    ' Offsets are zero-based, so Substring(2, 6) reads the 3rd to 8th characters,
                    ' which every record stores as AgreementNo. Codes not listed fall to Case Else
                    ' and are dropped without a log entry, though iCounter has already counted
                    ' them.
                    Case "05"
                        'gSUS_05: 1 per group (ID)
                        Dim gSUS_05 As New clsSUS_05
                        gSUS_05.AgreementNo = myLine.Substring(2, 6)
                        ' ParseExact with the invariant culture accepts only eight digits in year,
                        ' month, day order. Blanks from a short line, or any invalid date, throw a
                        ' FormatException that ends the whole import through the Catch block.
                        gSUS_05.PaymentDate = Date.ParseExact(myLine.Substring(58, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                        gSUS_05.AgreementNoFeedback = myLine.Substring(66, 5)
                        gSUS_05.CorporateIdNo = myLine.Substring(71, 10)
                        ' Every case follows the same order: set all fields, call Adjust, then add
                        ' the record to gToSUS.
                        gSUS_05.Adjust()
                        gToSUS.Add(gSUS_05)
                    Case "10"
                        'gSUS_10: 1 per group (ID)
                        Dim gSUS_10 As New clsSUS_10
                        gSUS_10.AgreementNo = myLine.Substring(2, 6)
                        ' Records 10, 20 and 22 share this address layout of 36, 36, 27, 13 and 5
                        ' characters starting at offset 58 and ending at 174; offsets 175 to 179
                        ' are not read.
                        gSUS_10.NameUnit = myLine.Substring(58, 36)
                        gSUS_10.NameDept = myLine.Substring(94, 36)
                        gSUS_10.DeliveryAddress = myLine.Substring(130, 27)
                        gSUS_10.PlaceName = myLine.Substring(157, 13)
                        gSUS_10.Postcode = myLine.Substring(170, 5)
                        gSUS_10.Adjust()
                        gToSUS.Add(gSUS_10)
                    Case "15"
                        'gSUS_15: 0,1-inf per group (ID)
                        Dim gSUS_15 As New clsSUS_15
                        gSUS_15.AgreementNo = myLine.Substring(2, 6)
                        ' LineNumber stays as three characters of text. Nothing here parses or
                        ' sorts it, so text lines sit in gToSUS in the order they appear in the
                        ' file.
                        gSUS_15.LineNumber = myLine.Substring(58, 3)
                        gSUS_15.TextLines = myLine.Substring(61, 64)
                        gSUS_15.Adjust()
                        gToSUS.Add(gSUS_15)
                    Case "20"
                        'gSUS_20: 1 per group (ID)
                        Dim gSUS_20 As New clsSUS_20
                        gSUS_20.AgreementNo = myLine.Substring(2, 6)
                        ' DistributionCode1 at offsets 52 to 57 is read only in records 20, 21,
                        ' 22, 25, 30 and 31.
                        gSUS_20.DistributionCode1 = myLine.Substring(52, 6)
                        gSUS_20.NameUnit = myLine.Substring(58, 36)
                        gSUS_20.NameDept = myLine.Substring(94, 36)
                        gSUS_20.DeliveryAddress = myLine.Substring(130, 27)
                        gSUS_20.PlaceName = myLine.Substring(157, 13)
                        gSUS_20.Postcode = myLine.Substring(170, 5)
                        gSUS_20.Adjust()
                        gToSUS.Add(gSUS_20)
                    Case "21"
                        'gSUS_21: 1 per group (ID)
                        Dim gSUS_21 As New clsSUS_21
                        gSUS_21.AgreementNo = myLine.Substring(2, 6)
                        gSUS_21.DistributionCode1 = myLine.Substring(52, 6)
                        gSUS_21.TelephoneNumber = myLine.Substring(58, 14)
                        gSUS_21.MediaSpecCopy = myLine.Substring(72, 1)
                        gSUS_21.Adjust()
                        gToSUS.Add(gSUS_21)
                    Case "22"
                        'gSUS_22: 1 per group (ID)
                        Dim gSUS_22 As New clsSUS_22
                        gSUS_22.AgreementNo = myLine.Substring(2, 6)
                        gSUS_22.DistributionCode1 = myLine.Substring(52, 6)
                        gSUS_22.Name = myLine.Substring(58, 36)
                        gSUS_22.COaddress = myLine.Substring(94, 36)
                        gSUS_22.DeliveryAddress = myLine.Substring(130, 27)
                        gSUS_22.PlaceName = myLine.Substring(157, 13)
                        gSUS_22.Postcode = myLine.Substring(170, 5)
                        gSUS_22.Adjust()
                        gToSUS.Add(gSUS_22)
                        ' Only records 22, 30, 31 and 73 feed CorpHelper. Add stores the name as
                        ' both item and key, and the Contains check on that key means a repeated
                        ' name is skipped, so Add never meets a duplicate key.
                        If Not CorpHelper.Contains(gSUS_22.Name) Then CorpHelper.Add(gSUS_22.Name, gSUS_22.Name)
                    Case "25"
                        'gSUS_25: 0,1-inf per group (ID)
                        Dim gSUS_25 As New clsSUS_25
                        gSUS_25.AgreementNo = myLine.Substring(2, 6)
                        gSUS_25.DistributionCode1 = myLine.Substring(52, 6)
                        gSUS_25.LineNumber = myLine.Substring(58, 3)
                        gSUS_25.TextLines = myLine.Substring(61, 64)
                        gSUS_25.Adjust()
                        gToSUS.Add(gSUS_25)
                    Case "30"
                        'gSUS_30: 1 per group (ID)
                        Dim gSUS_30 As New clsSUS_30
                        gSUS_30.AgreementNo = myLine.Substring(2, 6)
                        ' IDpayment spans offsets 8 to 51 (44 characters), directly after
                        ' AgreementNo. Every record handled from 30 through 73 reads it, while
                        ' record 76 reads different fields in that space.
                        gSUS_30.IDpayment = myLine.Substring(8, 44)
                        gSUS_30.DistributionCode1 = myLine.Substring(52, 6)
                        gSUS_30.PaymentMethod = myLine.Substring(58, 3)
                        gSUS_30.ClientNumber = myLine.Substring(61, 12)
                        gSUS_30.ClientName = myLine.Substring(73, 36)
                        gSUS_30.Infoline = myLine.Substring(109, 10)
                        gSUS_30.CodeAbsence = myLine.Substring(119, 1)
                        gSUS_30.TypePayment = myLine.Substring(120, 2)
                        gSUS_30.ClearingNumber = myLine.Substring(122, 5)
                        gSUS_30.AccountNumber = myLine.Substring(127, 10)
                        gSUS_30.CodeAccount = myLine.Substring(137, 2)
                        gSUS_30.NoInsert = myLine.Substring(139, 2)
                        ' Amounts stay as 15-character strings. The fields are contiguous, for
                        ' example AmountPaid covers 141 to 155 and AmountDeduction 156 to 170, so
                        ' widening one field shifts every later offset.
                        gSUS_30.AmountPaid = myLine.Substring(141, 15)
                        gSUS_30.AmountDeduction = myLine.Substring(156, 15)
                        gSUS_30.DistributionCode2 = myLine.Substring(171, 6)
                        gSUS_30.IDinsert = myLine.Substring(177, 3)
                        gSUS_30.Adjust()
                        gToSUS.Add(gSUS_30)
                        If Not CorpHelper.Contains(gSUS_30.ClientName) Then CorpHelper.Add(gSUS_30.ClientName, gSUS_30.ClientName)
                    Case "31"
                        'gSUS_31: 1 per group (ID)
                        Dim gSUS_31 As New clsSUS_31
                        gSUS_31.AgreementNo = myLine.Substring(2, 6)
                        gSUS_31.IDpayment = myLine.Substring(8, 44)
                        gSUS_31.DistributionCode1 = myLine.Substring(52, 6)
                        gSUS_31.PaymentMethod = myLine.Substring(58, 3)
                        gSUS_31.ClientNumber = myLine.Substring(61, 12)
                        gSUS_31.ClientName = myLine.Substring(73, 36)
                        gSUS_31.TypeAccount = myLine.Substring(109, 2)
                        gSUS_31.AccountNoInt = myLine.Substring(111, 34)
                        gSUS_31.BIC = myLine.Substring(145, 13)
                        gSUS_31.Adjust()
                        gToSUS.Add(gSUS_31)
                        If Not CorpHelper.Contains(gSUS_31.ClientName) Then CorpHelper.Add(gSUS_31.ClientName, gSUS_31.ClientName)
                    Case "33"
                        'gSUS_33: 0,1 per group (ID)
                        Dim gSUS_33 As New clsSUS_33
                        gSUS_33.AgreementNo = myLine.Substring(2, 6)
                        gSUS_33.IDpayment = myLine.Substring(8, 44)
                        ' Record 33 leaves offsets 52 to 59 unread; the adjustment code sits at
                        ' 60, and ClientNumber follows at 61, the same position as in record 30.
                        gSUS_33.CodeAdjustment = myLine.Substring(60, 1)
                        gSUS_33.ClientNumber = myLine.Substring(61, 12)
                        gSUS_33.TextCorr = myLine.Substring(73, 40)
                        gSUS_33.CorrectionAmountPaid = myLine.Substring(113, 15)
                        gSUS_33.CorrectionAmountDeduction = myLine.Substring(128, 15)
                        gSUS_33.Adjust()
                        gToSUS.Add(gSUS_33)
                    Case "36"
                        'gSUS_36: 1 per group (ID)
                        Dim gSUS_36 As New clsSUS_36
                        gSUS_36.AgreementNo = myLine.Substring(2, 6)
                        gSUS_36.IDpayment = myLine.Substring(8, 44)
                        gSUS_36.DeliveryAddress = myLine.Substring(58, 35)
                        gSUS_36.COaddress = myLine.Substring(93, 35)
                        ' PlaceName ends at 162 and Postcode starts at 168, so offsets 163 to 167
                        ' are not read.
                        gSUS_36.PlaceName = myLine.Substring(128, 35)
                        gSUS_36.Postcode = myLine.Substring(168, 12)
                        gSUS_36.Adjust()
                        gToSUS.Add(gSUS_36)
                    Case "41"
                        'gSUS_41: 1 per group (ID)
                        Dim gSUS_41 As New clsSUS_41
                        gSUS_41.AgreementNo = myLine.Substring(2, 6)
                        gSUS_41.IDpayment = myLine.Substring(8, 44)
                        gSUS_41.CountryName = myLine.Substring(58, 35)
                        gSUS_41.IntAddress = myLine.Substring(93, 35)
                        gSUS_41.IntPlaceName = myLine.Substring(128, 35)
                        gSUS_41.IntPostcode = myLine.Substring(163, 10)
                        gSUS_41.Adjust()
                        gToSUS.Add(gSUS_41)
                    Case "42"
                        'gSUS_42: 1 per group (ID)
                        Dim gSUS_42 As New clsSUS_42
                        gSUS_42.AgreementNo = myLine.Substring(2, 6)
                        gSUS_42.IDpayment = myLine.Substring(8, 44)
                        gSUS_42.COaddress = myLine.Substring(58, 35)
                        gSUS_42.AddressContd = myLine.Substring(93, 35)
                        gSUS_42.Adjust()
                        gToSUS.Add(gSUS_42)
                    Case "43"
                        'gSUS_43: 1 per group (ID)
                        Dim gSUS_43 As New clsSUS_43
                        gSUS_43.AgreementNo = myLine.Substring(2, 6)
                        gSUS_43.IDpayment = myLine.Substring(8, 44)
                        gSUS_43.IDunemploymentCard = myLine.Substring(58, 29)
                        gSUS_43.YearWeek1 = myLine.Substring(87, 4)
                        gSUS_43.YearWeek2 = myLine.Substring(91, 4)
                        gSUS_43.Period1 = myLine.Substring(95, 13)
                        gSUS_43.Period2 = myLine.Substring(108, 13)
                        gSUS_43.PrintSupplierID = myLine.Substring(121, 10)
                        ' PrintSupplierID ends at 130 and LayoutID starts at 133, so offsets 131
                        ' and 132 are skipped.
                        gSUS_43.LayoutID = myLine.Substring(133, 6)
                        gSUS_43.CashDeskNo = myLine.Substring(139, 2)
                        gSUS_43.Adjust()
                        gToSUS.Add(gSUS_43)
                    Case "54"
                        'gSUS_54: 0,1-inf per group (ID)
                        Dim gSUS_54 As New clsSUS_54
                        gSUS_54.AgreementNo = myLine.Substring(2, 6)
                        gSUS_54.IDpayment = myLine.Substring(8, 44)
                        gSUS_54.LineNumber = myLine.Substring(58, 3)
                        gSUS_54.TextFixedLine = myLine.Substring(61, 64)
                        gSUS_54.Adjust()
                        gToSUS.Add(gSUS_54)
                    Case "55"
                        'gSUS_55: 0,1-inf per group (ID)
                        Dim gSUS_55 As New clsSUS_55
                        gSUS_55.AgreementNo = myLine.Substring(2, 6)
                        gSUS_55.IDpayment = myLine.Substring(8, 44)
                        gSUS_55.LineNumber = myLine.Substring(58, 3)
                        gSUS_55.TextLine = myLine.Substring(61, 64)
                        ' Amount and Sign are stored separately; nothing here combines them into a
                        ' signed number.
                        gSUS_55.Amount = myLine.Substring(125, 15)
                        gSUS_55.Sign = myLine.Substring(140, 1)
                        gSUS_55.Adjust()
                        gToSUS.Add(gSUS_55)
                    Case "60"
                        'gSUS_60: 0,1-inf per group (ID)
                        Dim gSUS_60 As New clsSUS_60
                        gSUS_60.AgreementNo = myLine.Substring(2, 6)
                        gSUS_60.IDpayment = myLine.Substring(8, 44)
                        gSUS_60.LineNumber = myLine.Substring(58, 3)
                        gSUS_60.TextLine = myLine.Substring(61, 64)
                        gSUS_60.Adjust()
                        gToSUS.Add(gSUS_60)
                    Case "65"
                        'gSUS_65: 0,1-inf per group (ID)
                        Dim gSUS_65 As New clsSUS_65
                        gSUS_65.AgreementNo = myLine.Substring(2, 6)
                        gSUS_65.IDpayment = myLine.Substring(8, 44)
                        gSUS_65.LineNumber = myLine.Substring(58, 3)
                        gSUS_65.Text = myLine.Substring(61, 64)
                        ' Text2 takes the rest of the padded line, offsets 125 to 179, so it is
                        ' all spaces when the source line is 125 characters or shorter.
                        gSUS_65.Text2 = myLine.Substring(125, 55)
                        gSUS_65.Adjust()
                        gToSUS.Add(gSUS_65)
                    Case "66"
                        'gSUS_66: 0,1-inf per group (ID)
                        Dim gSUS_66 As New clsSUS_66
                        gSUS_66.AgreementNo = myLine.Substring(2, 6)
                        gSUS_66.IDpayment = myLine.Substring(8, 44)
                        gSUS_66.LineNumber = myLine.Substring(58, 3)
                        gSUS_66.Reference = myLine.Substring(61, 25)
                        gSUS_66.Adjust()
                        gToSUS.Add(gSUS_66)
                    Case "70"
                        'gSUS_70: 0,1-inf per group (ID)
                        Dim gSUS_70 As New clsSUS_70
                        gSUS_70.AgreementNo = myLine.Substring(2, 6)
                        gSUS_70.IDpayment = myLine.Substring(8, 44)
                        gSUS_70.LineNumber = myLine.Substring(58, 3)
                        gSUS_70.TextLine = myLine.Substring(61, 64)
                        gSUS_70.Adjust()
                        gToSUS.Add(gSUS_70)
                    Case "73"
                        'gSUS_73: 1 per group (ID)
                        Dim gSUS_73 As New clsSUS_73
                        gSUS_73.AgreementNo = myLine.Substring(2, 6)
                        gSUS_73.IDpayment = myLine.Substring(8, 44)
                        gSUS_73.FunctionCode = myLine.Substring(58, 3)
                        gSUS_73.ClientNumber = myLine.Substring(61, 12)
                        gSUS_73.Prefix = myLine.Substring(73, 3)
                        gSUS_73.ClearingNumber = myLine.Substring(76, 4)
                        gSUS_73.AccountNumber = myLine.Substring(80, 10)
                        gSUS_73.PaymentType = myLine.Substring(90, 2)
                        gSUS_73.CodeFeedback = myLine.Substring(92, 2)
                        gSUS_73.TypeAccount = myLine.Substring(94, 2)
                        gSUS_73.AccountNoInt = myLine.Substring(96, 34)
                        gSUS_73.BIC = myLine.Substring(130, 13)
                        gSUS_73.ClientName = myLine.Substring(143, 36)
                        gSUS_73.Adjust()
                        gToSUS.Add(gSUS_73)
                        If Not CorpHelper.Contains(gSUS_73.ClientName) Then CorpHelper.Add(gSUS_73.ClientName, gSUS_73.ClientName)
                    Case "75"
                        'gSUS_75: 1 per group (ID)
                        Dim gSUS_75 As New clsSUS_75
                        gSUS_75.AgreementNo = myLine.Substring(2, 6)
                        ' AMSinfo runs from 58 to the padded end at 179. Record 75 has no
                        ' IDpayment, and offsets 8 to 57 are not read.
                        gSUS_75.AMSinfo = myLine.Substring(58, 122)
                        gSUS_75.Adjust()
                        gToSUS.Add(gSUS_75)
                    Case "76"
                        'gSUS_76: 1 per group (ID)
                        Dim gSUS_76 As New clsSUS_76
                        gSUS_76.AgreementNo = myLine.Substring(2, 6)
                        gSUS_76.DestinationCode = myLine.Substring(8, 2)
                        ' Record 76 puts a two-character DestinationCode where other records start
                        ' IDpayment, followed by Info filling offsets 10 to 179.
                        gSUS_76.Info = myLine.Substring(10, 170)
                        gSUS_76.Adjust()
                        gToSUS.Add(gSUS_76)
                    Case "80"
                        'gSUS_80: 1 per group (ID)
                        Dim gSUS_80 As New clsSUS_80
                        gSUS_80.AgreementNo = myLine.Substring(2, 6)
                        ' The six totals are consecutive 15-character text fields from offset 58
                        ' to 147.
                        gSUS_80.TotalPaid = myLine.Substring(58, 15)
                        gSUS_80.TotalCorrPlus = myLine.Substring(73, 15)
                        gSUS_80.TotalCorrMinus = myLine.Substring(88, 15)
                        gSUS_80.TotalDeductions = myLine.Substring(103, 15)
                        gSUS_80.TotalDeductionCorrPlus = myLine.Substring(118, 15)
                        gSUS_80.TotalDeductionCorrMinus = myLine.Substring(133, 15)
                        gSUS_80.Adjust()
                        gToSUS.Add(gSUS_80)
                    Case Else
                        'nothing
                End Select
            Loop


            'report
            Dim gReference As String = Path.GetFileName(Data(2))
            ' There is one summary row per processed file. It is added to SUSdata only after both
            ' reports and QuickSelect are done, so a failure in between leaves SUSdata without the
            ' row.
            Dim gRow As DataRow = SUSdata.NewRow
            gRow.Item("Company") = Data(4)
            gRow.Item("Reference") = gReference
            ' PA_CREATED comes from shared state, not from Data.
            gRow.Item("Created") = PA_CREATED
            gRow.Item("ExtraType") = Data(3)
            gRow.Item("ReportFile") = Data(6)
            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' TO_SUS_CreateReportHtml takes no arguments and is called only after the loop has
            ' filled gToSUS. Its result is passed through Zip before being stored in the row.
            gRow.Item("LastReportData") = Zip(TO_SUS_CreateReportHtml)
            LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Writes to the path in Data(6), the same value stored as ReportFile above.
            TO_SUS_CreateReport(Data(6), Data(3))
            'make a string with all unique customers:
            Dim myList As String = ""
            For Each foo As String In CorpHelper
                ' Each name is followed by "]:[", so the list ends with the separator: names A and
                ' B give "A]:[B]:[". With no names the loop does not run, and myList keeps its
                ' initial value.
                myList &= foo & "]:["
            Next
            gRow.Item("QuickSelect") = myList
            SUSdata.Rows.Add(gRow)

            'SUS_Data to dataset
            LogMessage(" • processing data ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' DataSet.Tables.Add throws if SUSdata already belongs to a DataSet or its name is
            ' already taken there. Such an exception goes to the Catch block, and the function
            ' returns False even though the row was built.
            gRecordDataSet.Tables.Add(SUSdata)
            gSettingsRuntime.Rows(0).Item("RecordDataSetName") = Data(5)
            ' This run sets PostRecordDataSet only after SUSdata is attached; a failure earlier
            ' leaves whatever value the setting already held.
            gSettingsRuntime.Rows(0).Item("PostRecordDataSet") = True
            LogMessage(" • data saved to dataset [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            For Each myTable As DataTable In gRecordDataSet.Tables
                ' Lists every table now in gRecordDataSet with its row count, including tables
                ' added before this call.
                LogMessage(" • tablename: " & myTable.TableName & "(" & myTable.Rows.Count.ToString & " rows)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Next

            'all done
            Return True
        Catch ex As Exception
            ' Errors are always logged with the flag forced to True. Only the message is logged,
            ' not the stack trace, and the caller sees just False.
            LogMessage(">>> ERROR in TO_SUS_Proces: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' Runs on success and failure alike, so the file handle is released even when parsing
            ' throws partway through.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try
    End Function

End Module
