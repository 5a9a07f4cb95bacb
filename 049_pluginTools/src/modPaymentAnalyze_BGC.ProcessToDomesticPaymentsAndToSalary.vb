' Reads fixed-width 80-column BGC text files line by line. Each recognised two-character record
' code becomes a clsBGC_TK object, which is Adjusted and appended to the shared gBGC list. Each
' file then gets one summary row in BGCdata, holding a zipped HTML report.
' BGC_Proces_To_Domestic_Payments also fills BGCfns for 14 records that follow a flagged 13
' record, while BGC_Proces_To_Salary handles only the 01, 35 and 09 codes. Both take the input
' path in Data(2), the BGC_InitTables argument in Data(3), the company in Data(4) and the report
' file in Data(6), and both share the module-level reader myIN and line buffer myLine.
Option Strict Off
Option Explicit On

Imports System.IO
Imports pluginTools.modCommon
Imports pluginTools.modPaymentAnalyze

Partial Module modPaymentAnalyze_BGC

	''' <summary>
	''' Returns True once the file is parsed and both tables are attached to gRecordDataSet. The
	''' order matters: tables are initialised first, then every line is read, then the report is
	''' built.
	''' </summary>
	Friend Function BGC_Proces_To_Domestic_Payments(ByVal Data As String()) As Boolean

		Try

			LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			' Runs before any row is created from BGCfns or BGCdata, both of which are used
			' further down.
			Call BGC_InitTables(Data(3))

			LogMessage(" • importing...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			Dim mFilenavn As String = System.IO.Path.GetFileName(Data(2))

			' Loaded once per file, before any record is parsed; the salary import does not call
			' it.
			Call LoadBGCerrorCodes()

			Dim oQuickSelect As Collection
			oQuickSelect = New Collection

			Dim sActiveGiroNumber As String
			Dim pCreationDate As DateTime

			' State carried between records: pCreationDate and sActiveGiroNumber come from the
			' latest 11 record, and bFNS is raised by a 13 record whose isFNS is set and cleared
			' by the next 14 record.
			Dim bFNS As Boolean
			Dim pNewRow As DataRow

			sActiveGiroNumber = ""

			bFNS = False

			myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

			Dim TKCode As String

			Do While Not myIN.EndOfStream()
				myLine = myIN.ReadLine()
				' Padding to 80 columns lets every fixed Substring below run on short lines: a
				' 60-character line gives blanks for columns 60 to 79 instead of throwing. Longer
				' lines are kept as they are.
				myLine = myLine.PadRight(80, " ")

				' Blank lines are skipped, and any code not listed in the Select Case is ignored
				' without a message.
				If myLine.Trim() <> "" Then

					If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

					TKCode = myLine.Substring(0, 2)
					Select Case TKCode

						Case "11" ' ========================================
							Dim cTK11 As New clsBGC_TK11

							cTK11.SendersGiroNumber = myLine.Substring(2, 10)
							' Dates are yyMMdd and are parsed with the invariant culture only when
							' non-blank, so a blank field leaves the property at its default. A
							' malformed value throws and ends the whole import with False.
							If myLine.Substring(12, 6).Trim <> "" Then cTK11.SendersCreationDate = DateTime.ParseExact(myLine.Substring(12, 6), "yyMMdd", System.Globalization.CultureInfo.InvariantCulture)
							cTK11.Product = myLine.Substring(18, 22)
							If myLine.Substring(40, 6).Trim <> "" Then cTK11.PaymentDate = DateTime.ParseExact(myLine.Substring(40, 6), "yyMMdd", System.Globalization.CultureInfo.InvariantCulture)
							cTK11.CurrencyCode = myLine.Substring(59, 3)

							cTK11.Adjust()

							' pCreationDate feeds both the BGCfns rows and the summary row's
							' PaymentDate. Without any 11 record it stays at DateTime's default
							' value.
							pCreationDate = cTK11.SendersCreationDate
							sActiveGiroNumber = cTK11.SendersGiroNumber
							gBGC.Add(cTK11)

						Case "12" ' ========================================
							Dim cTK12 As New clsBGC_TK12

							cTK12.Information = myLine.Substring(2, 50)
							cTK12.EndDate = myLine.Substring(52, 6)

							cTK12.Adjust()
							gBGC.Add(cTK12)

						Case "13" ' ========================================
							Dim cTK13 As New clsBGC_TK13

							cTK13.HeadersForPayment = myLine.Substring(2, 25)
							cTK13.HeaderForNetAmount = myLine.Substring(27, 12)

							cTK13.Adjust()
							gBGC.Add(cTK13)

							' The flag is only switched on here; the 14 record that consumes it
							' switches it off.
							If cTK13.isFNS Then bFNS = True

						Case "14" ' ========================================
							Dim cTK14 As New clsBGC_TK14

							cTK14.PayeeCreditTransferNumber = myLine.Substring(2, 10)
							cTK14.InvoiceNumber = myLine.Substring(12, 25)
							cTK14.Amount = myLine.Substring(37, 12)
							cTK14.PaymentDate = myLine.Substring(49, 6)
							cTK14.InformationToSender = myLine.Substring(60, 20)

							cTK14.Adjust()
							gBGC.Add(cTK14)

							' CREATE REPORT ---
							If bFNS Then

								' Only the first 14 record after a flagged 13 record produces a
								' BGCfns row, because the flag and the active giro number are both
								' reset below. A later flagged 13 record with no fresh 11 record
								' therefore yields an empty FromBankaccount.
								pNewRow = BGCfns.NewRow
								pNewRow.Item("Reference") = mFilenavn
								pNewRow.Item("Created") = PA_CREATED
								pNewRow.Item("Company") = Data(4)
								pNewRow.Item("CreationDate") = pCreationDate

								pNewRow.Item("FromBankaccount") = sActiveGiroNumber
								pNewRow.Item("ToBankaccount") = cTK14.PayeeCreditTransferNumber
								pNewRow.Item("Amount") = cTK14.Amount
								' Takes eight characters from position 2 of the adjusted
								' InformationToSender and strips leading zeros. For a field
								' starting AB00012345, the slice is 00012345 and RemittId becomes
								' 12345; an all-zero slice gives an empty string.
								pNewRow.Item("RemittId") = cTK14.InformationToSender.Substring(2, 8).TrimStart("0")

								BGCfns.Rows.Add(pNewRow)

								bFNS = False
								sActiveGiroNumber = ""
							End If

						Case "15" ' ========================================
							Dim cTK15 As New clsBGC_TK15

							cTK15 = New clsBGC_TK15

							cTK15.PayeeCreditTransferNumber = myLine.Substring(2, 10)
							cTK15.InvoiceNumber = myLine.Substring(12, 25)
							cTK15.DeductionAmount = myLine.Substring(37, 12)
							cTK15.DeductionDate = myLine.Substring(49, 6)
							cTK15.Information = myLine.Substring(60, 20)

							cTK15.Adjust()
							gBGC.Add(cTK15)

						Case "16" ' ========================================
							Dim cTK16 As New clsBGC_TK16

							cTK16.PayeeCreditTransferNumber = myLine.Substring(2, 10)
							cTK16.InvoiceNumber = myLine.Substring(12, 25)
							cTK16.Amount = myLine.Substring(37, 12)
							cTK16.FinalMonitoringDate = myLine.Substring(49, 6)
							cTK16.StatusCode = myLine.Substring(55, 1)
							cTK16.SenderInformation = myLine.Substring(60, 20)

							cTK16.Adjust()
							gBGC.Add(cTK16)

						Case "17" ' ========================================
							Dim cTK17 As New clsBGC_TK17

							cTK17.PayeeCreditTransferNumber = myLine.Substring(2, 10)
							cTK17.InvoiceNumber = myLine.Substring(12, 25)
							cTK17.Amount = myLine.Substring(37, 12)
							cTK17.FinalMonitoringDate = myLine.Substring(49, 6)
							cTK17.StatusCode = myLine.Substring(55, 1)
							cTK17.SenderInformation = myLine.Substring(60, 20)

							cTK17.Adjust()
							gBGC.Add(cTK17)

						Case "25" ' ========================================
							Dim cTK25 As New clsBGC_TK25

							cTK25.PayeeCreditTransferNumber = myLine.Substring(2, 10)
							cTK25.Information = myLine.Substring(12, 50)

							cTK25.Adjust()
							gBGC.Add(cTK25)

						Case "26" ' ========================================
							Dim cTK26 As New clsBGC_TK26

							' Records 26, 27 and 40 read the payee number from column 6 with width
							' 6, unlike the 10-wide field at column 2 in records 14 to 17.
							cTK26.PayeeCreditTransferNumber = myLine.Substring(6, 6)
							cTK26.PayeeName = myLine.Substring(12, 35)
							cTK26.ExtraInformation = myLine.Substring(47, 33)

							cTK26.Adjust()

							' Each distinct payee name is kept once, with the name as its own key.
							' Collection keys compare without regard to case, so names that differ
							' only in case count as one entry.
							If Not oQuickSelect.Contains(cTK26.PayeeName) Then oQuickSelect.Add(cTK26.PayeeName, cTK26.PayeeName)

							gBGC.Add(cTK26)

						Case "27" ' ========================================
							Dim cTK27 As New clsBGC_TK27

							cTK27.PayeeCreditTransferNumber = myLine.Substring(6, 6)
							cTK27.PayeeAddress = myLine.Substring(12, 35)
							cTK27.PayeePostalCode = myLine.Substring(47, 5)
							cTK27.PayeeTown = myLine.Substring(52, 20)

							cTK27.Adjust()
							gBGC.Add(cTK27)

						Case "40" ' ========================================
							Dim cTK40 As New clsBGC_TK40

							cTK40.PayeeCreditTransferNumber = myLine.Substring(6, 6)
							cTK40.PayeeClearingNumber = myLine.Substring(12, 4)
							cTK40.PayeeAccountNumber = myLine.Substring(16, 12)
							cTK40.PaymentIdentification = myLine.Substring(28, 12)
							cTK40.CodeForSalary = myLine.Substring(40, 1)

							cTK40.Adjust()
							gBGC.Add(cTK40)

						Case "54" ' ========================================
							Dim cTK54 As New clsBGC_TK54

							cTK54.PayeePlusGiroNumber = myLine.Substring(2, 10)
							cTK54.InvoiceNumber = myLine.Substring(12, 25)
							cTK54.Amount = myLine.Substring(37, 12)
							cTK54.PaymentDate = myLine.Substring(49, 6)
							cTK54.Information = myLine.Substring(60, 20)

							cTK54.Adjust()
							gBGC.Add(cTK54)

						Case "65" ' ========================================
							Dim cTK65 As New clsBGC_TK65

							cTK65.PayeePlusGiroNumber = myLine.Substring(2, 10)
							cTK65.Information = myLine.Substring(12, 35)

							cTK65.Adjust()
							gBGC.Add(cTK65)

						Case "LB" ' ========================================
							Dim cTKLB As New clsBGC_TKLB

							cTKLB.AmendmentCode = myLine.Substring(2, 2)
							cTKLB.SendersCustomerNumber = myLine.Substring(4, 6)
							cTKLB.SendersBankgiroNumber = myLine.Substring(10, 10)
							cTKLB.PayeeBankNumber = myLine.Substring(20, 10)

							If myLine.Substring(30, 6).Trim <> "" Then cTKLB.SpecifiedDate = DateTime.ParseExact(myLine.Substring(30, 6), "yyMMdd", System.Globalization.CultureInfo.InvariantCulture)

							If myLine.Substring(36, 6).Trim <> "" Then cTKLB.NewDate = DateTime.ParseExact(myLine.Substring(36, 6), "yyMMdd", System.Globalization.CultureInfo.InvariantCulture)

							cTKLB.Amount = myLine.Substring(42, 12)
							' Columns 54 to 65 of this record are not read.
							cTKLB.CodeForPlusGiroNumber = myLine.Substring(66, 5)
							cTKLB.Currency = myLine.Substring(71, 3)

							cTKLB.Adjust()
							gBGC.Add(cTKLB)

						Case "29" ' ========================================
							Dim cTK29 As New clsBGC_TK29

							cTK29.SendersBankgiroNumber = myLine.Substring(2, 10)
							cTK29.NumberOfPaymentRecords = myLine.Substring(12, 8)
							cTK29.TotalAmount = myLine.Substring(20, 12)
							cTK29.NegativeTotalAmount = myLine.Substring(32, 1)

							cTK29.Adjust()
							gBGC.Add(cTK29)

					End Select
				End If
			Loop

			' ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
			'   C R E A T E   R E P O R T S
			' ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

			Dim pNewDataRow As DataRow = BGCdata.NewRow

			pNewDataRow.Item("Company") = Data(4)
			pNewDataRow.Item("Reference") = mFilenavn
			pNewDataRow.Item("Created") = PA_CREATED
			pNewDataRow.Item("ExtraType") = "DOMESTIC PAYMENTS"

			' Because pCreationDate is overwritten by each 11 record, the summary uses the last
			' one seen in the file.
			pNewDataRow.Item("PaymentDate") = pCreationDate
			pNewDataRow.Item("ReportFile") = Data(6)

			LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			' Built only after the whole file has been parsed, then compressed with Zip before
			' being stored in the row.
			pNewDataRow.Item("LastReportData") = Zip(BGC_CreateReportHtml_To_Domestic_Payments())

			Dim quickSelectString As String = ""
			' Names are joined in insertion order, each followed by ]:[, so names A and B give
			' A]:[B]:[. With no 26 record the value stays empty.
			For Each vValue As String In oQuickSelect
				quickSelectString &= vValue & "]:["
			Next

			pNewDataRow.Item("QuickSelect") = quickSelectString

			BGCdata.Rows.Add(pNewDataRow)

			LogMessage(" • processing data ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			' Both tables join the shared data set only after the summary row is added. Any
			' exception here, as elsewhere in the Try, is logged and turns the result into False.
			gRecordDataSet.Tables.Add(BGCdata)
			gRecordDataSet.Tables.Add(BGCfns)

			Return True


		Catch excep As Exception
			LogMessage(">>> ERROR in BGC_Proces_To_Domestic_Payments: " & excep.Message, LogMessageEnum.eError, True)
		Finally
			' Runs on success and on failure, so the module-level reader is closed whichever way
			' the Try ends.
			If myIN IsNot Nothing Then
				myIN.Close()
				myIN.Dispose()
			End If
		End Try

		' Reached only after the Catch block has logged an error.
		Return False

	End Function

	''' <summary>
	''' Follows the same three phases as the domestic import, but for the 01, 35 and 09 record
	''' codes. It loads no error codes, creates no BGCfns rows and sets no PaymentDate on the
	''' summary row.
	''' </summary>
	Friend Function BGC_Proces_To_Salary(ByVal Data As String()) As Boolean

		Try

			LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			Call BGC_InitTables(Data(3))

			LogMessage(" • importing...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			Dim mFilenavn As String = System.IO.Path.GetFileName(Data(2))

			Dim oQuickSelect As Collection
			oQuickSelect = New Collection

			myIN = New StreamReader(Data(2), System.Text.Encoding.Default)

			Dim TKCode As String

			Do While Not myIN.EndOfStream()
				myLine = myIN.ReadLine()
				myLine = myLine.PadRight(80, " ")

				If myLine.Trim() <> "" Then

					If MAINDEBUG Then LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)

					TKCode = myLine.Substring(0, 2)
					Select Case TKCode

						Case "01" ' ========================================
							Dim cTK01 As New clsBGC_TK01

							' Unlike the creation date of an 11 record, this date is stored only
							' on the record object and not carried into the summary row.
							If myLine.Substring(2, 6).Trim <> "" Then cTK01.SendersCreationDate = DateTime.ParseExact(myLine.Substring(2, 6), "yyMMdd", System.Globalization.CultureInfo.InvariantCulture)
							cTK01.Product = myLine.Substring(10, 3)
							cTK01.CurrencyCode = myLine.Substring(59, 3)
							cTK01.SendersCustomerNumber = myLine.Substring(62, 6)
							cTK01.SendersBankgiroNumber = myLine.Substring(68, 10)

							cTK01.Adjust()
							gBGC.Add(cTK01)

						Case "35" ' ========================================
							Dim cTK35 As New clsBGC_TK35

							' SalaryPayDay stays as raw six-character text; in this function only
							' the 01 and 09 dates are parsed.
							cTK35.SalaryPayDay = myLine.Substring(2, 6)
							cTK35.PayeesAccountNumber = myLine.Substring(12, 16)
							cTK35.Amount = myLine.Substring(28, 12)
							cTK35.EmploymentDetails = myLine.Substring(58, 10)
							cTK35.PaymentIdentification = myLine.Substring(68, 12)

							cTK35.Adjust()
							gBGC.Add(cTK35)

						Case "09" ' ========================================
							Dim cTK09 As New clsBGC_TK09

							' Same blank-check-then-ParseExact rule as the other dates: a
							' malformed value throws and the import returns False.
							If myLine.Substring(2, 6).Trim <> "" Then cTK09.SendersCreationDate = DateTime.ParseExact(myLine.Substring(2, 6), "yyMMdd", System.Globalization.CultureInfo.InvariantCulture)
							cTK09.TotalAmount = myLine.Substring(28, 12)
							cTK09.NumberOfPaymentRecords = myLine.Substring(40, 6)

							cTK09.Adjust()
							gBGC.Add(cTK09)

					End Select
				End If
			Loop

			' ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
			'   C R E A T E   R E P O R T S
			' ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

			Dim pNewDataRow As DataRow = BGCdata.NewRow

			pNewDataRow.Item("Company") = Data(4)
			pNewDataRow.Item("Reference") = mFilenavn
			pNewDataRow.Item("Created") = PA_CREATED
			pNewDataRow.Item("ExtraType") = "SALARY"

			' The summary row has no PaymentDate column set, unlike the domestic summary.
			pNewDataRow.Item("ReportFile") = Data(6)

			LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			pNewDataRow.Item("LastReportData") = Zip(BGC_CreateReportHtml_To_Salary())

			Dim quickSelectString As String = ""
			For Each vValue As String In oQuickSelect
				quickSelectString &= vValue & "]:["
			Next

			pNewDataRow.Item("QuickSelect") = quickSelectString

			BGCdata.Rows.Add(pNewDataRow)

			LogMessage(" • processing data ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			gRecordDataSet.Tables.Add(BGCdata)
			' BGCfns is attached here even though this function adds no rows to it.
			gRecordDataSet.Tables.Add(BGCfns)

			Return True


		Catch excep As Exception
			LogMessage(">>> ERROR in BGC_Proces_To_Salary: " & excep.Message, LogMessageEnum.eError, True)
		Finally
			' Closes the shared reader whether parsing succeeded or threw.
			If myIN IsNot Nothing Then
				myIN.Close()
				myIN.Dispose()
			End If
		End Try

		' Reached only after the Catch block has logged an error.
		Return False

	End Function

End Module
