Imports System.Data.SqlClient
Imports System.Web.UI.HtmlControls

Partial Module modPaymentAnalyze_BGC

#Region "REPORT"

  Private Function BGC_CreateReportHtml_To_International_Payments() As String
    Try
      Dim intTotalCols As Integer = 5
      Dim objTable As HtmlTable = New HtmlTable
      Dim strPayeeNameAlreadySeen As String = "::"

      objTable.Attributes.Add("cellpadding", "0")
      objTable.Attributes.Add("cellspacing", "0")
      objTable.Attributes.Add("width", "100%")

      objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "<a name='top'></a>", "pa_report_header"))

      For Each cel As Object In gBGC

        If TypeOf cel Is clsBGCIP_TK0 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "Opening Record", "pa_report_header"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Senders Bankgiro Number: " & CType(cel, clsBGCIP_TK0).SendersBankgiroNumber.PadLeft(10, "0"c), "pa_report_entry"))
          If DateDiff(DateInterval.Year, CType(cel, clsBGCIP_TK0).SendersCreationDate, Now) < 50 Then
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Creation Date: " & CType(cel, clsBGCIP_TK0).SendersCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
          Else
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Creation Date: ", "pa_report_entry"))
          End If
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Name: " & CType(cel, clsBGCIP_TK0).SendersName, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Address: " & CType(cel, clsBGCIP_TK0).SendersAddress, "pa_report_entry"))
          If DateDiff(DateInterval.Year, CType(cel, clsBGCIP_TK0).PaymentDate, Now) < 50 Then
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Payment Date: " & CType(cel, clsBGCIP_TK0).PaymentDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
          Else
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Payment Date: ", "pa_report_entry"))
          End If
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Layout Code: " & CType(cel, clsBGCIP_TK0).LayoutCode, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGCIP_TK2 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Name Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee Or Supplier Number: " & CType(cel, clsBGCIP_TK2).PayeeOrSupplierNumber, "pa_report_entry"))
          If Not strPayeeNameAlreadySeen.Contains("::" & StringReverse(CType(cel, clsBGCIP_TK2).PayeeName1) & "::") Then
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(cel, clsBGCIP_TK2).PayeeName1)) & "'></a>Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(cel, clsBGCIP_TK2).PayeeName1), "pa_report_entry"))
            strPayeeNameAlreadySeen = strPayeeNameAlreadySeen & StringReverse(CType(cel, clsBGCIP_TK2).PayeeName1) & "::"
          Else
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(cel, clsBGCIP_TK2).PayeeName1), "pa_report_entry"))
          End If
          If Not strPayeeNameAlreadySeen.Contains("::" & StringReverse(CType(cel, clsBGCIP_TK2).PayeeName2) & "::") Then
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(cel, clsBGCIP_TK2).PayeeName2)) & "'></a>Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(cel, clsBGCIP_TK2).PayeeName2), "pa_report_entry"))
            strPayeeNameAlreadySeen = strPayeeNameAlreadySeen & StringReverse(CType(cel, clsBGCIP_TK2).PayeeName2) & "::"
          Else
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee's Name: " & System.Web.HttpUtility.HtmlEncode(CType(cel, clsBGCIP_TK2).PayeeName2), "pa_report_entry"))
          End If

        ElseIf TypeOf cel Is clsBGCIP_TK3 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Address Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee Or Supplier Number: " & CType(cel, clsBGCIP_TK3).PayeeOrSupplierNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee's Street Address: " & CType(cel, clsBGCIP_TK3).PayeeStreetAddress, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee's Town And Country: " & CType(cel, clsBGCIP_TK3).PayeeTownAndCountry, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Riksbank's Country Code: " & CType(cel, clsBGCIP_TK3).RiksbanksCountryCode, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Code For Cost Debiting: " & CType(cel, clsBGCIP_TK3).CodeForCostDebiting, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Code For Means of Payment: " & CType(cel, clsBGCIP_TK3).CodeForMeansOfPayment, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Code For Payment Method: " & CType(cel, clsBGCIP_TK3).CodeForPaymentMethod, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGCIP_TK4 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Bank Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee Or Supplier Number: " & CType(cel, clsBGCIP_TK4).PayeeOrSupplierNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Identification: " & CType(cel, clsBGCIP_TK4).Identification1, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Identification: " & CType(cel, clsBGCIP_TK4).Identification2, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Identification: " & CType(cel, clsBGCIP_TK4).Identification3, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGCIP_TK5 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Credit Invoice Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee Or Supplier Number: " & CType(cel, clsBGCIP_TK5).PayeeOrSupplierNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payment's Specification: " & CType(cel, clsBGCIP_TK5).PaymentsSpecification, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Customer Amount: " & CType(cel, clsBGCIP_TK5).CustomerAmount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Forex Account or Futures Agreement Number: " & CType(cel, clsBGCIP_TK5).ForexAccount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Currency Code: " & CType(cel, clsBGCIP_TK5).CurrencyCode, "pa_report_entry"))
          If DateDiff(DateInterval.Year, CType(cel, clsBGCIP_TK5).FinalMonitoringDate, Now) < 50 Then
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Final Monitoring Date: " & CType(cel, clsBGCIP_TK5).FinalMonitoringDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
          Else
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Final Monitoring Date: ", "pa_report_entry"))
          End If
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Code: " & CType(cel, clsBGCIP_TK5).Code, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Invoice Amount: " & CType(cel, clsBGCIP_TK5).InvoiceAmount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Riksbank's Identification Code: " & CType(cel, clsBGCIP_TK5).RiksbanksIdentificationCode, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGCIP_TK6 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Payment/Deduction Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee Or Supplier Number: " & CType(cel, clsBGCIP_TK6).PayeeOrSupplierNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payment's Specification: " & CType(cel, clsBGCIP_TK6).PaymentsSpecification, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Customer Amount: " & CType(cel, clsBGCIP_TK6).CustomerAmount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Forex Account or Futures Agreement Number: " & CType(cel, clsBGCIP_TK6).ForexAccount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Currency Code: " & CType(cel, clsBGCIP_TK6).CurrencyCode, "pa_report_entry"))
          If DateDiff(DateInterval.Year, CType(cel, clsBGCIP_TK6).PaymentDate, Now) < 50 Then
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Payment Date: " & CType(cel, clsBGCIP_TK6).PaymentDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
          Else
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Payment Date: ", "pa_report_entry"))
          End If
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Code: " & CType(cel, clsBGCIP_TK6).Code, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Invoice Amount: " & CType(cel, clsBGCIP_TK6).InvoiceAmount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Riksbank's Identification Code: " & CType(cel, clsBGCIP_TK6).RiksbanksIdentificationCode, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGCIP_TK7 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Riksbank Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee Or Supplier Number: " & CType(cel, clsBGCIP_TK7).PayeeOrSupplierNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Riksbank Code: " & CType(cel, clsBGCIP_TK7).RiksbankCode, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGCIP_TK9 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "Total Amount Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Sender's Bankgiro Number: " & CType(cel, clsBGCIP_TK9).SendersBankgiroNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Total Amount: " & CType(cel, clsBGCIP_TK9).TotalAmount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Hash Total (sum of all payee numbers): " & CType(cel, clsBGCIP_TK9).HashTotalPayeeNumbers, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Number of Payment Records: " & CType(cel, clsBGCIP_TK9).NumberOfPaymentRecords, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Hash Total (sum of all invoice amounts in foreign currencies): " & CType(cel, clsBGCIP_TK9).HashTotalInvoiceAmounts, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "&nbsp;", "pa_report_entry"))

        End If
      Next

      objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "<a name='bottom'></a>", "pa_report_entry"))

      Dim textWriter As New System.IO.StringWriter
      Dim htmlWriter As New System.Web.UI.HtmlTextWriter(textWriter)

      objTable.RenderControl(htmlWriter)

      BGC_CreateReportHtml_To_International_Payments = textWriter.ToString()
      Exit Function

    Catch ex As Exception
      LogMessage(">>> ERROR in BGC_CreateReportHtml_To_International_Payments: " & ex.Message, LogMessageEnum.eError, True)
    End Try

    BGC_CreateReportHtml_To_International_Payments = ""
  End Function

  Private Function BGC_CreateReportHtml_To_Salary() As String
    Try
      Dim intTotalCols As Integer = 5
      Dim objTable As HtmlTable = New HtmlTable

      objTable.Attributes.Add("cellpadding", "0")
      objTable.Attributes.Add("cellspacing", "0")
      objTable.Attributes.Add("width", "100%")

      objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "<a name='top'></a>", "pa_report_header"))

      For Each cel As Object In gBGC

        ' For Each row
        If TypeOf cel Is clsBGC_TK01 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "Opening Record", "pa_report_header"))
          If DateDiff(DateInterval.Year, CType(cel, clsBGC_TK01).SendersCreationDate, Now) < 50 Then
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Creation Date: " & CType(cel, clsBGC_TK01).SendersCreationDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
          Else
            objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Creation Date: ", "pa_report_entry"))
          End If
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Product: " & CType(cel, clsBGC_TK01).Product, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Currency Code: " & CType(cel, clsBGC_TK01).CurrencyCode, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Customer Number: " & CType(cel, clsBGC_TK01).SendersCustomerNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Sender's Bankgiro Number: " & CType(cel, clsBGC_TK01).SendersBankgiroNumber, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGC_TK35 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 2, "Payment Record", "pa_report_section"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Salary Payday: " & CType(cel, clsBGC_TK35).SalaryPayDay, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payee's Account Number: " & CType(cel, clsBGC_TK35).PayeesAccountNumber, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Amount: " & CType(cel, clsBGC_TK35).Amount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Employment Details: " & CType(cel, clsBGC_TK35).EmploymentDetails, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Payment Identification: " & CType(cel, clsBGC_TK35).PaymentIdentification, "pa_report_entry"))

        ElseIf TypeOf cel Is clsBGC_TK09 Then
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "Total Amount Record", "pa_report_header"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Total Amount: " & CType(cel, clsBGC_TK09).TotalAmount, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 3, "Number of Payment Records: " & CType(cel, clsBGC_TK09).NumberOfPaymentRecords, "pa_report_entry"))
          objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "&nbsp;", "pa_report_entry"))

        End If

      Next

      objTable.Rows.Add(ReportTableAddRow(intTotalCols, 1, "<a name='bottom'></a>", "pa_report_entry"))

      Dim textWriter As New System.IO.StringWriter
      Dim htmlWriter As New System.Web.UI.HtmlTextWriter(textWriter)

      objTable.RenderControl(htmlWriter)

      BGC_CreateReportHtml_To_Salary = textWriter.ToString()
      Exit Function

    Catch ex As Exception
      LogMessage(">>> ERROR in BGC_CreateReportHtml_To_Salary: " & ex.Message, LogMessageEnum.eError, True)
    End Try

    BGC_CreateReportHtml_To_Salary = ""
  End Function

#End Region

End Module
