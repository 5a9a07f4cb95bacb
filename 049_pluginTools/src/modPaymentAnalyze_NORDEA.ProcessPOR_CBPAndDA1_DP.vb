' Imports two fixed-width payment report formats into a summary DataTable row. Each function reads
' its file line by line and pads every line to 80 characters. It dispatches on the four-character
' record code, copies fixed offsets into a record object, calls Adjust on it and appends it to the
' shared gNORDEA collection in file order. Beneficiary names are collected along the way to build
' a QuickSelect string. After the loop, the HTML report is built, zipped and stored with file
' details in one NordeaData row, and that table is added to gRecordDataSet.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports pluginTools.modCommon.LogMessageEnum


Partial Module modPaymentAnalyze_NORDEA
  'FI
  ' "MH00", "MH01", "MH10", MH50, "PI00"
  '"DI00", "DI01", "DA00", "DA01", "DA10", "DA11", "BA00", "BE00", "BE01", "BE03", "BM99", "CNDB", "CNKR", "KT99", "MT00",
  '"MT01", "MT50", "FE00", IB01, IB02, IB03
  ''' <summary>
  ''' Reads the file at Data(2), passes Data(3) to NORDEA_InitTables, and stores Data(4) as company
  ''' and Data(6) as report file in one summary row. Returns False after logging any exception.
  ''' </summary>
  Private Function FROM_NORDEA_Proces_POR_CBP(ByVal Data() As String) As Boolean
    Try
      LogMessage(" • importing...", eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
      Call NORDEA_InitTables(Data(3))
      ' gNORDEA is replaced with a new Collection, so each import starts with an empty record list
      ' and drops records from any earlier call.
      gNORDEA = New Collection
      ' Keys are the names themselves, which lets Contains reject repeats, while the Collection
      ' keeps first-seen order for the QuickSelect string.
      Dim beneficiaryNames = New Collection

      ' The reader is held in the module-level myIN so that the Finally block can close it
      ' whatever happens during parsing.
      myIN = New StreamReader(Data(2), System.Text.Encoding.Default)
      Do Until myIN.EndOfStream
        ' Padding to 80 characters keeps every fixed offset below in range for short lines. For
        ' example, a 60-character BE01 line still yields Substring(57, 3). Longer lines are not
        ' cut.
        myLine = myIN.ReadLine.PadRight(80, " "c)
        ' Blank or whitespace-only lines are skipped. A line whose code is not listed falls
        ' through the Select without effect or logging.
        If myLine.Trim <> "" Then
          If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 4) & " " & myLine, eWarning, True)
          Select Case myLine.Substring(0, 4)
            Case "MH00"
              Dim obj As New clsNORDEA_MH00
              obj.SendersAccountNumber = myLine.Substring(34, 10)
              obj.CurrencyOrderedAmount = myLine.Substring(44, 3)
              obj.CurrencyPocketSendersAccount = myLine.Substring(53, 3)
              ' Each record is adjusted before it is stored, so gNORDEA holds adjusted values in
              ' file order.
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "MH10"
              Dim obj As New clsNORDEA_MH10
              obj.CurrencyOrderedAmount = myLine.Substring(25, 3)
              obj.SendersAccountNumber = myLine.Substring(34, 35)
              obj.CurrencyPocketSendersAccount = myLine.Substring(69, 3)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "PI00"
              ' Only PI00 subtype 03 is imported; other subtypes are skipped silently.
              Select Case myLine.Substring(4, 2)
                Case "03" 'Kotimainen siirto ELSE
                  Dim obj As New clsNORDEA_PI00_03
                  obj.PaymentType = myLine.Substring(4, 2)
                  ' ParseExact throws on anything but an eight-digit yyyyMMdd value. That aborts
                  ' the whole import through the Catch block, and no summary row is added.
                  obj.BookingDate = DateTime.ParseExact(myLine.Substring(24, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
                  obj.OrderedAmount = myLine.Substring(32, 13)
                  obj.TransferPurpose = myLine.Substring(66, 3)
                  obj.PaymentMethod = myLine.Substring(70, 1)
                  obj.CurrencyOrderedAmount = myLine.Substring(71, 3)
                  obj.Charges = myLine.Substring(76, 1)
                  obj.SendInCurrency = myLine.Substring(77, 3)
                  obj.Adjust()
                  gNORDEA.Add(obj)
              End Select
            Case "BA00"
              Dim obj As New clsNORDEA_BA00
              obj.SendersOwnNotes = myLine.Substring(4, 18)
              obj.OwnReference = myLine.Substring(31, 35)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "BE00"
              Dim obj As New clsNORDEA_BE00
              obj.PaymentMethod = myLine.Substring(22, 3)
              obj.SortingCode = myLine.Substring(25, 1)
              obj.BeneficiaryAccount = myLine.Substring(45, 35)
              obj.Adjust()
              gNORDEA.Add(obj)

            Case "BE01"
              Dim obj As New clsNORDEA_BE01
              obj.BeneficiaryName = myLine.Substring(22, 35)
              obj.CountryCode = myLine.Substring(57, 3)
              obj.Adjust()
              gNORDEA.Add(obj)

              ' The name is tested after Adjust, and empty names are left out. Checking Contains
              ' on the key first avoids the duplicate-key error that Collection.Add raises.
              If obj.BeneficiaryName <> "" AndAlso Not beneficiaryNames.Contains(obj.BeneficiaryName) Then
                beneficiaryNames.Add(obj.BeneficiaryName, obj.BeneficiaryName)
              End If
            Case "BE03"
              Dim obj As New clsNORDEA_BE03
              obj.BeneficiaryStreetAddress = myLine.Substring(4, 35)
              obj.BeneficiaryStreetAddressRow2 = myLine.Substring(39, 35)

              obj.Adjust()
              gNORDEA.Add(obj)
            Case "BM99"
              Dim obj As New clsNORDEA_BM99
              obj.MessageRow1 = myLine.Substring(4, 35)
              obj.MessageRow2 = myLine.Substring(39, 35)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "IB01"
              Dim obj As New clsNORDEA_IB01
              obj.BIC = myLine.Substring(7, 11)
              obj.BeneficiaryBankName = myLine.Substring(27, 35)
              obj.BankCode = myLine.Substring(62, 15)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "IB02"
              Dim obj As New clsNORDEA_IB02
              obj.LocationReceivingBank = myLine.Substring(17, 35)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "IB03"
              Dim obj As New clsNORDEA_IB03
              obj.BeneficiaryBankAddressRow1 = myLine.Substring(4, 35)
              obj.BeneficiaryBankAddressRow2 = myLine.Substring(39, 35)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "CNDB"
              Dim obj As New clsNORDEA_CNDB
              obj.Reference = myLine.Substring(4, 35)
              obj.DebitInvoiceAmount = myLine.Substring(39, 13)
              obj.OwnReference = myLine.Substring(52, 28)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "CNKR"
              Dim obj As New clsNORDEA_CNKR
              obj.Reference = myLine.Substring(4, 35)
              obj.CreditInvoiceAmount = myLine.Substring(39, 13)
              obj.OwnReference = myLine.Substring(52, 28)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "FE00"
              Dim obj As New clsNORDEA_FE00
              obj.ErrorCode = myLine.Substring(4, 2)
              obj.ErrorMessage = myLine.Substring(6, 68)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "MT00"
              Dim obj As New clsNORDEA_MT00
              obj.NumberOfPayments = myLine.Substring(29, 7)
              obj.TotalAmount = myLine.Substring(36, 15)
              obj.Adjust()
              gNORDEA.Add(obj)
          End Select
        End If
      Loop

      ' Only the file name, without its directory, goes into the Reference column.
      Dim myNewFileName = IO.Path.GetFileName(Data(2))

      Dim myRow As DataRow
      myRow = NordeaData.NewRow()
      myRow.Item("Company") = Data(4)
      myRow.Item("Reference") = myNewFileName
      myRow.Item("Created") = modPaymentAnalyze.PA_CREATED
      myRow.Item("ExtraType") = "POR_CBP"
      myRow.Item("ReportFile") = Data(6)
      LogMessage(" • creating HTML report ...", eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
      ' The report builder takes no arguments and is called only after the loop has finished
      ' filling gNORDEA. Its HTML is passed through Zip before storage.
      myRow.Item("LastReportData") = Zip(FROM_NORDEA_CreateReportHtml_POR_CBP)

      Dim strQuickSelect As String = ""
      ' Each name is followed by the separator ]:[, so names A and B give A]:[B]:[ with a trailing
      ' separator. A file with no names gives an empty string.
      For Each aName As String In beneficiaryNames
        strQuickSelect = strQuickSelect & aName & "]:["
      Next
      myRow.Item("QuickSelect") = strQuickSelect


      ' The row and the table are added only when every earlier step succeeded; any exception
      ' skips both.
      NordeaData.Rows.Add(myRow)
      gRecordDataSet.Tables.Add(NordeaData)

      FROM_NORDEA_Proces_POR_CBP = True
    Catch ex As Exception
      LogMessage(">>> ERROR in FROM_NORDEA_Proces_POR_CBP: " & ex.Message, eError, True)
      FROM_NORDEA_Proces_POR_CBP = False
    Finally
      ' Closing in Finally releases the file handle on both the success and the failure path.
      If myIN IsNot Nothing Then
        myIN.Close()
        myIN.Dispose()
      End If
    End Try
  End Function
  ''' <summary>
  ''' Imports a DA1_DP file in the same way as FROM_NORDEA_Proces_POR_CBP but with its own record
  ''' layouts, including DR00 and DR01. It tags the summary row with ExtraType DA1_DP and returns
  ''' False after logging any exception.
  ''' </summary>
  Private Function FROM_NORDEA_Proces_DA1_DP(ByVal Data() As String) As Boolean
    Try
      LogMessage(" • importing...", eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
      Call NORDEA_InitTables(Data(3))
      ' A fresh collection is used here too, so records from a previous import never mix with this
      ' file's records.
      gNORDEA = New Collection
      Dim beneficiaryNames = New Collection

      myIN = New StreamReader(Data(2), System.Text.Encoding.Default)
      Do Until myIN.EndOfStream
        ' The same 80-character padding keeps offsets such as the MH10 date at 72 to 80 and the
        ' DR00 flag at 78 valid on short lines.
        myLine = myIN.ReadLine.PadRight(80, " "c)
        If myLine.Trim <> "" Then
          If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 4) & " " & myLine, eWarning, True)
          Select Case myLine.Substring(0, 4)
            Case "MH01"
              Dim obj As New clsNORDEA_MH01
              obj.DEBADV = myLine.Substring(4, 6)
              obj.PaymentSendersCorporateIdNumber = myLine.Substring(12, 10)
              obj.SendersAccountNumber = myLine.Substring(26, 10)
              ' A malformed booking date throws here and ends the import through Catch, so no
              ' summary row is written.
              obj.BookingDate = DateTime.ParseExact(myLine.Substring(36, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
              obj.CurrencyOrderedAmount = myLine.Substring(47, 3)
              obj.CurrencyPocketSendersAccount = myLine.Substring(65, 3)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "MH10"
              Dim obj As New clsNORDEA_MH10
              obj.DEBADV = myLine.Substring(4, 6)
              obj.SendersCorporateIdNumber = myLine.Substring(12, 10)
              obj.CurrencyOrderedAmount = myLine.Substring(25, 3)
              obj.SendersAccountNumber = myLine.Substring(34, 35)
              obj.CurrencyPocketSendersAccount = myLine.Substring(69, 3)
              ' Substring(72, 8) ends exactly at column 80, the padded width, so this date can
              ' still be read when the line was shorter.
              obj.BookingDate = DateTime.ParseExact(myLine.Substring(72, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "DR00"
              Dim obj As New clsNORDEA_DR00
              obj.ClearingNumber = myLine.Substring(4, 4)
              obj.BeneficiaryAccountNumber = myLine.Substring(8, 14)
              obj.DebitedAmount = myLine.Substring(22, 13)
              obj.BankInternalReference = myLine.Substring(35, 32)
              ' Each flag column is tested on its own. A column holding any other character leaves
              ' its Info field unset, and column 77 sets at most one of the two Info2 texts.
              If myLine.Substring(74, 1) = "I" Then obj.Info1 = "Domestic payment"
              If myLine.Substring(77, 1) = "I" Then obj.Info2 = "Cash Pool internal transfer"
              If myLine.Substring(77, 1) = "E" Then obj.Info2 = "Cash Pool external transfer"
              If myLine.Substring(78, 1) = "N" Then obj.Info3 = "Ordinary payment"
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "DR01"
              Dim obj As New clsNORDEA_DR01
              obj.OrderedAmount = myLine.Substring(22, 13)
              obj.ExchangeRate = myLine.Substring(35, 9)
              obj.CurrencyOrderedAmount = myLine.Substring(44, 3)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "BA00"
              Dim obj As New clsNORDEA_BA00
              obj.SendersOwnNotes = myLine.Substring(4, 18)
              obj.OwnReference = myLine.Substring(31, 35)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "BE01"
              Dim obj As New clsNORDEA_BE01
              ' In this layout BE01 also carries the beneficiary account and a plain-text payment
              ' type, which the POR_CBP parser does not read.
              obj.BeneficiaryAccount = myLine.Substring(4, 18)
              obj.BeneficiaryName = myLine.Substring(22, 35)
              obj.CountryCode = myLine.Substring(57, 3)
              obj.PaymentTypePlainText = myLine.Substring(60, 17)
              obj.Adjust()
              gNORDEA.Add(obj)

              ' Empty names are excluded, and the key check prevents a duplicate-key exception
              ' when the same beneficiary appears in several payments.
              If obj.BeneficiaryName <> "" AndAlso Not beneficiaryNames.Contains(obj.BeneficiaryName) Then
                beneficiaryNames.Add(obj.BeneficiaryName, obj.BeneficiaryName)
              End If
            Case "CNDB"
              Dim obj As New clsNORDEA_CNDB
              obj.Reference = myLine.Substring(4, 35)
              obj.DebitInvoiceAmount = myLine.Substring(39, 13)
              obj.OwnReference = myLine.Substring(52, 28)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "CNKR"
              Dim obj As New clsNORDEA_CNKR
              obj.Reference = myLine.Substring(4, 35)
              obj.CreditInvoiceAmount = myLine.Substring(39, 13)
              obj.OwnReference = myLine.Substring(52, 28)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "MT01"
              Dim obj As New clsNORDEA_MT01
              obj.NumberOfPayments = myLine.Substring(4, 7)
              obj.TotalAmount = myLine.Substring(11, 15)
              obj.Adjust()
              gNORDEA.Add(obj)
          End Select
        End If
      Loop

      Dim myNewFileName = IO.Path.GetFileName(Data(2))

      Dim myRow As DataRow
      myRow = NordeaData.NewRow()
      myRow.Item("Company") = Data(4)
      myRow.Item("Reference") = myNewFileName
      myRow.Item("Created") = modPaymentAnalyze.PA_CREATED
      myRow.Item("ExtraType") = "DA1_DP"
      myRow.Item("ReportFile") = Data(6)
      LogMessage(" • creating HTML report ...", eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
      ' The DA1_DP report builder runs after parsing completes, and its zipped HTML is stored in
      ' LastReportData.
      myRow.Item("LastReportData") = Zip(FROM_NORDEA_CreateReportHtml_DA1_DP)

      Dim strQuickSelect As String = ""
      ' The QuickSelect string is built as in the POR_CBP import, with ]:[ after every name in
      ' first-seen order.
      For Each aName As String In beneficiaryNames
        strQuickSelect = strQuickSelect & aName & "]:["
      Next
      myRow.Item("QuickSelect") = strQuickSelect

      ' Reaching this point means parsing and report creation succeeded; otherwise Catch returns
      ' False without adding the row or the table.
      NordeaData.Rows.Add(myRow)
      gRecordDataSet.Tables.Add(NordeaData)

      FROM_NORDEA_Proces_DA1_DP = True
    Catch ex As Exception
      LogMessage(">>> ERROR in FROM_NORDEA_Proces_DA1_DP: " & ex.Message, eError, True)
      FROM_NORDEA_Proces_DA1_DP = False
    Finally
      ' The reader is closed in Finally, so a parse error does not leave the input file open.
      If myIN IsNot Nothing Then
        myIN.Close()
        myIN.Dispose()
      End If
    End Try
  End Function

End Module
