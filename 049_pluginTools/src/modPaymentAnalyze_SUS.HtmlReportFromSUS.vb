Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Partial Module modPaymentAnalyze_SUS

    '------------------------------------------------------------------------------
    '   SECTION: FROM_SUS
    '------------------------------------------------------------------------------

    Private Function FROM_SUS_CreateReportHtml() As String

        Try
            Dim num_cols As Integer
            Dim HTML As System.Web.UI.HtmlControls.HtmlTable

            num_cols = 5

            HTML = New System.Web.UI.HtmlControls.HtmlTable()
            HTML.Attributes.Add("cellpadding", "0")
            HTML.Attributes.Add("cellspacing", "0")
            HTML.Attributes.Add("width", "100%")

            Dim ClientList As String
            ClientList = "::"

            HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "<a name='top'></a>", "pa_report_header"))

            For Each FeedbackObject In gFromSUS
                If TypeOf FeedbackObject Is clsSUS_01 Then
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "Feedback of non-redeemed SPU", "pa_report_header"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Agreement number: " & CType(FeedbackObject, clsSUS_01).AgreementNo, "pa_report_entry"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "ID payment: " & CType(FeedbackObject, clsSUS_01).IDpayment, "pa_report_entry"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Amount paid: " & CType(FeedbackObject, clsSUS_01).AmountPaid, "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(FeedbackObject, clsSUS_01).DateRun, Now) < 50 Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date run: " & CType(FeedbackObject, clsSUS_01).DateRun.ToString("yyyy-MM-dd"), "pa_report_entry")) Else HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date run: ", "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(FeedbackObject, clsSUS_01).DatePayment, Now) < 50 Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date payment: " & CType(FeedbackObject, clsSUS_01).DatePayment.ToString("yyyy-MM-dd"), "pa_report_entry")) Else HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date payment: ", "pa_report_entry"))
                    If Not ClientList.Contains("::" & StringReverse(CType(FeedbackObject, clsSUS_01).NameClient) & "::") Then
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "<a name='" & System.Web.HttpUtility.HtmlAttributeEncode(StringReverse(CType(FeedbackObject, clsSUS_01).NameClient)) & "'></a>" & "Name client: " & System.Web.HttpUtility.HtmlEncode(CType(FeedbackObject, clsSUS_01).NameClient), "pa_report_entry"))
                        ClientList = ClientList & StringReverse(CType(FeedbackObject, clsSUS_01).NameClient) & "::"
                    Else
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Name client: " & System.Web.HttpUtility.HtmlEncode(CType(FeedbackObject, clsSUS_01).NameClient), "pa_report_entry"))
                    End If
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Client number: " & CType(FeedbackObject, clsSUS_01).ClientNumber, "pa_report_entry"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Code cause: " & CType(FeedbackObject, clsSUS_01).CodeCause, "pa_report_entry"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "SPU ID: " & CType(FeedbackObject, clsSUS_01).SPU_ID, "pa_report_entry"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Client ID del system: " & CType(FeedbackObject, clsSUS_01).ClientIDdelsystem, "pa_report_entry"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Distribution code-1: " & CType(FeedbackObject, clsSUS_01).DistributionCode1, "pa_report_entry"))
                    HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "&nbsp", ""))
                Else
                    If TypeOf FeedbackObject Is clsSUS_02 Then
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "Feedback of payment", "pa_report_header"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Agreement number: " & CType(FeedbackObject, clsSUS_02).AgreementNo, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "ID payment: " & CType(FeedbackObject, clsSUS_02).IDpayment, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Amount paid: " & CType(FeedbackObject, clsSUS_02).AmountPaid, "pa_report_entry"))
                        If DateDiff(DateInterval.Year, CType(FeedbackObject, clsSUS_02).DateRun, Now) < 50 Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date run: " & CType(FeedbackObject, clsSUS_02).DateRun.ToString("yyyy-MM-dd"), "pa_report_entry")) Else HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date run: ", "pa_report_entry"))
                        If DateDiff(DateInterval.Year, CType(FeedbackObject, clsSUS_02).DatePayment, Now) < 50 Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date payment: " & CType(FeedbackObject, clsSUS_02).DatePayment.ToString("yyyy-MM-dd"), "pa_report_entry")) Else HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date payment: ", "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Payment method: " & CType(FeedbackObject, clsSUS_02).PaymentMethod, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Clear no: " & CType(FeedbackObject, clsSUS_02).ClearNo, "pa_report_entry"))
                        If CType(FeedbackObject, clsSUS_02).CodeAccount.Trim() <> "" Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Code account: " & CType(FeedbackObject, clsSUS_02).CodeAccount, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Payment type: " & CType(FeedbackObject, clsSUS_02).PaymentType, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Bank name: " & CType(FeedbackObject, clsSUS_02).BankName, "pa_report_entry"))
                        If DateDiff(DateInterval.Year, CType(FeedbackObject, clsSUS_02).DateStop, Now) < 50 Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date stop: " & CType(FeedbackObject, clsSUS_02).DateStop.ToString("yyyy-MM-dd"), "pa_report_entry"))
                        If Not ClientList.Contains("::" & StringReverse(CType(FeedbackObject, clsSUS_02).NameClient) & "::") Then
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(FeedbackObject, clsSUS_02).NameClient)) & "'></a>" & "Name client: " & System.Web.HttpUtility.HtmlEncode(CType(FeedbackObject, clsSUS_02).NameClient), "pa_report_entry"))
                            ClientList = ClientList & StringReverse(CType(FeedbackObject, clsSUS_02).NameClient) & "::"
                        Else
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Name client: " & System.Web.HttpUtility.HtmlEncode(CType(FeedbackObject, clsSUS_02).NameClient), "pa_report_entry"))
                        End If
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Client number: " & CType(FeedbackObject, clsSUS_02).ClientNumber, "pa_report_entry"))
                        If CType(FeedbackObject, clsSUS_02).AmountDeduction <> "" Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Amount deduction: " & CType(FeedbackObject, clsSUS_02).AmountDeduction, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Client ID del system: " & CType(FeedbackObject, clsSUS_02).ClientIDdelsystem, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Distribution code-1: " & CType(FeedbackObject, clsSUS_02).DistributionCode1, "pa_report_entry"))
                        HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "&nbsp", ""))
                    Else
                        If TypeOf FeedbackObject Is clsSUS_03 Then
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "Feedback of rejected payment", "pa_report_header"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Agreement number: " & CType(FeedbackObject, clsSUS_03).AgreementNo, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "ID payment: " & CType(FeedbackObject, clsSUS_03).IDpayment, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Amount paid: " & CType(FeedbackObject, clsSUS_03).AmountPaid, "pa_report_entry"))
                            If DateDiff(DateInterval.Year, CType(FeedbackObject, clsSUS_03).DateRun, Now) < 50 Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date run: " & CType(FeedbackObject, clsSUS_03).DateRun.ToString("yyyy-MM-dd"), "pa_report_entry")) Else HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date run: ", "pa_report_entry"))
                            If DateDiff(DateInterval.Year, CType(FeedbackObject, clsSUS_03).DatePayment, Now) < 50 Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date payment: " & CType(FeedbackObject, clsSUS_03).DatePayment.ToString("yyyy-MM-dd"), "pa_report_entry")) Else HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Date payment: ", "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Payment method: " & CType(FeedbackObject, clsSUS_03).PaymentMethod, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Clear no: " & CType(FeedbackObject, clsSUS_03).ClearNo, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Account number: " & CType(FeedbackObject, clsSUS_03).AccountNumber, "pa_report_entry"))
                            If CType(FeedbackObject, clsSUS_03).CodeAccount.Trim() <> "" Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Code account: " & CType(FeedbackObject, clsSUS_03).CodeAccount, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Payment type: " & CType(FeedbackObject, clsSUS_03).PaymentType, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Total received: " & CType(FeedbackObject, clsSUS_03).TotalReceived, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Total paid: " & CType(FeedbackObject, clsSUS_03).TotalPaid, "pa_report_entry"))
                            If Not ClientList.Contains("::" & StringReverse(CType(FeedbackObject, clsSUS_03).NameClient) & "::") Then
                                HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(FeedbackObject, clsSUS_03).NameClient)) & "'></a>" & "Name client: " & System.Web.HttpUtility.HtmlEncode(CType(FeedbackObject, clsSUS_03).NameClient), "pa_report_entry"))
                                ClientList = ClientList & StringReverse(CType(FeedbackObject, clsSUS_03).NameClient) & "::"
                            Else
                                HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Name client: " & System.Web.HttpUtility.HtmlEncode(CType(FeedbackObject, clsSUS_03).NameClient), "pa_report_entry"))
                            End If
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Client number: " & CType(FeedbackObject, clsSUS_03).ClientNumber, "pa_report_entry"))
                            If CType(FeedbackObject, clsSUS_03).AmountDeduction <> "" Then HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Amount deduction: " & CType(FeedbackObject, clsSUS_03).AmountDeduction, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Code adjust: " & CType(FeedbackObject, clsSUS_03).CodeAdjust, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Error code: " & CType(FeedbackObject, clsSUS_03).ErrorCode, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Client ID del system: " & CType(FeedbackObject, clsSUS_03).ClientIDdelsystem, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 2, "Distribution code-1: " & CType(FeedbackObject, clsSUS_03).DistributionCode1, "pa_report_entry"))
                            HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "&nbsp", ""))
                        End If

                    End If

                End If

            Next

            HTML.Rows.Add(ReportTableAddRow(num_cols, 1, "<a name='bottom'></a>", "pa_report_entry"))

            Dim HTMLStringWriter As New System.IO.StringWriter()
            Dim htmlWriter As New HtmlTextWriter(HTMLStringWriter)
            HTML.RenderControl(htmlWriter)

            Return HTMLStringWriter.ToString()

        Catch Ex As Exception
            LogMessage(">>> ERROR in FROM_SUS_CreateReportHtml: " & Ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""

    End Function

End Module
