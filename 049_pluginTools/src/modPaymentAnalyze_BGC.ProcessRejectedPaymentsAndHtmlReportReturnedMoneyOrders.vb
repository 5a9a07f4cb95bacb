' Reads a fixed-width Bankgiro rejected-payments file line by line, turns each record into a typed
' record object chosen by its two-character type code, and appends it to the shared gBGC list.
' After the whole file is read, it adds one overview row to BGCdata: the company, the file name, a
' zipped HTML report and a QuickSelect string of distinct payee names taken from the TK26 records.
' It then attaches BGCdata to gRecordDataSet. BGC_InitTables and LoadBGCerrorCodes run before any
' line is parsed. The second function renders the returned-money-order records in gBGC (TK1, TK2,
' TK3) into an HTML table string.
Option Explicit On

Imports System
Imports System.IO
Imports System.Text
Imports System.Globalization
Partial Module modPaymentAnalyze_BGC

#Region "Rejected Payments"

#Region "Methods"

    ''' <summary>
    ''' Data(2) is the input file path, Data(3) goes to BGC_InitTables, Data(4) is the company and
    ''' Data(6) the report file. Returns True only when parsing, reporting and the dataset insert
    ''' all finish; any exception is logged and gives False.
    ''' </summary>
    Friend Function BGC_Proces_Rejected_Payments(ByVal Data() As String) As Boolean
        Try

            LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' Runs before the loop so that BGCdata is ready for the NewRow call after parsing.
            BGC_InitTables(Data(3))

            LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LoadBGCerrorCodes()
            ' Holds each distinct TK26 payee name, keyed by the name itself, so the QuickSelect
            ' string lists every payee once.
            Dim _Extra As New Collection

            ' The reader is module-level state, so the Finally block can close it on both success
            ' and failure.
            myIN = New StreamReader(Data(2), Encoding.Default)


            Do While myIN.EndOfStream = False
                ' Padding to 80 characters keeps every Substring below in range on short lines.
                ' For example, TK14 reads Substring(60, 20), which ends exactly at 80. Lines
                ' longer than 80 characters are not cut.
                myLine = myIN.ReadLine.PadRight(80)

                ' A blank line is all spaces after padding, so it trims to empty and is skipped
                ' before Substring(0, 2) reads a record type.
                If myLine.Trim = "" Then
                    Continue Do
                End If

                If MAINDEBUG Then
                    LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)
                End If

                ' The first two characters select the record layout. Any type code without a Case
                ' here is read and silently ignored.
                Select Case myLine.Substring(0, 2)
                    Case "11" 'TK11
                        Dim mClass As New clsBGC_TK11
                        mClass.SendersGiroNumber = myLine.Substring(2, 10)
                        ' A blank date field is skipped and the property keeps its default. A
                        ' non-blank but malformed value makes ParseExact throw, which aborts the
                        ' whole file through the Catch.
                        If myLine.Substring(12, 6).Trim <> "" Then
                            ' The yyMMdd pattern gives a two-digit year, which the invariant
                            ' culture's calendar maps to a century; "240115" parses as 15 January
                            ' 2024.
                            mClass.SendersCreationDate = Date.ParseExact(myLine.Substring(12, 6), "yyMMdd", CultureInfo.InvariantCulture)
                        End If
                        mClass.Product = myLine.Substring(18, 22)
                        If myLine.Substring(40, 6).Trim <> "" Then
                            mClass.PaymentDate = Date.ParseExact(myLine.Substring(40, 6), "yyMMdd", CultureInfo.InvariantCulture)
                        End If
                        ' Columns 46 to 58 are not read for this record; the currency code starts
                        ' at column 59.
                        mClass.CurrencyCode = myLine.Substring(59, 3)

                        ' Adjust is called on every record after its raw fields are set and before
                        ' it is stored, so gBGC holds adjusted objects.
                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "12" 'TK12
                        Dim mClass As New clsBGC_TK12
                        mClass.Information = myLine.Substring(2, 50)
                        mClass.EndDate = myLine.Substring(52, 6)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "14" 'TK14
                        Dim mClass As New clsBGC_TK14_FROM
                        mClass.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        mClass.InvoiceNumber = myLine.Substring(12, 25)
                        mClass.Amount = myLine.Substring(37, 12)
                        mClass.PaymentTypeCode = myLine.Substring(49, 1)
                        mClass.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        mClass.InformationToSender = myLine.Substring(60, 20)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "54" 'TK54
                        Dim mClass As New clsBGC_TK54
                        mClass.PayeePlusGiroNumber = myLine.Substring(2, 10)
                        mClass.InvoiceNumber = myLine.Substring(12, 25)
                        mClass.Amount = myLine.Substring(37, 12)
                        mClass.PaymentDate = myLine.Substring(49, 6)
                        mClass.Information = myLine.Substring(60, 20)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "15" 'TK15
                        Dim mClass As New clsBGC_TK15_FROM
                        mClass = New clsBGC_TK15_FROM
                        mClass.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        mClass.InvoiceNumber = myLine.Substring(12, 25)
                        mClass.DeductionAmount = myLine.Substring(37, 12)
                        mClass.PaymentTypeCode = myLine.Substring(49, 1)
                        mClass.ReferencedBankgiroNumber = myLine.Substring(50, 10)
                        mClass.Information = myLine.Substring(60, 20)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "16" 'TK16
                        If MAINDEBUG Then
                            LogMessage("--- [16] " & myLine, LogMessageEnum.eWarning, True)
                        End If
                        Dim mClass As New clsBGC_TK16
                        mClass.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        mClass.InvoiceNumber = myLine.Substring(12, 25)
                        mClass.Amount = myLine.Substring(37, 12)
                        mClass.FinalMonitoringDate = myLine.Substring(49, 6)
                        mClass.StatusCode = myLine.Substring(55, 1)
                        mClass.SenderInformation = myLine.Substring(60, 20)

                        mClass.Adjust()
                        gBGC.Add(mClass)

                    Case "17" 'TK17
                        Dim mClass As New clsBGC_TK17
                        mClass.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        mClass.InvoiceNumber = myLine.Substring(12, 25)
                        mClass.Amount = myLine.Substring(37, 12)
                        mClass.FinalMonitoringDate = myLine.Substring(49, 6)
                        mClass.StatusCode = myLine.Substring(55, 1)
                        mClass.SenderInformation = myLine.Substring(60, 20)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "25" 'TK25
                        Dim mClass As New clsBGC_TK25
                        mClass.PayeeCreditTransferNumber = myLine.Substring(2, 10)
                        mClass.Information = myLine.Substring(12, 50)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "65" 'TK65
                        Dim mClass As New clsBGC_TK65
                        mClass.PayeePlusGiroNumber = myLine.Substring(2, 10)
                        mClass.Information = myLine.Substring(12, 35)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "26" 'TK26
                        Dim mClass As New clsBGC_TK26
                        ' Unlike types 14 to 17 and 25, this layout reads the credit transfer
                        ' number as 6 characters from column 6, not 10 from column 2; TK27 and
                        ' TK40 do the same.
                        mClass.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        mClass.PayeeName = myLine.Substring(12, 35)
                        mClass.ExtraInformation = myLine.Substring(47, 33)

                        mClass.Adjust()
                        ' The name is read after Adjust. Checking Contains first avoids the
                        ' exception Collection.Add throws on a duplicate key; Collection key
                        ' matching ignores case.
                        If _Extra.Contains(mClass.PayeeName) = False Then
                            _Extra.Add(mClass.PayeeName, mClass.PayeeName)
                        End If
                        gBGC.Add(mClass)
                    Case "27" 'TK27
                        Dim mClass As New clsBGC_TK27
                        mClass.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        mClass.PayeeAddress = myLine.Substring(12, 35)
                        mClass.PayeePostalCode = myLine.Substring(47, 5)
                        mClass.PayeeTown = myLine.Substring(52, 20)

                        mClass.Adjust()
                        gBGC.Add(mClass)

                    Case "40" 'TK40
                        Dim mClass As New clsBGC_TK40
                        mClass.PayeeCreditTransferNumber = myLine.Substring(6, 6)
                        mClass.PayeeClearingNumber = myLine.Substring(12, 4)
                        mClass.PayeeAccountNumber = myLine.Substring(16, 12)
                        mClass.PaymentIdentification = myLine.Substring(28, 12)
                        mClass.CodeForSalary = myLine.Substring(40, 1)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                    Case "49" 'TK49
                        Dim mClass As New clsBGC_TK49
                        mClass.AlphabeticalErrorCode = myLine.Substring(2, 4)
                        mClass.NumericErrorCode = myLine.Substring(6, 4)

                        mClass.Adjust()
                        gBGC.Add(mClass)

                    Case "29" 'TK29
                        Dim mClass As New clsBGC_TK29
                        mClass.SendersBankgiroNumber = myLine.Substring(2, 10)
                        mClass.NumberOfPaymentRecords = myLine.Substring(12, 8)
                        mClass.TotalAmount = myLine.Substring(20, 12)
                        mClass.NegativeTotalAmount = myLine.Substring(32, 1)

                        mClass.Adjust()
                        gBGC.Add(mClass)
                End Select
            Loop

            ' Only the file name, not the full path, is stored as the row's Reference.
            Dim reference As String = IO.Path.GetFileName(Data(2))

            '((ADD RECORD TO OVERVIEW TABLE))
            Dim row As DataRow
            row = BGCdata.NewRow()
            row("Company") = Data(4)
            row("Reference") = reference
            row("Created") = PA_CREATED
            row("ExtraType") = "REJECTED PAYMENTS"
            row("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The report is built only after the whole file has been read. Its HTML is zipped
            ' before being stored in the row.
            row("LastReportData") = Zip(BGC_CreateReportHtml_Rejected_Payments())

            Dim sTmp As String = ""
            ' Each name is followed by the separator, so payees "A" and "B" give "A]:[B]:[". With
            ' no TK26 records the field is an empty string.
            For Each a As String In _Extra
                sTmp &= a & "]:["
            Next
            row("QuickSelect") = sTmp

            BGCdata.Rows.Add(row)

            LogMessage(" • processing data ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            '((ADD TO DATASET))
            gRecordDataSet.Tables.Add(BGCdata)
            BGC_Proces_Rejected_Payments = True

        Catch ex As Exception
            LogMessage(">>> ERROR in BGC_Proces_Rejected_Payments: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' Runs on both the success and the error path, so the input file is released even when
            ' parsing throws part-way.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If
        End Try
    End Function


#End Region
#End Region

#Region "Returned Money Orders"

#Region "Methods"

    'a function to build the HTML report
    Private Function BGC_CreateReportHtml_Returned_Money_Orders() As String
        ' Any exception is logged and the function falls through to return an empty string instead
        ' of partial markup.
        Try



            '****************************************************************************
            ' Defines
            '****************************************************************************
            Dim iNrCols As Integer = 5

            '****************************************************************************
            ' Return String
            '****************************************************************************
            Dim _Html As New System.Web.UI.HtmlControls.HtmlTable
            ' The table is built as a server control and rendered to text at the end, not
            ' concatenated as strings.
            _Html.Attributes.Add("cellpadding", "0")
            _Html.Attributes.Add("cellspacing", "0")
            _Html.Attributes.Add("width", "100%")

            '****************************************************************************
            ' TITLE
            '****************************************************************************
            _Html.Rows.Add(ReportTableAddRow(iNrCols, 1, "<a name='top'></a>", "pa_report_header"))

            '****************************************************************************
            ' ITEMS
            '****************************************************************************

            For Each o As Object In gBGC

                '****************************************************************************
                ' TK01: HEADER
                '****************************************************************************
                _Html.Rows.Add(ReportTableAddRow(iNrCols, 1, "Returned Money Order", "pa_report_header"))

                If TypeOf o Is clsBGC_TK1 Then

                    ' Dates within 50 years of now are printed. A date left at its default of
                    ' 0001-01-01 is about 2000 years away, so its label is shown with an empty
                    ' value.
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK1).FirstReimbursementDate, Now) < 50 Then
                        _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "First Reimbursement Date: " & CType(o, clsBGC_TK1).FirstReimbursementDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "First Reimbursement Date: ", "pa_report_entry"))
                    End If
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK1).LastReimbursementDate, Now) < 50 Then
                        _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Last Reimbursement Date: " & CType(o, clsBGC_TK1).LastReimbursementDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Last Reimbursement Date: ", "pa_report_entry"))
                    End If
                    ' Left-pads with zeros to ten digits, so "12345" is shown as "0000012345".
                    _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Senders Bankgiro Number: " & CType(o, clsBGC_TK1).SendersBankgiroNumber.PadLeft(10, "0"c), "pa_report_entry"))

                    '****************************************************************************
                    ' TK02: ITEM
                    '****************************************************************************
                ElseIf TypeOf o Is clsBGC_TK2 Then

                    ' The RemittID line appears only when the module-level bIncludeRemittId flag
                    ' is set.
                    If bIncludeRemittId Then
                        _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "RemittID: " & CType(o, clsBGC_TK2).RemittID, "pa_report_entry"))
                    End If
                    _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Moneyorder Serialnumber: " & CType(o, clsBGC_TK2).MoneyOrderSerialNumber, "pa_report_entry"))
                    _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Return Code: " & CType(o, clsBGC_TK2).ReturnCode, "pa_report_entry"))
                    _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Sender Information: " & CType(o, clsBGC_TK2).SenderInformation, "pa_report_entry"))
                    If DateDiff(DateInterval.Year, CType(o, clsBGC_TK2).IssueDate, Now) < 50 Then
                        _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Issue Date: " & CType(o, clsBGC_TK2).IssueDate.ToString("yyyy-MM-dd"), "pa_report_entry"))
                    Else
                        _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Issue Date: ", "pa_report_entry"))
                    End If
                    _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Amount: " & CType(o, clsBGC_TK2).Amount, "pa_report_entry"))

                    '****************************************************************************
                    ' TK03: TOTAL
                    '****************************************************************************
                ElseIf TypeOf o Is clsBGC_TK3 Then

                    ' Only the total line is shown for this record type; it has no date fields to
                    ' guard.
                    _Html.Rows.Add(ReportTableAddRow(iNrCols, 2, "Total Amount On Reimbursement Date: " & CType(o, clsBGC_TK3).TotalAmountOnReimbursementDate, "pa_report_entry"))

                End If

            Next

            '****************************************************************************
            ' TITLE
            '****************************************************************************
            _Html.Rows.Add(ReportTableAddRow(iNrCols, 1, "<a name='bottom'></a>", "pa_report_entry"))

            '****************************************************************************
            ' Return
            '****************************************************************************
            Dim outStream As New StringWriter
            ' Rendering writes the table markup into the StringWriter, whose text becomes the
            ' return value.
            Dim tw As New Web.UI.HtmlTextWriter(outStream)
            _Html.RenderControl(tw)

            Return outStream.ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in BGC_CreateReportHtml_Returned_Money_Orders: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function


#End Region

#End Region

#Region "Variables"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------------------------------------------------

#End Region

End Module
