Imports System.IO
Imports System.Web
Imports pluginTools.modCommon
Imports pluginTools.modPaymentAnalyze
Imports System.IO.Path

Partial Module modPaymentAnalyze_SUS
    Private Function TO_SUS_CreateReportHtml() As String
        Try

            Dim mintColumns As Integer = 5

            Dim lobjTable As New System.Web.UI.HtmlControls.HtmlTable
            lobjTable.Attributes.Add("cellpadding", "0")
            lobjTable.Attributes.Add("cellspacing", "0")
            lobjTable.Attributes.Add("width", "100%")

            'skapa rubrikrad
            Dim n As String = "::"

            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 1, "<a name='top'></a>", "pa_report_header"))
            For Each obj As Object In gToSUS
                If TypeOf obj Is clsSUS_05 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 1, "Opening Item", "pa_report_header"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Agreement number: " & CType(obj, clsSUS_05).AgreementNo, "pa_report_entry"))

                    If DateDiff(DateInterval.Year, CType(obj, clsSUS_05).PaymentDate, Now) < 50 Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Payment date: " & CType(obj, clsSUS_05).PaymentDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Payment date: ", "pa_report_entry"))
                    End If

                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Agreement number feedback: " & CType(obj, clsSUS_05).AgreementNoFeedback, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Corporate identity number: " & CType(obj, clsSUS_05).CorporateIdNo, "pa_report_entry"))

                ElseIf TypeOf obj Is clsSUS_10 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Different Sender's Address", "pa_report_section"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Name Unit: " & CType(obj, clsSUS_10).NameUnit, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Name Department: " & CType(obj, clsSUS_10).NameDept, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Delivery Address: " & CType(obj, clsSUS_10).DeliveryAddress, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Place Name: " & CType(obj, clsSUS_10).PlaceName, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Postcode: " & CType(obj, clsSUS_10).Postcode, "pa_report_entry"))

                ElseIf TypeOf obj Is clsSUS_15 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "General Information", "pa_report_section"))
                    If CType(obj, clsSUS_15).LineNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_15).LineNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_15).TextLines <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text: " & CType(obj, clsSUS_15).TextLines, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_20 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Unique Sender's Address", "pa_report_section"))
                    If CType(obj, clsSUS_20).DistributionCode1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Distribution code-1: " & CType(obj, clsSUS_20).DistributionCode1, "pa_report_entry"))
                    End If
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Name of unit: " & CType(obj, clsSUS_20).NameUnit, "pa_report_entry"))
                    If CType(obj, clsSUS_20).NameDept <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Name of department: " & CType(obj, clsSUS_20).NameDept, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_20).DeliveryAddress <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Delivery address: " & CType(obj, clsSUS_20).DeliveryAddress, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_20).PlaceName <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Place name: " & CType(obj, clsSUS_20).PlaceName, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_20).Postcode <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Postcode: " & CType(obj, clsSUS_20).Postcode, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_21 Then
                    If CType(obj, clsSUS_21).DistributionCode1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Distribution code-1: " & CType(obj, clsSUS_21).DistributionCode1, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_21).TelephoneNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Telephone number: " & CType(obj, clsSUS_21).TelephoneNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_21).MediaSpecCopy <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Media spec copy: " & CType(obj, clsSUS_21).MediaSpecCopy, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_22 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Recipients for Unemployment Cards", "pa_report_section"))
                    If CType(obj, clsSUS_22).DistributionCode1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Distribution code-1: " & CType(obj, clsSUS_22).DistributionCode1, "pa_report_entry"))
                    End If

                    If CType(obj, clsSUS_22).Name <> "" Then
                        If Not n.Contains("::" & StringReverse(CType(obj, clsSUS_22).Name) & "::") Then
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(obj, clsSUS_22).Name)) & "'></a>Name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_22).Name), "pa_report_entry"))
                            n &= StringReverse(CType(obj, clsSUS_22).Name) & "::"
                        Else
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_22).Name), "pa_report_entry"))
                        End If
                    End If

                    If CType(obj, clsSUS_22).COaddress <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "C/O address: " & CType(obj, clsSUS_22).COaddress, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_22).DeliveryAddress <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Delivery Address: " & CType(obj, clsSUS_22).DeliveryAddress, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_22).PlaceName <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Place name: " & CType(obj, clsSUS_22).PlaceName, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_22).Postcode <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Postcode: " & CType(obj, clsSUS_22).Postcode, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_25 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Information on Notifications per Administration", "pa_report_section"))
                    If CType(obj, clsSUS_25).DistributionCode1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Distribution code-1: " & CType(obj, clsSUS_25).DistributionCode1, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_25).LineNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_25).LineNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_25).TextLines <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text: " & CType(obj, clsSUS_25).TextLines, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_30 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Payment Item", "pa_report_section"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID of payment: " & CType(obj, clsSUS_30).IDpayment, "pa_report_entry"))
                    If CType(obj, clsSUS_30).DistributionCode1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Distribution code-1: " & CType(obj, clsSUS_30).DistributionCode1, "pa_report_entry"))
                    End If
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Payment method: " & CType(obj, clsSUS_30).PaymentMethod, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Client number: " & CType(obj, clsSUS_30).ClientNumber, "pa_report_entry"))
                    If CType(obj, clsSUS_30).ClientName <> "" Then
                        If Not n.Contains("::" & StringReverse(CType(obj, clsSUS_30).ClientName) & "::") Then
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(obj, clsSUS_30).ClientName)) & "'></a>Client name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_30).ClientName), "pa_report_entry"))
                            n &= StringReverse(CType(obj, clsSUS_30).ClientName) & "::"
                        Else
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Client name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_30).ClientName), "pa_report_entry"))
                        End If
                    End If

                    If CType(obj, clsSUS_30).Infoline <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Info line: " & CType(obj, clsSUS_30).Infoline, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_30).CodeAbsence <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Code absence: " & CType(obj, clsSUS_30).CodeAbsence, "pa_report_entry"))
                    End If
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Type of payment: " & CType(obj, clsSUS_30).TypePayment, "pa_report_entry"))
                    If CType(obj, clsSUS_30).ClearingNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Clearing number: " & CType(obj, clsSUS_30).ClearingNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_30).AccountNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Account number: " & CType(obj, clsSUS_30).AccountNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_30).CodeAccount <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Code account: " & CType(obj, clsSUS_30).CodeAccount, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_30).NoInsert <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Number of inserts: " & CType(obj, clsSUS_30).NoInsert, "pa_report_entry"))
                    End If
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Amount paid: " & CType(obj, clsSUS_30).AmountPaid, "pa_report_entry"))
                    If CType(obj, clsSUS_30).AmountDeduction <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Amount deduction: " & CType(obj, clsSUS_30).AmountDeduction, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_30).DistributionCode2 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Distribution code-2: " & CType(obj, clsSUS_30).DistributionCode2, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_30).IDinsert <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID insert: " & CType(obj, clsSUS_30).IDinsert, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_31 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "International Payment Item", "pa_report_section"))
                    If CType(obj, clsSUS_31).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_31).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_31).DistributionCode1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Distribution code-1: " & CType(obj, clsSUS_31).DistributionCode1, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_31).PaymentMethod <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Payment method: " & CType(obj, clsSUS_31).PaymentMethod, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_31).ClientNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Client number: " & CType(obj, clsSUS_31).ClientNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_31).ClientName <> "" Then
                        If Not n.Contains("::" & StringReverse(CType(obj, clsSUS_31).ClientName) & "::") Then
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(obj, clsSUS_31).ClientName)) & "'></a>Client name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_31).ClientName), "pa_report_entry"))
                            n &= StringReverse(CType(obj, clsSUS_31).ClientName) & "::"
                        Else
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Client name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_31).ClientName), "pa_report_entry"))
                        End If
                    End If
                    If CType(obj, clsSUS_31).TypeAccount <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Type account: " & CType(obj, clsSUS_31).TypeAccount, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_31).AccountNoInt <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Account no int: " & CType(obj, clsSUS_31).AccountNoInt, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_31).BIC <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "BIC: " & CType(obj, clsSUS_31).BIC, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_33 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Correction Item", "pa_report_section"))
                    If CType(obj, clsSUS_33).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_33).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_33).CodeAdjustment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Code adjustment: " & CType(obj, clsSUS_33).CodeAdjustment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_33).ClientNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Client number: " & CType(obj, clsSUS_33).ClientNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_33).TextCorr <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text correction: " & CType(obj, clsSUS_33).TextCorr, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_33).CorrectionAmountPaid <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Correction of amount paid: " & CType(obj, clsSUS_33).CorrectionAmountPaid, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_33).CorrectionAmountDeduction <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Correction of deduction amount: " & CType(obj, clsSUS_33).CorrectionAmountDeduction, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_36 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Notification Item", "pa_report_section"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID of payment: " & CType(obj, clsSUS_36).IDpayment, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Delivery address: " & CType(obj, clsSUS_36).DeliveryAddress, "pa_report_entry"))
                    If CType(obj, clsSUS_36).COaddress <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "C/O address: " & CType(obj, clsSUS_36).COaddress, "pa_report_entry"))
                    End If
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Place name: " & CType(obj, clsSUS_36).PlaceName, "pa_report_entry"))

                    If CType(obj, clsSUS_36).Postcode <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Postcode: " & CType(obj, clsSUS_36).Postcode, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_37 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Extended Notification Item", "pa_report_section"))
                    If CType(obj, clsSUS_37).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_37).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_37).ContinuationAddress <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Continuation address: " & CType(obj, clsSUS_37).ContinuationAddress, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_41 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "International Address Notification Item", "pa_report_section"))
                    If CType(obj, clsSUS_41).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_41).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_41).CountryName <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Country name: " & CType(obj, clsSUS_41).CountryName, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_41).IntAddress <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "International address: " & CType(obj, clsSUS_41).IntAddress, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_41).IntPlaceName <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "International place name: " & CType(obj, clsSUS_41).IntPlaceName, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_41).IntPostcode <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "International postcode: " & CType(obj, clsSUS_41).IntPostcode, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_42 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "International Address Extended Notification Item", "pa_report_section"))
                    If CType(obj, clsSUS_42).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_42).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_42).COaddress <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "C/O address: " & CType(obj, clsSUS_42).COaddress, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_42).AddressContd <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Continuation address: " & CType(obj, clsSUS_42).AddressContd, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_43 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Unemployment Card", "pa_report_section"))
                    If CType(obj, clsSUS_43).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_43).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).IDunemploymentCard <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Unemployment card identity: " & CType(obj, clsSUS_43).IDunemploymentCard, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).YearWeek1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Year and week for period 1: " & CType(obj, clsSUS_43).YearWeek1, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).YearWeek2 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Year and week for period 2: " & CType(obj, clsSUS_43).YearWeek2, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).Period1 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Period 1: " & CType(obj, clsSUS_43).Period1, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).Period2 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Period 2: " & CType(obj, clsSUS_43).Period2, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).PrintSupplierID <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Print supplier ID: " & CType(obj, clsSUS_43).PrintSupplierID, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).LayoutID <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Layout ID: " & CType(obj, clsSUS_43).LayoutID, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_43).CashDeskNo <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Cash desk number: " & CType(obj, clsSUS_43).CashDeskNo, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_54 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Page Header and Page Footer for Salary Specification", "pa_report_section"))
                    If CType(obj, clsSUS_54).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_54).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_54).LineNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_54).LineNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_54).TextFixedLine <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text: " & CType(obj, clsSUS_54).TextFixedLine, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_55 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Salary Specification Lines", "pa_report_section"))
                    If CType(obj, clsSUS_55).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_55).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_55).LineNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_55).LineNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_55).TextLine <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text: " & CType(obj, clsSUS_55).TextLine, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_55).Amount <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Amount: " & CType(obj, clsSUS_55).Amount, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_55).Sign <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Sign: " & CType(obj, clsSUS_55).Sign, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_60 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Recipient-specific Information", "pa_report_section"))
                    If CType(obj, clsSUS_60).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_60).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_60).LineNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_60).LineNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_60).TextLine <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text: " & CType(obj, clsSUS_60).TextLine, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_65 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Different Notification Text", "pa_report_section"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID of payment: " & CType(obj, clsSUS_65).IDpayment, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_65).LineNumber, "pa_report_entry"))
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text: " & CType(obj, clsSUS_65).Text, "pa_report_entry"))
                    If CType(obj, clsSUS_65).Text2 <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Optional text: " & CType(obj, clsSUS_65).Text2, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_66 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "OCR for Bankgiro and PlusGiro", "pa_report_section"))
                    If CType(obj, clsSUS_66).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_66).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_66).LineNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_66).LineNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_66).Reference <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Reference: " & CType(obj, clsSUS_66).Reference, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_70 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Text Lines In Letter", "pa_report_section"))
                    If CType(obj, clsSUS_70).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_70).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_70).LineNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Line number: " & CType(obj, clsSUS_70).LineNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_70).TextLine <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Text: " & CType(obj, clsSUS_70).TextLine, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_73 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Reporting of Account Details", "pa_report_section"))
                    If CType(obj, clsSUS_73).IDpayment <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "ID payment: " & CType(obj, clsSUS_73).IDpayment, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).FunctionCode <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Function code: " & CType(obj, clsSUS_73).FunctionCode, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).ClientNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Client number: " & CType(obj, clsSUS_73).ClientNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).Prefix <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Prefix: " & CType(obj, clsSUS_73).Prefix, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).ClearingNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Clearing number: " & CType(obj, clsSUS_73).ClearingNumber, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).AccountNumber <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Account number: " & CType(obj, clsSUS_73).AccountNumber, "pa_report_entry"))
                    End If

                    If CType(obj, clsSUS_73).PaymentType <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Payment type: " & CType(obj, clsSUS_73).PaymentType, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).CodeFeedback <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Code feedback: " & CType(obj, clsSUS_73).CodeFeedback, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).TypeAccount <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Type account: " & CType(obj, clsSUS_73).TypeAccount, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).AccountNoInt <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Account no int: " & CType(obj, clsSUS_73).AccountNoInt, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).BIC <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "BIC: " & CType(obj, clsSUS_73).BIC, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_73).ClientName <> "" Then
                        If Not n.Contains("::" & StringReverse(CType(obj, clsSUS_73).ClientName) & "::") Then
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "<a name='" & System.Web.HttpUtility.HtmlEncode(StringReverse(CType(obj, clsSUS_73).ClientName)) & "'></a>Client name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_73).ClientName), "pa_report_entry"))
                            n &= StringReverse(CType(obj, clsSUS_73).ClientName) & "::"
                        Else
                            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Client name: " & System.Web.HttpUtility.HtmlEncode(CType(obj, clsSUS_73).ClientName), "pa_report_entry"))
                        End If
                    End If


                ElseIf TypeOf obj Is clsSUS_75 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Information Communication", "pa_report_section"))

                    If CType(obj, clsSUS_75).AMSinfo <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Information: " & CType(obj, clsSUS_75).AMSinfo, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_76 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Information Communication", "pa_report_section"))

                    If CType(obj, clsSUS_76).DestinationCode <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Destination code: " & CType(obj, clsSUS_76).DestinationCode, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_76).Info <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Information: " & CType(obj, clsSUS_76).Info, "pa_report_entry"))
                    End If

                ElseIf TypeOf obj Is clsSUS_80 Then
                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 2, "Closing Total Item", "pa_report_section"))
                    If CType(obj, clsSUS_80).TotalPaid <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Total paid: " & CType(obj, clsSUS_80).TotalPaid, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_80).TotalCorrPlus <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Total corr plus: " & CType(obj, clsSUS_80).TotalCorrPlus, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_80).TotalCorrMinus <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Total corr minus: " & CType(obj, clsSUS_80).TotalCorrMinus, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_80).TotalDeductions <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Total deductions: " & CType(obj, clsSUS_80).TotalDeductions, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_80).TotalDeductionCorrPlus <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Total deductions corr plus: " & CType(obj, clsSUS_80).TotalDeductionCorrPlus, "pa_report_entry"))
                    End If
                    If CType(obj, clsSUS_80).TotalDeductionCorrMinus <> "" Then
                        lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 3, "Total deductions corr minus: " & CType(obj, clsSUS_80).TotalDeductionCorrMinus, "pa_report_entry"))
                    End If

                    lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 1, "&nbsp", ""))
                End If

            Next

            lobjTable.Rows.Add(ReportTableAddRow(mintColumns, 1, "<a name='bottom'></a>", "pa_report_entry"))

            Dim lobjStringWriter As StringWriter = New StringWriter
            Dim lobjHtmlTextWriter As System.Web.UI.HtmlTextWriter = New System.Web.UI.HtmlTextWriter(lobjStringWriter)
            lobjTable.RenderControl(lobjHtmlTextWriter)
            Return lobjStringWriter.ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in TO_SUS_CreateReportHtml: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function


End Module
