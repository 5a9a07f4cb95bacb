Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Web.UI

Partial Module modPaymentAnalyze_BGC

	Private Function BGC_CreateReportHtml_Payments() As String

		' ----------------------------------------------------------------------
		' DESCRIPTION: This function will create an HTML formatted output of
		'  the BGC payment records in gBGC
		' ----------------------------------------------------------------------
		Dim i As Integer
		Dim htmlTable As System.Web.UI.HtmlControls.HtmlTable

		Dim oStream As System.IO.StringWriter
		Dim oWriter As System.Web.UI.HtmlTextWriter
		Dim sBgcNumber As String
		Dim sDuplicateFindString As String
		Dim sPaymentDate As String

		Try

			' Start structuring some HTML export into htmlTable with one row
			' and with 1 Cells; Setup table;
			i = 5
			htmlTable = New System.Web.UI.HtmlControls.HtmlTable
			sBgcNumber = ""
			sDuplicateFindString = "::"
			htmlTable.Attributes.Add("cellpadding", "0")
			htmlTable.Attributes.Add("cellspacing", "0")
			htmlTable.Attributes.Add("width", "100%")

			htmlTable.Rows.Add(ReportTableAddRow(i, 1, "<a name='top'></a>", "pa_report_header"))


			sPaymentDate = ""

			For Each o As Object In gBGC
				'Added HTML
				If TypeOf o Is clsBGC_TK11 Then

					' Header table
					htmlTable.Rows.Add(ReportTableAddRow(i, 1, "Introduction", "pa_report_header"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Senders Giro Number: " & CType(o, clsBGC_TK11).SendersGiroNumber.PadLeft(10, "0"), "pa_report_entry"))

					If DateDiff(DateInterval.Year, CType(o, clsBGC_TK11).SendersCreationDate, Now) < 50 Then
						htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Creation Date: " & CType(o, clsBGC_TK11).SendersCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
					Else
						htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Creation Date: ", "pa_report_entry"))
					End If


					If DateDiff(DateInterval.Year, CType(o, clsBGC_TK11).PaymentDate, Now) < 50 Then
						htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Payment Date: " & CType(o, clsBGC_TK11).PaymentDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
						sPaymentDate = CType(o, clsBGC_TK11).PaymentDate.ToString("yyyy-MM-dd") 'Certain TK15 have no date
					Else
						htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Payment Date: ", "pa_report_entry"))
						sPaymentDate = ""
					End If

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Product: " & CType(o, clsBGC_TK11).Product, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Currency Code: " & CType(o, clsBGC_TK11).CurrencyCode, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK26 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Name record", "pa_report_section"))

					If sDuplicateFindString.Contains("::" & StringReverse(CType(o, clsBGC_TK26).PayeeName) & "::") = False Then
						htmlTable.Rows.Add(ReportTableAddRow(i, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(o, clsBGC_TK26).PayeeName)) & "'></a>Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsBGC_TK26).PayeeName), "pa_report_entry"))
						sDuplicateFindString = sDuplicateFindString & StringReverse(CType(o, clsBGC_TK26).PayeeName) & "::"
					Else
						htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(o, clsBGC_TK26).PayeeName), "pa_report_entry"))
					End If

					sBgcNumber = CType(o, clsBGC_TK26).PayeeCreditTransferNumber.PadLeft(10, "0")
					If CType(o, clsBGC_TK26).ExtraInformation.Trim <> "" Then
						sBgcNumber = sBgcNumber & " (" & CType(o, clsBGC_TK26).ExtraInformation.Trim & ")"
					End If
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Bankgiro Number: " & sBgcNumber, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK14_FROM Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Payment record", "pa_report_section"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Bankgiro Number: " & CType(o, clsBGC_TK14_FROM).PayeeCreditTransferNumber.PadLeft(10, "0"), "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK14_FROM).InvoiceNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Amount: " & CType(o, clsBGC_TK14_FROM).Amount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payment Date: " & sPaymentDate, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payment Type Code: " & CType(o, clsBGC_TK14_FROM).PaymentTypeCode, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Referenced Bankgiro Number: " & CType(o, clsBGC_TK14_FROM).ReferencedBankgiroNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Information To Sender: " & CType(o, clsBGC_TK14_FROM).InformationToSender, "pa_report_entry"))
					If bIncludeRemittId Then
						If CType(o, clsBGC_TK14_FROM).InformationToSender.Length >= 10 Then
							htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Remitt Id: " & CType(o, clsBGC_TK14_FROM).InformationToSender.Substring(2, 8), "pa_report_entry"))
						End If
					End If

				ElseIf TypeOf o Is clsBGC_TK25 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Information: " & CType(o, clsBGC_TK25).Information, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK54 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Payment record for plusgiro number", "pa_report_section"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's PlusGiro Number: " & CType(o, clsBGC_TK54).PayeePlusGiroNumber.PadLeft(10, "0"), "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK54).InvoiceNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Amount: " & CType(o, clsBGC_TK54).Amount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payment Date: " & CType(o, clsBGC_TK54).PaymentDate, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Information to Sender: " & CType(o, clsBGC_TK54).Information, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK65 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Information: " & CType(o, clsBGC_TK65).Information, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK15_FROM Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Deduction record", "pa_report_section"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK15_FROM).InvoiceNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Deduction Amount: " & CType(o, clsBGC_TK15_FROM).DeductionAmount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Deduction Date: " & sPaymentDate, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payment Type Code: " & CType(o, clsBGC_TK15_FROM).PaymentTypeCode, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Referenced Bankgiro Number: " & CType(o, clsBGC_TK15_FROM).ReferencedBankgiroNumber, "pa_report_entry"))

					If CType(o, clsBGC_TK15_FROM).Information.Trim <> "" Then
						htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Information: " & CType(o, clsBGC_TK15_FROM).Information.Trim, "pa_report_entry"))
					End If

				ElseIf TypeOf o Is clsBGC_TK16 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Credit invoice record with monitoring", "pa_report_section"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK16).InvoiceNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Amount: " & CType(o, clsBGC_TK16).Amount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Final Monitoring Date: " & CType(o, clsBGC_TK16).FinalMonitoringDate, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK20 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Bankgiro or Credit Transfer Number: " & CType(o, clsBGC_TK20).PayeeCreditTransferNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Credit Invoice Processing Date: " & CType(o, clsBGC_TK20).CreditInvoiceProcessingDate, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Original Amount: " & CType(o, clsBGC_TK20).OriginalAmount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Remainder Still Monitored: " & CType(o, clsBGC_TK20).Remainder, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK21 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Bankgiro or Credit Transfer Number: " & CType(o, clsBGC_TK21).PayeeCreditTransferNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Deduction Date of First Deduction: " & CType(o, clsBGC_TK21).DeductionDateOfFirstDeduction, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Amount Deducted in First Deduction: " & CType(o, clsBGC_TK21).AmountDeductedInFirstDeduction, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Deduction Date of Second Deduction: " & CType(o, clsBGC_TK21).DeductionDateOfSecondDeduction, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Amount Deducted in Second Deduction: " & CType(o, clsBGC_TK21).AmountDeductedInSecondDeduction, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Deduction Date of Third Deduction: " & CType(o, clsBGC_TK21).DeductionDateOfThirdDeduction, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Amount Deducted in Third Deduction: " & CType(o, clsBGC_TK21).AmountDeductedInThirdDeduction, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK17 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Credit invoice record with monitoring of entire amount", "pa_report_section"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "OCR/Invoice Number: " & CType(o, clsBGC_TK17).InvoiceNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Amount: " & CType(o, clsBGC_TK17).Amount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Final Monitoring Date: " & CType(o, clsBGC_TK17).FinalMonitoringDate, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK40 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Account number record", "pa_report_section"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Credit Transfer Number: " & CType(o, clsBGC_TK40).PayeeCreditTransferNumber.PadLeft(10, "0"), "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Clearing Number: " & CType(o, clsBGC_TK40).PayeeClearingNumber, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Account Number: " & CType(o, clsBGC_TK40).PayeeAccountNumber.PadLeft(10, "0"), "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payment Identification: " & CType(o, clsBGC_TK40).PaymentIdentification, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Code For Salary: " & CType(o, clsBGC_TK40).CodeForSalary, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK27 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Address: " & CType(o, clsBGC_TK27).PayeeAddress, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Postal Code: " & CType(o, clsBGC_TK27).PayeePostalCode, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 3, "Payee's Town: " & CType(o, clsBGC_TK27).PayeeTown, "pa_report_entry"))

				ElseIf TypeOf o Is clsBGC_TK29 Then

					htmlTable.Rows.Add(ReportTableAddRow(i, 1, "Total Amount", "pa_report_section"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Number of Payment Records: " & CType(o, clsBGC_TK29).NumberOfPaymentRecords, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Total Amount: " & CType(o, clsBGC_TK29).TotalAmount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 2, "Negative Total Amount: " & CType(o, clsBGC_TK29).NegativeTotalAmount, "pa_report_entry"))
					htmlTable.Rows.Add(ReportTableAddRow(i, 1, "&nbsp;", "pa_report_entry"))


				End If

			Next o

			htmlTable.Rows.Add(ReportTableAddRow(i, 1, "<a name='bottom'></a>", "pa_report_entry"))
			oStream = New StringWriter()
			oWriter = New System.Web.UI.HtmlTextWriter(oStream)
			htmlTable.RenderControl(oWriter)

			BGC_CreateReportHtml_Payments = oStream.ToString

		Catch ex As Exception
			LogMessage(">>> ERROR in BGC_CreateReportHtml_Payments: " & ex.Message, LogMessageEnum.eError, True)
			BGC_CreateReportHtml_Payments = ""
		End Try

	End Function
End Module
