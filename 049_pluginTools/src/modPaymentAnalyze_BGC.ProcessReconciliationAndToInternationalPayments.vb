' Reads a fixed-width text file line by line, turns each recognised record into a typed record
' object and appends it to gBGC in file order. Once every line is read, it builds a zipped HTML
' report and stores it with one summary row in BGCdata, then adds the tables to gRecordDataSet.
' Reconciliation reports pick the record type from the first two characters of each line, and
' international payments from the first character. The international payments path also collects
' sender and payee names into a quick-select string. Any exception is logged and turns into a
' False result, and the shared reader is closed on every path.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Web
Imports System.Text

Partial Module modPaymentAnalyze_BGC

#Region "process"

    ''' <summary>
    ''' Parses a reconciliation report file into gBGC and adds one "RECONCILIATION REPORTS" row to
    ''' BGCdata, returning True on success and False after logging any exception.
    ''' </summary>
    Friend Function BGC_Proces_Reconciliation_Report(ByVal Data() As String) As Boolean

        Try
            ' The AutoLog flag is read from the first runtime settings row on every log call, so
            ' that table needs at least one row whose AutoLog value converts to Boolean, or this
            ' line throws and the function returns False.
            LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' Data is the caller's argument array: index 2 is the input path, 3 goes to
            ' BGC_InitTables, 4 is the company and 6 the report file. An array with fewer than
            ' seven entries raises inside the Try, so the function returns False.
            BGC_InitTables(Data(3))

            LogMessage(" • importing...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim myTK11 As clsBGC_TK11    'sender
            Dim myTK40 As clsBGC_TK40_RR 'amounts
            Dim myTK41 As clsBGC_TK41_RR 'paid
            Dim myTK42 As clsBGC_TK42_RR      'result
            Dim myTK43 As clsBGC_TK43_RR 'details
            Dim myTK29 As clsBGC_TK29        'closing

            Dim myFilename As String
            Dim dataRow As DataRow

            Call LoadBGCerrorCodes()

            ' myIN is held at module level, so the Finally block can close it whichever line
            ' fails.
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            Do While Not myIN.EndOfStream
                ' Padding to 80 characters keeps every fixed-offset Substring below in range. For
                ' example, a 45-character "43" line still yields CommentCode from positions 42–43
                ' and spaces for anything past its end. Longer lines are kept whole, and
                ' characters beyond the read offsets are ignored.
                myLine = myIN.ReadLine.PadRight(80, " "c)
                ' Whitespace-only lines are skipped before the record code is read.
                If myLine.Trim <> "" Then

                    If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

                    ' Only the six listed two-character codes are parsed, and a line with any
                    ' other code is dropped without a log entry.
                    Select Case myLine.Substring(0, 2)
                        Case "11"
                            myTK11 = New clsBGC_TK11

                            myTK11.SendersGiroNumber = myLine.Substring(2, 10)
                            ' Dates are parsed only when the six characters are not blank. A
                            ' non-blank value that is not a valid yyMMdd date makes ParseExact
                            ' throw, which aborts the whole import. For example, "240315" becomes
                            ' 15 March of a '24 year, and "241315" fails.
                            If myLine.Substring(12, 6).Trim <> "" Then myTK11.SendersCreationDate = DateTime.ParseExact(myLine.Substring(12, 6), "yyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
                            myTK11.Product = myLine.Substring(18, 22)
                            If myLine.Substring(40, 6).Trim <> "" Then myTK11.PaymentDate = DateTime.ParseExact(myLine.Substring(40, 6), "yyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
                            myTK11.CurrencyCode = myLine.Substring(59, 3)

                            ' Adjust runs only after every field of the record is assigned and
                            ' before the record is appended, so gBGC receives finished records in
                            ' file order.
                            myTK11.Adjust()

                            gBGC.Add(myTK11)

                        Case "40"
                            myTK40 = New clsBGC_TK40_RR

                            ' The amount fields follow a repeating pattern: a 13-character amount
                            ' followed by a one-character sign, at 2/15, 16/29, 30/43 and 44/57.
                            myTK40.OpeningBalance = myLine.Substring(2, 13)
                            myTK40.NegativeOpeningBalance = myLine.Substring(15, 1)
                            myTK40.OpeningBalanceDeductions = myLine.Substring(16, 13)
                            myTK40.MinusSign1 = myLine.Substring(29, 1)
                            myTK40.TotalAmountProcessedInvoices = myLine.Substring(30, 13)
                            myTK40.NegativeTotalAmount = myLine.Substring(43, 1)
                            myTK40.TotalAmountProcessedDeductions = myLine.Substring(44, 13)
                            myTK40.MinusSign2 = myLine.Substring(57, 1)

                            myTK40.Adjust()

                            gBGC.Add(myTK40)

                        Case "41"
                            myTK41 = New clsBGC_TK41_RR

                            ' Unlike the "40" and "42" layouts, positions 15 and 43 are not read
                            ' here. Only the signs at 29 and 57 are kept.
                            myTK41.TotalAmountPaidInvoices = myLine.Substring(2, 13)
                            myTK41.CreditInvoices = myLine.Substring(16, 13)
                            myTK41.MinusSign1 = myLine.Substring(29, 1)
                            myTK41.TotalAmountCancelledInvoices = myLine.Substring(30, 13)
                            myTK41.TotalAmountCancelledDeductions = myLine.Substring(44, 13)
                            myTK41.MinusSign2 = myLine.Substring(57, 1)

                            myTK41.Adjust()

                            gBGC.Add(myTK41)

                        Case "42"
                            myTK42 = New clsBGC_TK42_RR

                            myTK42.TotalAmountReportedInvoices = myLine.Substring(2, 13)
                            myTK42.NegativeTotalAmountReportedInvoices = myLine.Substring(15, 1)
                            myTK42.ReportedDeductions = myLine.Substring(16, 13)
                            myTK42.MinusSign1 = myLine.Substring(29, 1)
                            myTK42.ClosingBalance = myLine.Substring(30, 13)
                            myTK42.NegativeClosingBalance = myLine.Substring(43, 1)
                            myTK42.ClosingBalanceDeductions = myLine.Substring(44, 13)
                            myTK42.MinusSign2 = myLine.Substring(57, 1)

                            myTK42.Adjust()

                            gBGC.Add(myTK42)

                        Case "43"
                            myTK43 = New clsBGC_TK43_RR

                            ' Positions 8–13 are not read, so the amounts start at 14 rather than
                            ' following on from the date.
                            If myLine.Substring(2, 6).Trim <> "" Then myTK43.DateOfPaymentDeduction = DateTime.ParseExact(myLine.Substring(2, 6), "yyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
                            myTK43.AmountOfInvoicesAndDeductions = myLine.Substring(14, 13)
                            myTK43.MinusSign1 = myLine.Substring(27, 1)
                            myTK43.AmountOfCreditInvoices = myLine.Substring(28, 13)
                            myTK43.MinusSign2 = myLine.Substring(41, 1)
                            myTK43.CommentCode = myLine.Substring(42, 2)

                            myTK43.Adjust()

                            gBGC.Add(myTK43)

                        Case "29"
                            myTK29 = New clsBGC_TK29

                            ' The record count is 8 characters at 12–19 and the total is 12
                            ' characters at 20–31, followed by a one-character sign at 32.
                            myTK29.SendersBankgiroNumber = myLine.Substring(2, 10)
                            myTK29.NumberOfPaymentRecords = myLine.Substring(12, 8)
                            myTK29.TotalAmount = myLine.Substring(20, 12)
                            myTK29.NegativeTotalAmount = myLine.Substring(32, 1)

                            myTK29.Adjust()

                            gBGC.Add(myTK29)

                    End Select

                End If
            Loop

            ' The summary row is built only after the loop, so the report below reflects the whole
            ' file. Reference holds the file name without its directory.
            myFilename = Path.GetFileName(Data(2))
            dataRow = BGCdata.NewRow
            dataRow("Company") = Data(4)
            dataRow("Reference") = myFilename
            dataRow("Created") = PA_CREATED
            dataRow("ExtraType") = "RECONCILIATION REPORTS"
            dataRow("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' The HTML report is zipped before being stored, so LastReportData holds the output of
            ' Zip and not the HTML text.
            dataRow("LastReportData") = Zip(BGC_CreateReportHtml_Reconciliation_Report())
            BGCdata.Rows.Add(dataRow)

            ' Only BGCdata is added on this path, while the international payments path also adds
            ' BGCfns.
            gRecordDataSet.Tables.Add(BGCdata)

            Return True

        Catch ex As Exception
            ' Only the exception message is logged, and the caller sees just the False result.
            LogMessage(">>> ERROR in BGC_Proces_RR: " & ex.Message, LogMessageEnum.eError, True)
            Return False

        Finally
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If

        End Try

    End Function


    ''' <summary>
    ''' Parses an international payments file into gBGC and adds one "INTERNATIONAL PAYMENTS" row to
    ''' BGCdata. The row also carries the payment date of the last opening record and a quick-select
    ''' list of names. It returns False after logging any exception.
    ''' </summary>
    Friend Function BGC_Proces_To_International_Payments(ByVal Data() As String) As Boolean

        Try
            LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            BGC_InitTables(Data(3))

            LogMessage(" • importing...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim myTK0 As clsBGCIP_TK0    'sender
            Dim myTK2 As clsBGCIP_TK2    'payee 1
            Dim myTK3 As clsBGCIP_TK3    'payee 2
            Dim myTK4 As clsBGCIP_TK4    'payee 3
            Dim myTK5 As clsBGCIP_TK5
            Dim myTK6 As clsBGCIP_TK6
            Dim myTK7 As clsBGCIP_TK7
            Dim myTK9 As clsBGCIP_TK9    'closing
            Dim myFilename As String
            Dim dataRow As DataRow

            Dim myPaymentDate As DateTime

            myFilename = Path.GetFileName(Data(2))

            Call LoadBGCerrorCodes()

            'a collection of all payee names so we can reference it for selections
            Dim myPayees As New Collection

            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            Do While Not myIN.EndOfStream
                myLine = myIN.ReadLine.PadRight(80, " "c)
                If myLine.Trim <> "" Then

                    ' Here the record code is one character, so the debug log shows only that
                    ' character.
                    If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 1) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

                    Select Case myLine.Substring(0, 1)
                        Case "0"
                            myTK0 = New clsBGCIP_TK0

                            ' This sender number is 8 characters at 1–8, not the 10 characters at
                            ' 2–11 used by the reconciliation "11" record.
                            myTK0.SendersBankgiroNumber = myLine.Substring(1, 8)
                            If myLine.Substring(9, 6).Trim <> "" Then myTK0.SendersCreationDate = DateTime.ParseExact(myLine.Substring(9, 6), "yyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
                            myTK0.SendersName = myLine.Substring(15, 22)
                            myTK0.SendersAddress = myLine.Substring(37, 35)
                            If myLine.Substring(72, 6).Trim <> "" Then myTK0.PaymentDate = DateTime.ParseExact(myLine.Substring(72, 6), "yyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
                            myTK0.LayoutCode = myLine.Substring(78, 1)

                            myTK0.Adjust()
                            ' The name is both key and value in the Collection. Contains is
                            ' checked first because Add with an existing key throws, which would
                            ' abort the import. Collection keys compare without regard to case, so
                            ' "ACME" and "Acme" keep only the first spelling. Empty names are
                            ' never added.
                            If myTK0.SendersName <> "" AndAlso Not myPayees.Contains(myTK0.SendersName) Then myPayees.Add(myTK0.SendersName, myTK0.SendersName)

                            gBGC.Add(myTK0)
                            ' Each "0" record overwrites this value, so the last one in the file
                            ' wins. With no "0" record, the date stays at DateTime's default
                            ' value.
                            myPaymentDate = myTK0.PaymentDate

                        Case "2"
                            myTK2 = New clsBGCIP_TK2

                            myTK2.PayeeOrSupplierNumber = myLine.Substring(1, 7)
                            myTK2.PayeeName1 = myLine.Substring(8, 30)
                            myTK2.PayeeName2 = myLine.Substring(38, 35)

                            myTK2.Adjust()
                            ' Both name lines are added as separate quick-select entries, with the
                            ' same duplicate and empty checks as the sender name.
                            If myTK2.PayeeName1 <> "" AndAlso Not myPayees.Contains(myTK2.PayeeName1) Then myPayees.Add(myTK2.PayeeName1, myTK2.PayeeName1)
                            If myTK2.PayeeName2 <> "" AndAlso Not myPayees.Contains(myTK2.PayeeName2) Then myPayees.Add(myTK2.PayeeName2, myTK2.PayeeName2)

                            gBGC.Add(myTK2)

                        Case "3"
                            myTK3 = New clsBGCIP_TK3

                            myTK3.PayeeOrSupplierNumber = myLine.Substring(1, 7)
                            myTK3.PayeeStreetAddress = myLine.Substring(8, 30)
                            myTK3.PayeeTownAndCountry = myLine.Substring(38, 35)
                            ' Positions 73 and 76 are not read. The payment method code sits in
                            ' the last column, 79, which exists only because of the padding.
                            myTK3.RiksbanksCountryCode = myLine.Substring(74, 2)
                            myTK3.CodeForCostDebiting = myLine.Substring(77, 1)
                            myTK3.CodeForMeansOfPayment = myLine.Substring(78, 1)
                            myTK3.CodeForPaymentMethod = myLine.Substring(79, 1)

                            myTK3.Adjust()

                            gBGC.Add(myTK3)

                        Case "4"
                            myTK4 = New clsBGCIP_TK4

                            myTK4.PayeeOrSupplierNumber = myLine.Substring(1, 7)
                            myTK4.Identification1 = myLine.Substring(8, 12)
                            myTK4.Identification2 = myLine.Substring(20, 30)
                            myTK4.Identification3 = myLine.Substring(50, 30)

                            myTK4.Adjust()

                            gBGC.Add(myTK4)

                        Case "5"
                            myTK5 = New clsBGCIP_TK5

                            ' "5" and "6" records share one layout. The only difference is that
                            ' the date at 57–62 is stored as FinalMonitoringDate here and as
                            ' PaymentDate for "6". Position 64 is not read in either.
                            myTK5.PayeeOrSupplierNumber = myLine.Substring(1, 7)
                            myTK5.PaymentsSpecification = myLine.Substring(8, 25)
                            myTK5.CustomerAmount = myLine.Substring(33, 11)
                            myTK5.ForexAccount = myLine.Substring(44, 10)
                            myTK5.CurrencyCode = myLine.Substring(54, 3)
                            If myLine.Substring(57, 6).Trim <> "" Then myTK5.FinalMonitoringDate = DateTime.ParseExact(myLine.Substring(57, 6), "yyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
                            myTK5.Code = myLine.Substring(63, 1)
                            myTK5.InvoiceAmount = myLine.Substring(65, 13)
                            myTK5.RiksbanksIdentificationCode = myLine.Substring(78, 1)

                            myTK5.Adjust()

                            gBGC.Add(myTK5)

                        Case "6"
                            myTK6 = New clsBGCIP_TK6

                            myTK6.PayeeOrSupplierNumber = myLine.Substring(1, 7)
                            myTK6.PaymentsSpecification = myLine.Substring(8, 25)
                            myTK6.CustomerAmount = myLine.Substring(33, 11)
                            myTK6.ForexAccount = myLine.Substring(44, 10)
                            myTK6.CurrencyCode = myLine.Substring(54, 3)
                            If myLine.Substring(57, 6).Trim <> "" Then myTK6.PaymentDate = DateTime.ParseExact(myLine.Substring(57, 6), "yyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
                            myTK6.Code = myLine.Substring(63, 1)
                            myTK6.InvoiceAmount = myLine.Substring(65, 13)
                            myTK6.RiksbanksIdentificationCode = myLine.Substring(78, 1)

                            myTK6.Adjust()

                            gBGC.Add(myTK6)

                        Case "7"
                            myTK7 = New clsBGCIP_TK7

                            ' Only the 3-character code at 8–10 is read, and the rest of the line
                            ' is ignored.
                            myTK7.PayeeOrSupplierNumber = myLine.Substring(1, 7)
                            myTK7.RiksbankCode = myLine.Substring(8, 3)

                            myTK7.Adjust()

                            gBGC.Add(myTK7)

                        Case "9"
                            myTK9 = New clsBGCIP_TK9

                            ' The fields leave gaps at 21–30, 39–42 and 51–62, which are not read.
                            myTK9.SendersBankgiroNumber = myLine.Substring(1, 8)
                            myTK9.TotalAmount = myLine.Substring(9, 12)
                            myTK9.HashTotalPayeeNumbers = myLine.Substring(31, 8)
                            myTK9.NumberOfPaymentRecords = myLine.Substring(43, 8)
                            myTK9.HashTotalInvoiceAmounts = myLine.Substring(63, 15)

                            myTK9.Adjust()

                            gBGC.Add(myTK9)

                    End Select

                End If
            Loop

            dataRow = BGCdata.NewRow
            dataRow("Company") = Data(4)
            dataRow("Reference") = myFilename
            dataRow("Created") = PA_CREATED
            dataRow("ExtraType") = "INTERNATIONAL PAYMENTS"
            ' If no "0" record was seen, this stores the default DateTime.
            dataRow("PaymentDate") = myPaymentDate
            dataRow("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            dataRow("LastReportData") = Zip(BGC_CreateReportHtml_To_International_Payments())

            Dim myQuickSelect As String = ""
            ' Each name is followed by "]:[" in insertion order, so names "A" and "B" give
            ' "A]:[B]:[" with a trailing separator. With no names, the string stays empty.
            For Each x As String In myPayees
                myQuickSelect &= x & "]:["
            Next
            dataRow("QuickSelect") = myQuickSelect
            BGCdata.Rows.Add(dataRow)

            LogMessage(" • processing data ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            gRecordDataSet.Tables.Add(BGCdata)
            ' BGCfns is added alongside BGCdata only on this path.
            gRecordDataSet.Tables.Add(BGCfns)

            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in BGC_Proces_To_International_Payments: " & ex.Message, LogMessageEnum.eError, True)
            Return False

        Finally
            ' This closes the shared reader on both the success and failure paths, as in the
            ' reconciliation function.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If

        End Try

    End Function

#End Region

End Module
