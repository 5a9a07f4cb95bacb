' Reads a fixed-width Bankgiro text file, turns each record line into a typed record object and
' builds one summary row with a compressed HTML report. Each of the two import functions follows
' the same order: BGC_InitTables with Data(3), LoadBGCerrorCodes, then a line-by-line import that
' appends every recognised record to gBGC in file order. After the whole file is read, the report
' builder is called and its HTML is passed through Zip. The result is stored in a new BGCdata row
' together with the company, the source file name and a joined list of payee names. The reader
' myIN, the current line myLine, gBGC and BGCdata are module-level state shared with the rest of
' the module, so these functions depend on it and change it.
Imports System.IO
Imports System.Text
Imports System.Globalization
Imports QueryADataset.Query
Partial Module modPaymentAnalyze_BGC

#Region "Stopped payments"
    ''' <summary>
    ''' Imports a stopped-payments file. Data(2) is the input path, Data(3) goes to BGC_InitTables,
    ''' Data(4) is the company and Data(6) the report file name. Returns True only after the summary
    ''' table has been added to gRecordDataSet. Any exception is logged and gives False.
    ''' </summary>
    Friend Function BGC_Proces_Stopped_Payments(ByVal Data() As String) As Boolean
        Try
            LogMessage(" • initializing tables ...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' Runs before the reader is opened, so a failure here skips the import entirely and
            ' goes straight to the Catch and Finally.
            BGC_InitTables(Data(3))
            LogMessage(" • importing...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The error codes are loaded before any record is read, so they are ready before the
            ' report is built.
            LoadBGCerrorCodes()

            ' ----------------------------------------------------------
            ' IMPORT
            ' ----------------------------------------------------------
            Dim payeenames As New Collection
            ' The file is decoded with Encoding.Default, so names and addresses come out right
            ' only when the file uses that encoding. The reader is kept in the shared myIN field
            ' so that Finally can close it.
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            While Not myIN.EndOfStream
                ' Padding to 80 characters lets every fixed-offset Substring below, up to offset
                ' 80, run on a short line without throwing. Longer lines are not cut, and anything
                ' past column 80 is ignored.
                myLine = myIN.ReadLine.PadRight(80, " "c)
                ' Lines that are empty or contain only spaces are skipped before their
                ' two-character code is read.
                If myLine.Trim = "" Then
                    Continue While
                End If
                If MAINDEBUG Then
                    LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)
                End If
                ' The first two characters choose the record type. A code that matches no Case
                ' falls through without a Case Else, so the line is silently dropped.
                Select Case myLine.Substring(0, 2)
                    Case "11"   ' Sändarperiodpost
                        Dim obj As New clsBGCSP_TK11
                        obj.SendersGiroNumber = myLine.Substring(2, 10)
                        ' A blank date field leaves BankgiroCreationDate at its default. A
                        ' non-blank field that is not a valid yyMMdd raises a FormatException,
                        ' which ends the whole import with False.
                        If myLine.Substring(12, 6).Trim <> "" Then obj.BankgiroCreationDate = DateTime.ParseExact(myLine.Substring(12, 6), "yyMMdd", DateTimeFormatInfo.InvariantInfo)
                        obj.Product = myLine.Substring(18, 22)
                        obj.ReportCode = myLine.Substring(46, 1)
                        obj.CurrencyCode = myLine.Substring(59, 3)
                        ' Every record has its fields set first and Adjust called before it is
                        ' added to gBGC. Each Case below keeps that order.
                        obj.Adjust()
                        ' gBGC collects the records in the order they appear in the file, across
                        ' every record type.
                        gBGC.Add(obj)

                    Case "12"   ' Communicationspost
                        Dim obj As New clsBGC_TK12
                        obj.Information = myLine.Substring(2, 50)
                        obj.EndDate = myLine.Substring(52, 6)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "14"   ' Postanvisning från post
                        Dim obj As New clsBGC_TK14_FROM
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.PaymentTypeCode = myLine.Substring(49, 1)
                        obj.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        obj.InformationToSender = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "15"   ' Avdragspost från post
                        Dim obj As New clsBGC_TK15_FROM
                        obj = New clsBGC_TK15_FROM
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.DeductionAmount = myLine.Substring(37, 12)
                        obj.PaymentTypeCode = myLine.Substring(49, 1)
                        obj.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        obj.Information = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "16"   ' Makuleringspost från post
                        Dim obj As New clsBGC_TK16
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.FinalMonitoringDate = myLine.Substring(49, 6)
                        obj.StatusCode = myLine.Substring(55, 1)
                        obj.SenderInformation = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "17"   ' Makuleringspost från bank
                        Dim obj As New clsBGC_TK17
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.FinalMonitoringDate = myLine.Substring(49, 6)
                        obj.StatusCode = myLine.Substring(55, 1)
                        obj.SenderInformation = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "25"   ' Betalningsmottagare - Uppgift 1
                        Dim obj As New clsBGC_TK25
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.Information = myLine.Substring(12, 50)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "26"   ' Betalningsmottagare - Namn
                        Dim obj As New clsBGC_TK26
                        ' Record types 26, 27 and 40 take the payee number from the six characters
                        ' at offset 6. Types 14 to 17 and 25 read a ten-character field at offset
                        ' 2.
                        obj.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        obj.PayeeName = myLine.Substring(12, 35)
                        obj.ExtraInformation = myLine.Substring(47, 33)
                        obj.Adjust()
                        ' The name is used as both item and key, so only the first occurrence of
                        ' each name is kept. The Microsoft.VisualBasic.Collection key lookup
                        ' ignores case, so names that differ only in case count as duplicates.
                        If Not payeenames.Contains(obj.PayeeName) Then
                            payeenames.Add(obj.PayeeName, obj.PayeeName)
                        End If
                        gBGC.Add(obj)

                    Case "27"   ' Betalningsmottagare - Adress
                        Dim obj As New clsBGC_TK27
                        obj.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        obj.PayeeAddress = myLine.Substring(12, 35)
                        obj.PayeePostalCode = myLine.Substring(47, 5)
                        obj.PayeeTown = myLine.Substring(52, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "40"   ' Betalningsmottagare
                        Dim obj As New clsBGC_TK40
                        obj.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        obj.PayeeClearingNumber = myLine.Substring(12, 4)
                        obj.PayeeAccountNumber = myLine.Substring(16, 12)
                        obj.PaymentIdentification = myLine.Substring(28, 12)
                        obj.CodeForSalary = myLine.Substring(40, 1)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "49"   ' Felkodspost
                        Dim obj As New clsBGC_TK49
                        obj.AlphabeticalErrorCode = myLine.Substring(2, 4)
                        obj.NumericErrorCode = myLine.Substring(6, 4)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "54"   ' Autogiro
                        Dim obj As New clsBGC_TK54
                        obj.PayeePlusGiroNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.PaymentDate = myLine.Substring(49, 6)
                        obj.Information = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "65"   ' Autogiroblankett
                        Dim obj As New clsBGC_TK65
                        obj.PayeePlusGiroNumber = myLine.Substring(2, 10)
                        obj.Information = myLine.Substring(12, 35)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "29"   ' Sändarsummapost
                        ' In this import, the sender total record reads only the bankgiro number
                        ' and the eight-digit record count into clsBGCSP_TK29.
                        Dim obj As New clsBGCSP_TK29
                        obj.SendersBankgiroNumber = myLine.Substring(2, 10)
                        obj.NumberOfPaymentRecords = myLine.Substring(12, 8)
                        obj.Adjust()
                        gBGC.Add(obj)

                End Select
            End While

            ' CREATE REPORT
            Dim FromFile As String = Path.GetFileName(Data(2))
            Dim tmpDr As DataRow

            ' One summary row is created per imported file. It is filled here and appended to
            ' BGCdata only after the report and quick-select list have been built.
            tmpDr = BGCdata.NewRow
            tmpDr("Company") = Data(4)
            tmpDr("Reference") = FromFile
            tmpDr("Created") = PA_CREATED
            tmpDr("ExtraType") = "STOPPED PAYMENTS"
            tmpDr("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The report builder runs only after every line has been imported. Its HTML is
            ' compressed with Zip before it is stored in LastReportData.
            tmpDr("LastReportData") = Zip(BGC_CreateReportHtml_Stopped_Payments)

            ' Namnregister
            Dim tmpStr As String = ""
            ' Every name is followed by the separator, including the last. For example, names A
            ' and B give "A]:[B]:[", and no names gives an empty string.
            For Each key As String In payeenames
                tmpStr &= key & "]:["
            Next
            tmpDr("QuickSelect") = tmpStr

            BGCdata.Rows.Add(tmpDr)

            LogMessage(" • processing data ...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' DataSet.Tables.Add throws if BGCdata already belongs to a DataSet or has a name
            ' already used in gRecordDataSet. That exception turns the result into False even
            ' though the row was added.
            gRecordDataSet.Tables.Add(BGCdata)
            Return True
        Catch ex As Exception
            ' Only the exception message is logged. The Finally still closes the reader, and
            ' execution then reaches Return False.
            LogMessage(">>> ERROR in BGC_Proces_Stopped_Payments: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Close and Dispose run on success and on failure, so the input file is not left open
            ' after either outcome.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try
        Return False
    End Function
#End Region

#Region "Cancellations"
    ''' <summary>
    ''' Imports a cancellations file. It uses the same Data indices, the same order of steps and the
    ''' same True or False result as the stopped-payments import. It differs only in the record
    ''' types it recognises, the report builder it calls and the ExtraType it stores.
    ''' </summary>
    Friend Function BGC_Proces_Cancellations(ByVal Data() As String) As Boolean
        Try
            LogMessage(" • initializing tables ...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            BGC_InitTables(Data(3))
            LogMessage(" • importing...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LoadBGCerrorCodes()

            ' ----------------------------------------------------------
            ' IMPORT
            ' ----------------------------------------------------------
            Dim payeenames As New Collection
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            While Not myIN.EndOfStream
                ' The same 80-character padding protects the offsets below, including the LB
                ' fields that reach column 74.
                myLine = myIN.ReadLine.PadRight(80, " "c)
                If myLine.Trim = "" Then
                    Continue While
                End If

                If MAINDEBUG Then
                    LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)
                End If

                ' This import recognises types 20 and LB and leaves out 12, 25, 26, 27, 40 and 65.
                ' Lines with those codes are dropped here.
                Select Case myLine.Substring(0, 2)
                    Case "11"   ' Sändarperiodpost
                        Dim obj As New clsBGCSP_TK11
                        obj.SendersGiroNumber = myLine.Substring(2, 10)
                        If myLine.Substring(12, 6).Trim <> "" Then obj.BankgiroCreationDate = DateTime.ParseExact(myLine.Substring(12, 6), "yyMMdd", DateTimeFormatInfo.InvariantInfo)
                        obj.Product = myLine.Substring(18, 22)
                        obj.ReportCode = myLine.Substring(46, 1)
                        obj.CurrencyCode = myLine.Substring(59, 3)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "14"   ' Postanvisning from
                        Dim obj As New clsBGC_TK14_FROM
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.PaymentTypeCode = myLine.Substring(49, 1)
                        obj.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        obj.InformationToSender = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "15"   ' Avdragspost from
                        ' When MAINDEBUG is on, type 15 lines are logged a second time on top of
                        ' the general debug line above.
                        If MAINDEBUG Then
                            LogMessage("--- [15] " & myLine, LogMessageEnum.eWarning, True)
                        End If
                        Dim obj As New clsBGC_TK15_FROM
                        obj = New clsBGC_TK15_FROM
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.DeductionAmount = myLine.Substring(37, 12)
                        obj.PaymentTypeCode = myLine.Substring(49, 1)
                        obj.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        obj.Information = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "16"   ' Makuleringspost från post
                        Dim obj As New clsBGC_TK16
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.FinalMonitoringDate = myLine.Substring(49, 6)
                        obj.StatusCode = myLine.Substring(55, 1)
                        obj.SenderInformation = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "17"   ' Makuleringspost från bank
                        Dim obj As New clsBGC_TK17
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.FinalMonitoringDate = myLine.Substring(49, 6)
                        obj.StatusCode = myLine.Substring(55, 1)
                        obj.SenderInformation = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "20"   ' Kreditfakturabetalning från bank
                        Dim obj As New clsBGC_TK20
                        obj.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        obj.CreditInvoiceProcessingDate = myLine.Substring(12, 6)
                        ' Record type 20 holds a six-character processing date and two
                        ' twelve-character amounts, starting at offsets 12, 18 and 30.
                        obj.OriginalAmount = myLine.Substring(18, 12)
                        obj.Remainder = myLine.Substring(30, 12)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "29"   ' Sändarsummapost
                        Dim obj As New clsBGC_TK29
                        obj.SendersBankgiroNumber = myLine.Substring(2, 10)
                        obj.NumberOfPaymentRecords = myLine.Substring(12, 8)
                        ' Unlike the stopped-payments import, record type 29 here also reads a
                        ' twelve-character total and a one-character sign flag at offset 32,
                        ' stored as NegativeTotalAmount.
                        obj.TotalAmount = myLine.Substring(20, 12)
                        obj.NegativeTotalAmount = myLine.Substring(32, 1)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "49"   ' Felkodspost
                        Dim obj As New clsBGC_TK49
                        obj.AlphabeticalErrorCode = myLine.Substring(2, 4)
                        obj.NumericErrorCode = myLine.Substring(6, 4)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "54"   ' Autogiro
                        Dim obj As New clsBGC_TK54
                        obj.PayeePlusGiroNumber = myLine.Substring(2, 10)
                        obj.InvoiceNumber = myLine.Substring(12, 25)
                        obj.Amount = myLine.Substring(37, 12)
                        obj.PaymentDate = myLine.Substring(49, 6)
                        obj.Information = myLine.Substring(60, 20)
                        obj.Adjust()
                        gBGC.Add(obj)

                    Case "LB"   ' Andringsblankett Autogiro
                        Dim obj As New clsBGC_TKLB
                        ' An LB record starts with a two-letter code, so its fields begin right
                        ' after it. The fields are the amendment code at 2, the customer number at
                        ' 4, the bankgiro number at 10 and the bank number at 20.
                        obj.AmendmentCode = myLine.Substring(2, 2)
                        obj.SendersCustomerNumber = myLine.Substring(4, 6)
                        obj.SendersBankgiroNumber = myLine.Substring(10, 10)
                        obj.PayeeBankNumber = myLine.Substring(20, 10)
                        ' Each of the two yyMMdd dates is parsed only when its field is not blank.
                        ' An invalid date aborts the import just as in record type 11.
                        If myLine.Substring(30, 6).Trim <> "" Then obj.SpecifiedDate = DateTime.ParseExact(myLine.Substring(30, 6), "yyMMdd", DateTimeFormatInfo.InvariantInfo)
                        If myLine.Substring(36, 6).Trim <> "" Then obj.NewDate = DateTime.ParseExact(myLine.Substring(36, 6), "yyMMdd", DateTimeFormatInfo.InvariantInfo)
                        obj.Amount = myLine.Substring(42, 12)
                        ' The text between offsets 54 and 65 is not read. Parsing resumes with the
                        ' five-character code at 66 and the currency at 71.
                        obj.CodeForPlusGiroNumber = myLine.Substring(66, 5)
                        obj.Currency = myLine.Substring(71, 3)
                        obj.Adjust()
                        gBGC.Add(obj)

                End Select
            End While

            ' ----------------------------------------------------------
            ' CREATE REPORT
            ' ----------------------------------------------------------
            Dim FromFile As String = Path.GetFileName(Data(2))
            Dim tmpDr As DataRow
            tmpDr = BGCdata.NewRow
            tmpDr("Company") = Data(4)
            tmpDr("Reference") = FromFile
            tmpDr("Created") = PA_CREATED
            ' ExtraType tells this row apart from a stopped-payments row written to the same
            ' BGCdata layout.
            tmpDr("ExtraType") = "CANCELLATIONS"
            tmpDr("ReportFile") = Data(6)


            LogMessage(" • creating HTML report ...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            tmpDr("LastReportData") = Zip(BGC_CreateReportHtml_Cancellations)

            ' Namnregister
            Dim tmpStr As String = ""
            ' No Case in this import adds to payeenames, so QuickSelect is always written as an
            ' empty string here.
            For Each key As String In payeenames
                tmpStr &= key & "]:["
            Next
            tmpDr("QuickSelect") = tmpStr

            BGCdata.Rows.Add(tmpDr)

            LogMessage(" • processing data ...", modCommon.LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' If adding the table throws, control goes to the Catch and the function returns
            ' False.
            gRecordDataSet.Tables.Add(BGCdata)
            Return True
        Catch ex As Exception
            ' After the error is logged, the Finally closes myIN and the function falls through to
            ' Return False.
            LogMessage(">>> ERROR in BGC_Proces_Cancellations: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try
        Return False
    End Function
#End Region

End Module
