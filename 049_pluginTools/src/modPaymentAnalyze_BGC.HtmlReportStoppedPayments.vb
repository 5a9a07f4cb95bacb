Option Strict Off
Option Explicit On

Imports System.Web.UI

Partial Module modPaymentAnalyze_BGC


  Private bIncludePelnerexId As Boolean

  Private Function BGC_CreateReportHtml_Stopped_Payments() As String

    Try

      ' New 20151006, try to get rid in on detailed level
      ' Reverse first, before adding ::
      Const cnNumberOfColumnsInTable As Integer = 5

      Dim oTable As HtmlControls.HtmlTable = New HtmlControls.HtmlTable
      Dim nBGNumber As String = ""
      Dim sPayeeNamesListReversed As String = "::"

      oTable.Attributes.Add("cellpadding", "0")
      oTable.Attributes.Add("cellspacing", "0")
      oTable.Attributes.Add("width", "100%")

      oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 1, "<a name='top'></a>", "pa_report_header"))
      ' Visa rubriker och summarader via vår oTable-template
      '
      For Each bgcObject In gBGC

        If TypeOf bgcObject Is clsBGCSP_TK11 Then
          ' Intro
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 1, "Introduction", "pa_report_header"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Senders Giro Number: " & CType(bgcObject, clsBGCSP_TK11).SendersGiroNumber.PadLeft(10, "0"), "pa_report_entry"))
          If DateDiff(DateInterval.Year, CType(bgcObject, clsBGCSP_TK11).BankgiroCreationDate, Now) < 50 Then
            oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Bankgiro Creation Date: " & CType(bgcObject, clsBGCSP_TK11).BankgiroCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
          Else
            oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Bankgiro Creation Date: ", "pa_report_entry"))
          End If
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Product: " & CType(bgcObject, clsBGCSP_TK11).Product, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Report Code: " & CType(bgcObject, clsBGCSP_TK11).ReportCode, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Currency Code: " & CType(bgcObject, clsBGCSP_TK11).CurrencyCode, "pa_report_entry"))


        ElseIf TypeOf bgcObject Is clsBGC_TK12 Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "End Date: " & CType(bgcObject, clsBGC_TK12).EndDate, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Information: " & CType(bgcObject, clsBGC_TK12).Information, "pa_report_entry"))

        ElseIf TypeOf bgcObject Is clsBGC_TK14_FROM Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Stopped payment record", "pa_report_section"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Bankgiro Number: " & CType(bgcObject, clsBGC_TK14_FROM).PayeeCreditTransferNumber.PadLeft(10, "0"), "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "OCR/Invoice Number: " & CType(bgcObject, clsBGC_TK14_FROM).InvoiceNumber, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Amount: " & CType(bgcObject, clsBGC_TK14_FROM).Amount, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payment Type Code: " & CType(bgcObject, clsBGC_TK14_FROM).PaymentTypeCode, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Referenced Bankgiro Number: " & CType(bgcObject, clsBGC_TK14_FROM).ReferencedBankgiroNumber, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Information To Sender: " & CType(bgcObject, clsBGC_TK14_FROM).InformationToSender, "pa_report_entry"))
          If bIncludePelnerexId Then
            If CType(bgcObject, clsBGC_TK14_FROM).InformationToSender.Length >= 10 Then
              ' Provate Pelnerex, added 20131015
              oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Pelnerex Id: " & CType(bgcObject, clsBGC_TK14_FROM).InformationToSender.Substring(2, 8), "pa_report_entry"))
            End If
          End If

        ElseIf TypeOf bgcObject Is clsBGC_TK15_FROM Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Stopped deduction record", "pa_report_section"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "OCR/Invoice Number: " & CType(bgcObject, clsBGC_TK15_FROM).InvoiceNumber, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Deduction Amount: " & CType(bgcObject, clsBGC_TK15_FROM).DeductionAmount, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payment Type Code: " & CType(bgcObject, clsBGC_TK15_FROM).PaymentTypeCode, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Referenced Bankgiro Number: " & CType(bgcObject, clsBGC_TK15_FROM).ReferencedBankgiroNumber, "pa_report_entry"))
          '  20151201 if Information blank, do not add
          If CType(bgcObject, clsBGC_TK15_FROM).Information.Trim <> "" Then
            oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Information: " & CType(bgcObject, clsBGC_TK15_FROM).Information.Trim, "pa_report_entry"))
          End If


        ElseIf TypeOf bgcObject Is clsBGC_TK16 Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Stopped credit invoice record with monitoring", "pa_report_section"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "OCR/Invoice Number: " & CType(bgcObject, clsBGC_TK16).InvoiceNumber, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Amount: " & CType(bgcObject, clsBGC_TK16).Amount, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Final Monitoring Date: " & CType(bgcObject, clsBGC_TK16).FinalMonitoringDate, "pa_report_entry"))

        ElseIf TypeOf bgcObject Is clsBGC_TK17 Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Stopped credit invoice record with monitoring of entire amount", "pa_report_section"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "OCR/Invoice Number: " & CType(bgcObject, clsBGC_TK17).InvoiceNumber, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Amount: " & CType(bgcObject, clsBGC_TK17).Amount, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Final Monitoring Date: " & CType(bgcObject, clsBGC_TK17).FinalMonitoringDate, "pa_report_entry"))

        ElseIf TypeOf bgcObject Is clsBGC_TK25 Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Information: " & CType(bgcObject, clsBGC_TK25).Information, "pa_report_entry"))


        ElseIf TypeOf bgcObject Is clsBGC_TK26 Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Name record", "pa_report_section"))
          ' 20140318 PayeeNames
          If Not sPayeeNamesListReversed.Contains("::" & StringReverse(CType(bgcObject, clsBGC_TK26).PayeeName) & "::") Then
            oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(bgcObject, clsBGC_TK26).PayeeName)) & "'></a>Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(bgcObject, clsBGC_TK26).PayeeName), "pa_report_entry"))
            sPayeeNamesListReversed = sPayeeNamesListReversed & StringReverse(CType(bgcObject, clsBGC_TK26).PayeeName) & "::"
          Else
            oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(bgcObject, clsBGC_TK26).PayeeName), "pa_report_entry"))
          End If

          nBGNumber = CType(bgcObject, clsBGC_TK26).PayeeCreditTransferNumber.PadLeft(10, "0")
          If CType(bgcObject, clsBGC_TK26).ExtraInformation.Trim <> "" Then
            nBGNumber &= " (" & CType(bgcObject, clsBGC_TK26).ExtraInformation.Trim & ")"
          End If
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Bankgiro Number: " & nBGNumber, "pa_report_entry"))


        ElseIf TypeOf bgcObject Is clsBGC_TK27 Then
          ' Address-oblocket
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Address: " & CType(bgcObject, clsBGC_TK27).PayeeAddress, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Postal Code: " & CType(bgcObject, clsBGC_TK27).PayeePostalCode, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Town: " & CType(bgcObject, clsBGC_TK27).PayeeTown, "pa_report_entry"))

        ElseIf TypeOf bgcObject Is clsBGC_TK40 Then

          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Stopped account number record", "pa_report_section"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Credit Transfer Number: " & CType(bgcObject, clsBGC_TK40).PayeeCreditTransferNumber.PadLeft(10, "0"), "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Clearing Number: " & CType(bgcObject, clsBGC_TK40).PayeeClearingNumber, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's Account Number: " & CType(bgcObject, clsBGC_TK40).PayeeAccountNumber.PadLeft(10, "0"), "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payment Identification: " & CType(bgcObject, clsBGC_TK40).PaymentIdentification, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Code For Salary: " & CType(bgcObject, clsBGC_TK40).CodeForSalary, "pa_report_entry"))


        ElseIf TypeOf bgcObject Is clsBGC_TK49 Then

          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Error: " & CType(bgcObject, clsBGC_TK49).ErrorDescription & " (" & CType(bgcObject, clsBGC_TK49).AlphabeticalErrorCode & CType(bgcObject, clsBGC_TK49).NumericErrorCode & ")", "pa_report_entry"))
          If CType(bgcObject, clsBGC_TK49).Comment <> "" Then
            oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Error comment: " & CType(bgcObject, clsBGC_TK49).Comment, "pa_report_entry"))
          End If


        ElseIf TypeOf bgcObject Is clsBGC_TK54 Then

          ' Stopped payment record for plusgiro number
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Stopped payment record for plusgiro number", "pa_report_section"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payee's PlusGiro Number: " & CType(bgcObject, clsBGC_TK54).PayeePlusGiroNumber.PadLeft(10, "0"), "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "OCR/Invoice Number: " & CType(bgcObject, clsBGC_TK54).InvoiceNumber, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Amount: " & CType(bgcObject, clsBGC_TK54).Amount, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Payment Date: " & CType(bgcObject, clsBGC_TK54).PaymentDate, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Information to Sender: " & CType(bgcObject, clsBGC_TK54).Information, "pa_report_entry"))


        ElseIf TypeOf bgcObject Is clsBGC_TK65 Then
          ' Only error entries
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 3, "Information: " & CType(bgcObject, clsBGC_TK65).Information, "pa_report_entry"))

        ElseIf TypeOf bgcObject Is clsBGCSP_TK29 Then
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 1, "Total Amount", "pa_report_section"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 2, "Number of Stopped Payment Records: " & CType(bgcObject, clsBGCSP_TK29).NumberOfPaymentRecords, "pa_report_entry"))
          oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 1, "&nbsp;", "pa_report_entry"))
        End If


      Next

      oTable.Rows.Add(ReportTableAddRow(cnNumberOfColumnsInTable, 1, "<a name='bottom'></a>", "pa_report_entry"))

      Dim stringWriter As New System.IO.StringWriter()
      Dim htmlWriter As New HtmlTextWriter(stringWriter)
      oTable.RenderControl(htmlWriter)

      Return stringWriter.ToString

    Catch ex As Exception
      LogMessage(">>> ERROR in BGC_CreateReportHtml_Stopped_Payments: " & ex.Message, LogMessageEnum.eError, True)
    End Try

    Return ""

  End Function

End Module
