' Reads a fixed-width payment file line by line and turns each known four-character record code
' into a typed record object, which is adjusted and appended in file order to the shared gNORDEA
' collection. Beneficiary names from BE01 records are also gathered, without duplicates, into a
' quick-select list. After the whole file is read, one summary row holding the company, file name,
' a compressed HTML report and the joined quick-select text goes into NordeaData, and that table
' is attached to gRecordDataSet. Any exception is logged and gives False, and the reader is closed
' either way.
Imports System.Globalization
Imports pluginTools.modCommon
Partial Module modPaymentAnalyze_NORDEA

  Private Function FROM_NORDEA_Proces_DA1_CBP(ByVal Data() As String) As Boolean

    Try

      LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

      NORDEA_InitTables(Data(3)) ' 0=unikt, 1=PReport, 2=Filename, 3=Komplett filnamn, 4=Company, 5=Created
      ' A new collection for each import keeps records from an earlier file out of this one.
      gNORDEA = New Collection

      Dim QuickSelect As Collection = New Collection
      myIN = New IO.StreamReader(Data(2), System.Text.Encoding.Default)

      Do Until myIN.EndOfStream()
        ' Padding to 80 characters lets the fixed Substring offsets below read short lines without
        ' throwing, e.g. MH10 reads Substring(72, 8) and CNDB reads Substring(52, 28), both ending
        ' at position 80.
        myLine = myIN.ReadLine.PadRight(80, " ")
        If myLine.Trim <> "" Then

          If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 4) & " " & myLine, LogMessageEnum.eWarning, True)

          ' Lines whose first four characters match no case are skipped without logging.
          Select Case myLine.Substring(0, 4)
            Case "MH01"
              Dim obj As New clsNORDEA_MH01
              obj.DEBADV = myLine.Substring(4, 6)
              obj.PaymentSendersCorporateIdNumber = myLine.Substring(12, 10)
              obj.SendersAccountNumber = myLine.Substring(26, 10)
              ' ParseExact throws on anything other than eight digits forming a valid yyyyMMdd
              ' date, which aborts the whole import through the Catch.
              obj.BookingDate = Date.ParseExact(myLine.Substring(36, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
              obj.CurrencyPocketSendersAccount = myLine.Substring(65, 3)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "MH10"
              Dim obj As New clsNORDEA_MH10
              obj.DEBADV = myLine.Substring(4, 6)
              obj.SendersCorporateIdNumber = myLine.Substring(12, 10)
              obj.SendersAccountNumber = myLine.Substring(34, 35)
              obj.CurrencyPocketSendersAccount = myLine.Substring(69, 3)
              obj.BookingDate = Date.ParseExact(myLine.Substring(72, 8), "yyyyMMdd", DateTimeFormatInfo.InvariantInfo)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "DR00"
              Dim obj As New clsNORDEA_DR00
              obj.DebitedAmount = myLine.Substring(22, 13)
              obj.BankInternalReference = myLine.Substring(35, 32)
              obj.PaymentMethod = myLine.Substring(69, 1)
              obj.TransferPurpose = myLine.Substring(71, 3)
              obj.Charges = myLine.Substring(75, 1)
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
            Case "BE00"
              Dim obj As New clsNORDEA_BE00
              obj.PaymentMethod = myLine.Substring(22, 3)
              obj.BIC = myLine.Substring(25, 11)
              obj.BeneficiaryAccount = myLine.Substring(45, 35)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "BE01"
              Dim obj As New clsNORDEA_BE01
              obj.BeneficiaryName = myLine.Substring(22, 35)
              obj.CountryCode = myLine.Substring(57, 3)
              obj.Adjust()
              gNORDEA.Add(obj)
              ' Fyll i snabbva¬ljaren
              If obj.BeneficiaryName <> "" Then
                ' Collection.Add throws if the key already exists, so the Contains check keeps
                ' each name once. With names A, B, A only A and B are stored, in first-seen order.
                If Not QuickSelect.Contains(obj.BeneficiaryName) Then
                  QuickSelect.Add(obj.BeneficiaryName, obj.BeneficiaryName)
                End If
              End If
            Case "IB01"
              Dim obj As New clsNORDEA_IB01
              obj.BIC = myLine.Substring(7, 11)
              obj.BeneficiaryBankName = myLine.Substring(27, 35)
              obj.BankCode = myLine.Substring(62, 15)
              obj.Adjust()
              gNORDEA.Add(obj)
            Case "IB02"
              Dim obj As New clsNORDEA_IB02
              obj.AddressReceivingBank1 = myLine.Substring(4, 34)
              obj.AddressReceivingBank2 = myLine.Substring(38, 34)
              obj.CountryCode = myLine.Substring(72, 2)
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
            Case "MT01"
              Dim obj As New clsNORDEA_MT01
              obj.NumberOfPayments = myLine.Substring(4, 7) ' angivet i antal betalningar
              obj.TotalAmount = myLine.Substring(11, 15) '4dec
              obj.Adjust()
              gNORDEA.Add(obj)

          End Select
        End If
      Loop
      ' Only the name part of the path is stored as the reference, e.g. a full path ending in
      ' \in\pay.txt gives pay.txt.
      Dim FName = System.IO.Path.GetFileName(Data(2))

      Dim Row As System.Data.DataRow
      Row = NordeaData.NewRow
      Row.Item("Company") = Data(4)
      Row.Item("Reference") = FName
      Row.Item("Created") = PA_CREATED
      Row.Item("ExtraType") = "DA1_CBP"
      Row.Item("ReportFile") = Data(6)
      LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
      ' The report is built only after every line has been read, and its HTML is zipped before it
      ' is stored in the row.
      Row.Item("LastReportData") = Zip(FROM_NORDEA_CreateReportHtml_DA1_CBP)

      ' Every name is followed by the separator, so A and B give "A]:[B]:[", and no BE01 names
      ' give an empty string.
      Dim QuickText As String = ""
      For Each quick As String In QuickSelect
        QuickText &= quick & "]:["
      Next
      Row.Item("QuickSelect") = QuickText

      NordeaData.Rows.Add(Row)
      ' DataSet.Tables.Add throws if the table already belongs to a DataSet, and the Catch turns
      ' that into a False result.
      gRecordDataSet.Tables.Add(NordeaData)

      Return True

    Catch ex As Exception
      ' The error is always logged, whatever the AutoLog setting, and the function then falls
      ' through to Return False.
      LogMessage(">>> ERROR in FROM_NORDEA_Proces_DA1_CBP: " & ex.Message, LogMessageEnum.eError, True)
    Finally
      ' Runs on both success and failure, so the shared myIN reader is closed before the function
      ' returns.
      If myIN IsNot Nothing Then
        myIN.Close()
        myIN.Dispose()
      End If
    End Try

    Return False

  End Function
End Module
