' Parses a fixed-width, 80-column payment file into one typed record object per recognised line
' and adds each to gBGC, then stores one summary row in BGCdata and adds that table to
' gRecordDataSet. The two-character code at the start of each line picks the record class. All
' lines are read before the HTML report is built, so the report sees every record. The
' module-level reader myIN and line buffer myLine are shared with the Finally block, which closes
' the reader on both success and failure.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Module modPaymentAnalyze_BGC



    ''' <summary>
    ''' Data is positional: Data(2) is the input path, Data(3) goes to BGC_InitTables, Data(4) is
    ''' the company and Data(6) is the report file. Returns True only when every step finishes; any
    ''' exception is logged and the result is False.
    ''' </summary>
    Friend Function BGC_Proces_Payments(ByVal Data() As String) As Boolean

        Try
            LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Runs before the read loop. Data(3) is handed over unchanged.
            Call BGC_InitTables(Data(3))

            LogMessage(" • importing...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Call LoadBGCerrorCodes()

            ' Keyed by payee name, so each distinct name from type 26 records is kept once, in
            ' order of first appearance.
            Dim sQ As New Collection

            '// Read the File
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)
            While myIN.EndOfStream = False

                ' Padding to 80 characters keeps every Substring below in range on short lines. A
                ' 40-character line gains 40 trailing spaces, so a field ending at offset 80 reads
                ' as blanks instead of throwing. Longer lines are left unchanged.
                myLine = myIN.ReadLine.PadRight(80, " "c)
                ' An empty line pads to 80 spaces and trims to "", so blank lines are skipped
                ' before their code is read.
                If myLine.Trim = "" Then Continue While

                If MAINDEBUG = True Then LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

                ' There is no Case Else, so lines whose first two characters match no listed code
                ' are read and dropped without any message.
                Select Case myLine.Substring(0, 2)

                    Case "11" 'Avsändarpost för automatisk Makulering
                        Dim tk11 As New clsBGC_TK11
                        tk11.SendersGiroNumber = myLine.Substring(2, 10)
                        ' The date is parsed only when the six characters are non-blank, using the
                        ' exact two-digit-year pattern yyMMdd with invariant culture. Any other
                        ' non-blank text throws FormatException, which the outer Catch turns into
                        ' a failed import.
                        If myLine.Substring(12, 6).Trim <> "" Then tk11.SendersCreationDate = DateTime.ParseExact(myLine.Substring(12, 6), "yyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                        tk11.Product = myLine.Substring(18, 22)
                        If myLine.Substring(40, 6).Trim <> "" Then tk11.PaymentDate = DateTime.ParseExact(myLine.Substring(40, 6), "yyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                        tk11.CurrencyCode = myLine.Substring(59, 3)
                        ' Each record follows the same order: set the fields from the line, call
                        ' Adjust, then add to gBGC.
                        tk11.Adjust()
                        gBGC.Add(tk11)

                    Case "14" 'Reskontrapost – makulering från
                        Dim tk14 As New clsBGC_TK14_FROM
                        tk14.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        tk14.InvoiceNumber = myLine.Substring(12, 25)
                        ' Amounts are handed over as the raw 12-character slice. Any numeric
                        ' conversion is left to the record class.
                        tk14.Amount = myLine.Substring(37, 12)
                        tk14.PaymentTypeCode = myLine.Substring(49, 1)
                        tk14.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        tk14.InformationToSender = myLine.Substring(60, 20)
                        tk14.Adjust()
                        gBGC.Add(tk14)

                    Case "15" 'Reskontrapost – avdrag från
                        If MAINDEBUG = True Then LogMessage("--- [15] " & myLine, LogMessageEnum.eWarning, True)
                        Dim tk15 As New clsBGC_TK15_FROM
                        tk15 = New clsBGC_TK15_FROM
                        tk15.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        tk15.InvoiceNumber = myLine.Substring(12, 25)
                        tk15.DeductionAmount = myLine.Substring(37, 12)
                        tk15.PaymentTypeCode = myLine.Substring(49, 1)
                        tk15.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        tk15.Information = myLine.Substring(60, 20)
                        tk15.Adjust()
                        gBGC.Add(tk15)

                    Case "16" 'Reskontrapost – makulering till
                        Dim tk16 As New clsBGC_TK16
                        tk16.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        tk16.InvoiceNumber = myLine.Substring(12, 25)
                        tk16.Amount = myLine.Substring(37, 12)
                        ' Unlike the type 11 dates, this six-character date is stored as raw text
                        ' and never parsed, so a malformed value does not stop the import.
                        tk16.FinalMonitoringDate = myLine.Substring(49, 6)
                        ' Columns 56–59 are not read for this record type.
                        tk16.StatusCode = myLine.Substring(55, 1)
                        tk16.SenderInformation = myLine.Substring(60, 20)
                        tk16.Adjust()
                        gBGC.Add(tk16)

                    Case "17" 'Reskontrapost – avdrag till
                        Dim tk17 As New clsBGC_TK17
                        tk17.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        tk17.InvoiceNumber = myLine.Substring(12, 25)
                        tk17.Amount = myLine.Substring(37, 12)
                        tk17.FinalMonitoringDate = myLine.Substring(49, 6)
                        tk17.StatusCode = myLine.Substring(55, 1)
                        tk17.SenderInformation = myLine.Substring(60, 20)
                        tk17.Adjust()
                        gBGC.Add(tk17)

                    Case "20" 'Kreditfaktura – Originalbelopp
                        Dim tk20 As New clsBGC_TK20
                        tk20.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        tk20.CreditInvoiceProcessingDate = myLine.Substring(12, 6)
                        tk20.OriginalAmount = myLine.Substring(18, 12)
                        tk20.Remainder = myLine.Substring(30, 12)
                        tk20.Adjust()
                        gBGC.Add(tk20)

                    Case "21" 'Kreditfaktura – Avdragsdagar och avdragsbelopp
                        Dim tk21 As New clsBGC_TK21
                        tk21.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        ' Three repeating pairs of a six-character date and a 12-character amount,
                        ' at offsets 12/18, 30/36 and 48/54.
                        tk21.DeductionDateOfFirstDeduction = myLine.Substring(12, 6)
                        tk21.AmountDeductedInFirstDeduction = myLine.Substring(18, 12)
                        tk21.DeductionDateOfSecondDeduction = myLine.Substring(30, 6)
                        tk21.AmountDeductedInSecondDeduction = myLine.Substring(36, 12)
                        tk21.DeductionDateOfThirdDeduction = myLine.Substring(48, 6)
                        tk21.AmountDeductedInThirdDeduction = myLine.Substring(54, 12)
                        tk21.Adjust()
                        gBGC.Add(tk21)

                    Case "25" 'Privatpersons löpnummer och namn ifråga om senaste OCR-identitet
                        Dim tk25 As New clsBGC_TK25
                        tk25.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        tk25.Information = myLine.Substring(12, 50)
                        tk25.Adjust()
                        gBGC.Add(tk25)


                    Case "26" 'Namnuppgift
                        Dim tk26 As New clsBGC_TK26
                        ' Types 26, 27 and 40 take the number from offset 6 with length 6. The
                        ' other types take it from offset 2 with length 10.
                        tk26.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        tk26.PayeeName = myLine.Substring(12, 35)
                        tk26.ExtraInformation = myLine.Substring(47, 33)
                        tk26.Adjust()
                        gBGC.Add(tk26)

                        ' Contains is checked first because Collection.Add throws on a duplicate
                        ' key. VB Collection keys compare without regard to case, so names that
                        ' differ only in case count as one.
                        If sQ.Contains(tk26.PayeeName) = False Then sQ.Add(tk26.PayeeName, tk26.PayeeName)

                    Case "27" 'Adressuppgift
                        Dim tk27 As New clsBGC_TK27
                        tk27.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        tk27.PayeeAddress = myLine.Substring(12, 35)
                        tk27.PayeePostalCode = myLine.Substring(47, 5)
                        tk27.PayeeTown = myLine.Substring(52, 20)
                        tk27.Adjust()
                        gBGC.Add(tk27)

                    Case "29" 'Avsändarpostens kontrollsiffra
                        Dim tk29 As New clsBGC_TK29
                        tk29.SendersBankgiroNumber = myLine.Substring(2, 10)
                        tk29.NumberOfPaymentRecords = myLine.Substring(12, 8)
                        tk29.TotalAmount = myLine.Substring(20, 12)
                        ' A single character at offset 32 is passed through as the sign flag for
                        ' the total amount.
                        tk29.NegativeTotalAmount = myLine.Substring(32, 1)
                        tk29.Adjust()
                        gBGC.Add(tk29)

                    Case "40" 'Reskontrapost – Adressuppgifter
                        Dim tk40 As New clsBGC_TK40
                        tk40.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        tk40.PayeeClearingNumber = myLine.Substring(12, 4)
                        tk40.PayeeAccountNumber = myLine.Substring(16, 12)
                        tk40.PaymentIdentification = myLine.Substring(28, 12)
                        tk40.CodeForSalary = myLine.Substring(40, 1)
                        tk40.Adjust()
                        gBGC.Add(tk40)

                    Case "54" 'Plusgironummersändning - Avsändarpost
                        Dim tk54 As New clsBGC_TK54
                        tk54.PayeePlusGiroNumber = myLine.Substring(2, 10)
                        tk54.InvoiceNumber = myLine.Substring(12, 25)
                        tk54.Amount = myLine.Substring(37, 12)
                        tk54.PaymentDate = myLine.Substring(49, 6)
                        tk54.Information = myLine.Substring(60, 20)
                        tk54.Adjust()
                        gBGC.Add(tk54)

                    Case "65" 'Plusgironummersändning - Namnuppgift
                        If MAINDEBUG = True Then LogMessage("--- [65] " & myLine, LogMessageEnum.eWarning, True)
                        Dim tk65 As New clsBGC_TK65
                        tk65.PayeePlusGiroNumber = myLine.Substring(2, 10)
                        tk65.Information = myLine.Substring(12, 35)
                        tk65.Adjust()
                        gBGC.Add(tk65)

                End Select

            End While

            ' Only the file name, without its directory, is stored as the Reference.
            Dim sFn As String = System.IO.Path.GetFileName(Data(2))

            Dim nr As DataRow = BGCdata.NewRow
            nr.Item("Company") = Data(4)
            nr.Item("Reference") = sFn
            nr.Item("Created") = PA_CREATED
            nr.Item("ExtraType") = "PAYMENTS"
            nr.Item("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' The report is built from everything gathered during the loop. It must therefore come
            ' after the loop, and its HTML is compressed with Zip before storing.
            nr.Item("LastReportData") = Zip(BGC_CreateReportHtml_Payments())

            '// now QuickSelectData
            Dim sQuickSelect As String = ""
            For Each sE As String In sQ
                ' Each name is followed by the separator. For example, names A and B give
                ' "A]:[B]:[", with a trailing separator. With no type 26 records the value stays
                ' "".
                sQuickSelect &= sE & "]:["
            Next

            nr.Item("QuickSelect") = sQuickSelect

            BGCdata.Rows.Add(nr)

            LogMessage(" • processing data ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' DataSet.Tables.Add throws if BGCdata already belongs to a DataSet or the name is
            ' taken. The Catch then returns False after the row was already added to BGCdata.
            gRecordDataSet.Tables.Add(BGCdata)

            ' The Finally block still runs after this Return, so the reader is closed on success
            ' too.
            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in BGC_Proces_Payments: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' The reader may be Nothing when the failure happens before the StreamReader is
            ' created, for example inside BGC_InitTables.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try

        ' Reached only after an exception was caught and logged.
        Return False

    End Function

End Module
