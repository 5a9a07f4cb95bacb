' Two importers read a fixed-width bank file one line at a time, turn each recognised record into
' a typed object appended to the shared gNORDEA collection, then build one summary row in
' NordeaData and add that table to gRecordDataSet. Each first calls NORDEA_InitTables with Data(3)
' so NordeaData exists, resets gNORDEA, and only after the whole file is read asks a report
' builder for HTML, which it zips into the row. Data is positional: index 2 is the input path, 4
' the company and 6 the report file. Any exception is logged and turns into False, and the shared
' reader myIN is closed in the Finally.
Imports System.IO

Partial Module modPaymentAnalyze_NORDEA

    ''' <summary>
    ''' Imports a PO3 CBP payment file whose records are chosen by a four-character tag; returns
    ''' True only when parsing, the report and the table registration all succeed.
    ''' </summary>
    Private Function TO_NORDEA_Proces_PO3_CBP(ByVal Data() As String) As Boolean
        Try
            LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' Must run before the loop, because the summary row below is created from NordeaData.
            NORDEA_InitTables(Data(3))
            ' Replaced rather than cleared, so records from an earlier import never reach this
            ' file's report.
            gNORDEA = New Collection
            ' Names are stored with themselves as key, so the key lookup below acts as a duplicate
            ' check.
            Dim cBeneficiaryName As New Collection
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            Do While Not myIN.EndOfStream
                ' Padding to 80 makes every field below reachable on a short line; the widest
                ' fields, PI00 SendInCurrency at 77 plus 3 and BE00 BeneficiaryAccount at 45 plus
                ' 35, end exactly at 80. Longer lines are not cut.
                myLine = myIN.ReadLine.PadRight(80, " ")
                ' try to skip empty lines
                If myLine.Trim = "" Then Continue Do

                If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 4) & " " & myLine, LogMessageEnum.eWarning, True)
                ' Tags that match no case are skipped silently, so stray or unknown records never
                ' stop the import.
                Select Case myLine.Substring(0, 4)
                    Case "MH00"
                        Dim x As New clsNORDEA_MH00
                        ' Offsets are zero-based: Substring(12, 10) takes the 13th to 22nd
                        ' characters of the line.
                        x.SendersCorporateIDnumber = myLine.Substring(12, 10)
                        x.SendersAccountNumber = myLine.Substring(34, 10)
                        x.CurrencyOrderedAmount = myLine.Substring(44, 3)
                        x.CurrencyPocketSendersAccount = myLine.Substring(53, 3)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "MH10"
                        Dim x As New clsNORDEA_MH10
                        x.SendersCorporateIdNumber = myLine.Substring(12, 10)
                        x.CurrencyOrderedAmount = myLine.Substring(25, 3)
                        x.SendersAccountNumber = myLine.Substring(34, 35)
                        x.CurrencyPocketSendersAccount = myLine.Substring(69, 3)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "PI00"
                        ' Only subtype 03 becomes a record; other PI00 subtypes add nothing, while
                        ' any detail lines after them are still added under their own tags.
                        Select Case myLine.Substring(4, 2)
                            Case "03" ' payments: credit transfer to domestic account
                                Dim x As New clsNORDEA_PI00_03_CBP
                                x.PaymentType = myLine.Substring(4, 2)
                                ' ParseExact needs exactly eight digits in year, month, day order;
                                ' a malformed value throws FormatException, and the whole import
                                ' then returns False.
                                x.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                x.OrderedAmount = myLine.Substring(32, 13)
                                x.TransferPurpose = myLine.Substring(66, 3)
                                x.PaymentUrgency = myLine.Substring(70, 1)
                                x.CurrencyOrderedAmount = myLine.Substring(71, 3)
                                x.Charges = myLine.Substring(76, 1)
                                x.SendInCurrency = myLine.Substring(77, 3)
                                x.Adjust()
                                gNORDEA.Add(x)
                            Case Else : ' do nothing
                        End Select
                    Case "BA00"
                        Dim x As New clsNORDEA_BA00
                        x.SendersOwnNotes = myLine.Substring(4, 18)
                        x.OwnReference = myLine.Substring(31, 35)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "BE00"
                        Dim x As New clsNORDEA_BE00
                        x.PaymentMethod = myLine.Substring(22, 3)
                        x.SortingCode = myLine.Substring(25, 1)
                        x.BeneficiaryAccount = myLine.Substring(45, 35)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "BE01"
                        Dim x As New clsNORDEA_BE01
                        x.BeneficiaryName = myLine.Substring(22, 35)
                        x.CountryCode = myLine.Substring(57, 3)
                        x.Adjust()
                        gNORDEA.Add(x)
                        ' The record is already added, so an empty name only keeps the entry out
                        ' of QuickSelect.
                        If x.BeneficiaryName = "" Then Exit Select
                        ' Adding an existing key to a Visual Basic Collection throws, hence the
                        ' check; its keys compare without regard to case, so names differing only
                        ' in case are stored once.
                        If Not cBeneficiaryName.Contains(x.BeneficiaryName) Then
                            cBeneficiaryName.Add(x.BeneficiaryName, x.BeneficiaryName)
                        End If
                    Case "BE03"
                        Dim x As New clsNORDEA_BE03
                        x.BeneficiaryStreetAddress = myLine.Substring(4, 35)
                        x.BeneficiaryStreetAddressRow2 = myLine.Substring(39, 35)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "BM99"
                        Dim x As New clsNORDEA_BM99
                        x.MessageRow1 = myLine.Substring(4, 35)
                        x.MessageRow2 = myLine.Substring(39, 35)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "IB01"
                        Dim x As New clsNORDEA_IB01
                        x.BIC = myLine.Substring(7, 11)
                        x.BeneficiaryBankName = myLine.Substring(27, 35)
                        x.BankCode = myLine.Substring(62, 15)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "IB02"
                        Dim x As New clsNORDEA_IB02
                        x.LocationReceivingBank = myLine.Substring(17, 35)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "IB03"
                        Dim x As New clsNORDEA_IB03
                        x.BeneficiaryBankAddressRow1 = myLine.Substring(4, 35)
                        x.BeneficiaryBankAddressRow2 = myLine.Substring(39, 35)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "CNDB"
                        Dim x As New clsNORDEA_CNDB
                        x.Reference = myLine.Substring(4, 35)
                        x.DebitInvoiceAmount = myLine.Substring(39, 13)
                        x.OwnReference = myLine.Substring(52, 28)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "CNKR"
                        Dim x As New clsNORDEA_CNKR
                        x.Reference = myLine.Substring(4, 35)
                        x.CreditInvoiceAmount = myLine.Substring(39, 13)
                        x.OwnReference = myLine.Substring(52, 28)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "MT00"
                        Dim x As New clsNORDEA_MT00
                        x.NumberOfPayments = myLine.Substring(29, 7)
                        x.TotalAmount = myLine.Substring(36, 15)
                        x.Adjust()
                        gNORDEA.Add(x)
                End Select
            Loop

            Dim FileName As String
            FileName = Path.GetFileName(Data(2))
            Dim row As DataRow
            row = NordeaData.NewRow
            row("Company") = Data(4)            ' from form
            row("Reference") = FileName
            ' PA_CREATED is a shared value that this function reads but never sets.
            row("Created") = PA_CREATED         ' find Creation date in document
            row("ExtraType") = "PO3_CBP"        ' finetune selection of Plugin
            row("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The report is built from the gNORDEA collection filled above, so this step must stay
            ' after the loop.
            row("LastReportData") = Zip(TO_NORDEA_CreateReportHtml_PO3_CBP())

            Dim QuickSelect As String = ""
            ' The collection keeps insertion order and each name gets the separator after it, so
            ' names A and B give "A]:[B]:[", and no names give an empty string.
            For Each s As String In cBeneficiaryName
                QuickSelect &= s & "]:["
            Next
            row("QuickSelect") = QuickSelect

            NordeaData.Rows.Add(row)
            ' DataSet.Tables.Add throws when a table of the same name is already in the set; the
            ' Catch below then makes the call return False.
            gRecordDataSet.Tables.Add(NordeaData)

            Return True

        Catch ex As Exception
            ' Only the message is logged; control continues to the Finally and then to the final
            ' Return False.
            LogMessage(">>> ERROR in TO_NORDEA_Proces_PO3_CBP: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' myIN is a module-level field, so the reader is released here on both success and
            ' failure.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Imports a salary file with the same flow as the PO3 CBP import, but its records are chosen
    ''' by a three-character tag and lines are padded to 260.
    ''' </summary>
    Private Function TO_NORDEA_Proces_Salary(ByVal Data() As String) As Boolean
        Try
            LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            NORDEA_InitTables(Data(3))
            gNORDEA = New Collection
            Dim cBeneficiaryName As New Collection
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

            Do While Not myIN.EndOfStream
                ' Padding to 260 makes every L10 and U00 field reachable on a short line. The
                ' widest, the L10 CountryCode at 258 plus 2, ends exactly at 260.
                myLine = myIN.ReadLine.PadRight(260, " ")
                ' try to skip empty lines
                If myLine.Trim = "" Then Continue Do

                If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 4) & " " & myLine, LogMessageEnum.eWarning, True)
                ' The tag here is three characters, while the debug line above still shows four;
                ' unknown tags are skipped.
                Select Case myLine.Substring(0, 3)
                    Case "I00"
                        Dim x As New clsNORDEA_I00
                        ' I00 and S99 read the same two fields at the same offsets, 3 for six
                        ' characters and 9 for three.
                        x.SupplierNumber = myLine.Substring(3, 6)
                        x.SerialNumber = myLine.Substring(9, 3)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "L10"
                        Dim x As New clsNORDEA_L10
                        ' L10 fields are contiguous: each start is the previous start plus its
                        ' length, for example 34 plus 11 gives 45 for AmountPaid, so moving one
                        ' field shifts every later one.
                        x.EmployerIdentificationNumber = myLine.Substring(3, 6)
                        x.SerialNumber = myLine.Substring(9, 3)
                        x.PersonalIdentityNumber = myLine.Substring(12, 12)
                        x.EmployeeNumber = myLine.Substring(24, 10)
                        x.GrossSalary = myLine.Substring(34, 11)
                        x.AmountPaid = myLine.Substring(45, 11)
                        x.DeductionFounding = myLine.Substring(56, 1)
                        x.Textcode = myLine.Substring(57, 5)
                        x.PaymentDay = myLine.Substring(62, 8)
                        x.Currency = myLine.Substring(70, 3)
                        x.Payslip = myLine.Substring(73, 1)
                        x.Filler = myLine.Substring(74, 9)
                        x.Type = myLine.Substring(83, 1)
                        x.EmployeeType = myLine.Substring(84, 36)
                        x.coAddress = myLine.Substring(120, 35)
                        x.Address1 = myLine.Substring(155, 35)
                        x.Address2 = myLine.Substring(190, 35)
                        x.ZipCode = myLine.Substring(225, 6)
                        x.Place = myLine.Substring(231, 27)
                        x.CountryCode = myLine.Substring(258, 2)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "U00"
                        Dim x As New clsNORDEA_U00
                        ' U00 follows the same contiguous layout; its last field, Account, ends at
                        ' 212 plus 16, which is 228, well inside the padding.
                        x.EmployerNumber = myLine.Substring(3, 6)
                        x.SerialNumber = myLine.Substring(9, 3)
                        x.PersonalIdentityNumber = myLine.Substring(12, 12)
                        x.EmployeeNumber = myLine.Substring(24, 10)
                        x.EmployeeNumber2 = myLine.Substring(34, 1)
                        x.isNew = myLine.Substring(35, 1)
                        x.EmployeeName = myLine.Substring(36, 36)
                        x.coAddress = myLine.Substring(72, 35)
                        x.Address1 = myLine.Substring(107, 35)
                        x.Address2 = myLine.Substring(142, 35)
                        x.ZipCode = myLine.Substring(177, 6)
                        x.Place = myLine.Substring(183, 27)
                        x.CountryCode = myLine.Substring(210, 2)
                        x.Account = myLine.Substring(212, 16)
                        x.Adjust()
                        gNORDEA.Add(x)
                    Case "S99"
                        Dim x As New clsNORDEA_S99
                        x.SupplierNumber = myLine.Substring(3, 6)
                        x.SerialNumber = myLine.Substring(9, 3)
                        x.Adjust()
                        gNORDEA.Add(x)
                End Select
            Loop

            Dim FileName As String
            FileName = Path.GetFileName(Data(2))
            Dim row As DataRow
            row = NordeaData.NewRow
            row("Company") = Data(4)            ' from form
            row("Reference") = FileName
            row("Created") = PA_CREATED         ' find Creation date in document
            ' The ExtraType value tells the caller which report kind this row holds.
            row("ExtraType") = "SALARY"         ' finetune selection of Plugin
            row("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' Uses the salary report builder, which reads the I00, L10, U00 and S99 records
            ' gathered in gNORDEA.
            row("LastReportData") = Zip(TO_NORDEA_CreateReportHtml_SALARY())

            Dim QuickSelect As String = ""
            ' Nothing is added to cBeneficiaryName in this importer, so this loop produces an
            ' empty QuickSelect.
            For Each s As String In cBeneficiaryName
                QuickSelect &= s & "]:["
            Next
            row("QuickSelect") = QuickSelect

            NordeaData.Rows.Add(row)
            gRecordDataSet.Tables.Add(NordeaData)

            Return True

        Catch ex As Exception
            ' As in the PO3 importer, the error is logged, the reader is closed in the Finally,
            ' and False is returned.
            LogMessage(">>> ERROR in TO_NORDEA_Proces_Salary: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try
        Return False
    End Function

End Module
