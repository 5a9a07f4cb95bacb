' Runs one payment-analyze command: Data(3) picks a BGC file kind, the matching parser is called,
' and an Excel report is written with EPPlus if Data(6) holds an output path. The two entry points
' share module state. gBGC is replaced with an empty Collection just before each parse and is
' walked afterwards by the report writer, so the parse must run before the report.
' bIncludeRemittId and MAINDEBUG are reset from Data(7) and Data(8) at the start of each call.
' After a run, the dataset name in Data(5) is stored in the first row of gSettingsRuntime and
' posting is flagged. Exceptions are caught and logged rather than passed to the caller.
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Module modPaymentAnalyze_BGC
    ''' <summary>
    ''' Reassigned at the start of both entry points, so a value from one run never carries into the
    ''' next.
    ''' </summary>
    Private MAINDEBUG As Boolean = False
    Private myLine As String = ""
    ''' <summary>
    ''' Decides whether the report adds a "RemittID" line for each clsBGC_TK2 record; taken from
    ''' Data(7) on each call.
    ''' </summary>
    Private bIncludeRemittId As Boolean
    Private myIN As StreamReader
    ''' <summary>
    ''' Holds the records of mixed types (clsBGC_TK1, clsBGC_TK2, clsBGC_TK3) that the report writer
    ''' walks in insertion order; replaced by a new empty Collection before each parse.
    ''' </summary>
    Private gBGC As New Collection
    Private mainID As String

    Private gBGC_ErrorCodes As New Collection
    Private BGCfns As New DataTable
    Private BGCdata As New DataTable
    Private gCommentCodes As New Collection

    ''' <summary>
    ''' Data is read by index: 1 is the mode, 2 the input file (logged only here), 3 the file kind,
    ''' 5 the dataset name, 6 the report path, 7 the RemittID switch and 8 the debug switch. The
    ''' array must reach index 8, or indexing throws and the catch below logs it.
    ''' </summary>
    Friend Sub _FROM_BGC(ByVal Data As String(), ByVal orgData As String())
        Try
            ' CBool accepts "True", "False" and numeric text such as "1" or "0". Any other text
            ' throws, so the run stops here and nothing is parsed or posted.
            bIncludeRemittId = CBool(Data(7))
            ' Only the exact string "1" turns debug on; any other value turns it off for this run.
            If Data(8) = "1" Then
                MAINDEBUG = True
            Else
                MAINDEBUG = False
            End If
            ' Only mode "0" does any work; any other value of Data(1) falls through and returns
            ' without logging anything.
            Select Case Data(1)
                Case "0"
                    LogMessage("-- Running Payment Analyze - " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage(" • inputfile: " & Data(2), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage(" • filetype: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Select Case Data(3)
                        Case "From BGC Payments"
                            gBGC = New Collection
                            ' A False result from the parser ends the run at once, so no report is
                            ' written and the dataset is not posted for a failed parse.
                            If Not BGC_Proces_Payments(Data) Then
                                Exit Sub
                            End If
                            ' An empty Data(6) skips only the report. The lines after the Select
                            ' still record the dataset name and set PostRecordDataSet.
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_Payments(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "From BGC Rejected Payments"
                            gBGC = New Collection
                            If Not BGC_Proces_Rejected_Payments(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_Rejected_Payments(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "From BGC Reconciliation Report"
                            gBGC = New Collection
                            If Not BGC_Proces_Reconciliation_Report(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_Reconciliation_Report(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "From BGC Returned Money Orders"
                            gBGC = New Collection
                            If Not BGC_Proces_Returned_Money_Orders(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_Returned_Money_Orders(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "From BGC Stopped Payments"
                            gBGC = New Collection
                            If Not BGC_Proces_Stopped_Payments(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_Stopped_Payments(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "From BGC Cancellations"
                            gBGC = New Collection
                            If Not BGC_Proces_Cancellations(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_Cancellations(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        ' After this message, the method returns before the dataset lines below.
                        Case Else
                            LogMessage(">>> ERROR: unknown type: " & Data(3), LogMessageEnum.eError, True)
                            Exit Sub
                    End Select
                    ' These run only after a successful parse. They require
                    ' that gSettingsRuntime already holds at least one row.
                    gSettingsRuntime.Rows(0)("RecordDataSetName") = Data(5)
                    gSettingsRuntime.Rows(0)("PostRecordDataSet") = True
                    LogMessage(" • data saved to dataset [" & Data(5) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Logs every table currently in gRecordDataSet with its row count. This
                    ' includes tables from earlier runs if the dataset was not cleared elsewhere.
                    For Each r As DataTable In gRecordDataSet.Tables
                        LogMessage(" • tablename: " & r.TableName & "(" & r.Rows.Count.ToString() & " rows)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Next
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors _FROM_BGC for outgoing file kinds and uses the same Data layout and mode check.
    ''' </summary>
    Friend Sub _TO_BGC(ByVal Data As String(), ByVal orgData As String())
        Try
            bIncludeRemittId = CBool(Data(7))
            If Data(8) = "1" Then
                MAINDEBUG = True
            Else
                MAINDEBUG = False
            End If
            Select Case Data(1)
                Case "0"
                    LogMessage("-- Running Payment Analyze - " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage(" • inputfile: " & Data(2), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage(" • filetype: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Select Case Data(3)
                        Case "To BGC Domestic Payments"
                            gBGC = New Collection
                            If Not BGC_Proces_To_Domestic_Payments(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_To_Domestic_Payments(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "To BGC International Payments"
                            gBGC = New Collection
                            If Not BGC_Proces_To_International_Payments(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_To_International_Payments(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "To BGC Salary"
                            gBGC = New Collection
                            If Not BGC_Proces_To_Salary(Data) Then
                                Exit Sub
                            End If
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                BGC_CreateReport_To_Salary(Data(6), Data(3))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        ' Unlike the incoming side, an unknown kind logs only a warning and does
                        ' not exit. The dataset name is then still recorded and PostRecordDataSet
                        ' set to True, even though no parser ran.
                        Case Else
                            LogMessage(">>> WARNING: unknown type: " & Data(3), LogMessageEnum.eWarning, True)
                    End Select
                    ' Reached after a successful parse, and also after the unknown-kind warning
                    ' above. Row 0 of gSettingsRuntime must exist, or this throws into the catch.
                    gSettingsRuntime.Rows(0)("RecordDataSetName") = Data(5)
                    gSettingsRuntime.Rows(0)("PostRecordDataSet") = True
                    LogMessage(" • data saved to dataset [" & Data(5) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    For Each r As DataTable In gRecordDataSet.Tables
                        LogMessage(" • tablename: " & r.TableName & "(" & r.Rows.Count.ToString() & " rows)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Next
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one worksheet with a title in row 1 and row 2 left blank. Each record in gBGC gets a
    ''' section: a gray header row across columns 1 to myCol, then detail lines in column 2. For
    ''' example, the first record's header lands on row 3; if it is a clsBGC_TK1, its three detail
    ''' lines take rows 4 to 6 and the next header lands on row 7. strOption is not used in the
    ''' body.
    ''' </summary>
    Private Sub BGC_CreateReport_Returned_Money_Orders(ByVal strOutputfile As String, ByVal strOption As String)
        Try
            Dim myData As Object
            Dim myCol As Integer

            ' The old file is removed so the ExcelPackage below starts from an empty workbook
            ' instead of loading the existing one, where adding another "BGC REPORT" sheet would
            ' fail. Because the deletion comes first, a failure before Save leaves no file at this
            ' path.
            If FileExists(strOutputfile) Then
                File.Delete(strOutputfile)
            End If
            ' Sets how many columns (A to I) the gray band of each section header covers.
            myCol = 9
            Using oXLS As ExcelPackage = New ExcelPackage(New FileInfo(strOutputfile))
                ' add a new worksheet to the empty workbook
                Dim worksheet As ExcelWorksheet = oXLS.Workbook.Worksheets.Add("BGC REPORT")
                ' This local Integer hides the module-level String of the same name, so row
                ' counting here never touches that field.
                Dim myLine As Integer = 1
                worksheet.Cells(myLine, 1).Value = "Payment Analyze - From BGC Returned Money Orders Report"
                worksheet.Cells(myLine, 1).Style.Font.Size = 16
                worksheet.Cells(myLine, 1).Style.Font.Bold = True
                myLine = myLine + 1
                ' Every item gets the "Returned Money Order" header whatever its type. An item of
                ' a type not tested below gets only the header row and no details.
                For Each myData In gBGC
                    myLine = myLine + 1
                    worksheet.Cells(myLine, 1).Value = "Returned Money Order"
                    worksheet.Cells(myLine, 1).Style.Font.Size = 14
                    worksheet.Cells(myLine, 1).Style.Font.Bold = True
                    For i = 1 To myCol
                        worksheet.Cells(myLine, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                        worksheet.Cells(myLine, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                    Next
                    If TypeOf myData Is clsBGC_TK1 Then
                        myLine = myLine + 1
                        ' A date whose calendar year lies 50 or more years before the current year
                        ' counts as unset and prints an empty value. For example, the default Date
                        ' value (year 1) gives a difference near 2000, so only the label is
                        ' written. Future dates give a negative difference and are printed.
                        If DateDiff(DateInterval.Year, DirectCast(myData, clsBGC_TK1).FirstReimbursementDate, Now) < 50 Then
                            worksheet.Cells(myLine, 2).Value = "First Reimbursement Date: " + Format(DirectCast(myData, clsBGC_TK1).FirstReimbursementDate, "yyyy-MM-dd")
                        Else
                            worksheet.Cells(myLine, 2).Value = "First Reimbursement Date: "
                        End If
                        myLine = myLine + 1
                        If DateDiff(DateInterval.Year, DirectCast(myData, clsBGC_TK1).LastReimbursementDate, Now) < 50 Then
                            worksheet.Cells(myLine, 2).Value = "Last Reimbursement Date: " + Format(DirectCast(myData, clsBGC_TK1).LastReimbursementDate, "yyyy-MM-dd")
                        Else
                            worksheet.Cells(myLine, 2).Value = "Last Reimbursement Date: "
                        End If
                        myLine = myLine + 1
                        ' Left-pads the number with zeros to ten characters, so "12345" becomes
                        ' "0000012345". A value that already has ten or more characters is written
                        ' unchanged.
                        worksheet.Cells(myLine, 2).Value = "Senders Bankgiro Number: " + DirectCast(myData, clsBGC_TK1).SendersBankgiroNumber.PadLeft(10, "0"c)
                    ElseIf TypeOf myData Is clsBGC_TK2 Then
                        ' With the switch on, each clsBGC_TK2 section gets one extra row, which
                        ' moves every later row of the sheet down by one.
                        If bIncludeRemittId Then
                            myLine = myLine + 1
                            worksheet.Cells(myLine, 2).Value = "RemittID: " + DirectCast(myData, clsBGC_TK2).RemittID
                        End If
                        myLine = myLine + 1
                        worksheet.Cells(myLine, 2).Value = "Moneyorder Serialnumber: " + DirectCast(myData, clsBGC_TK2).MoneyOrderSerialNumber
                        myLine = myLine + 1
                        worksheet.Cells(myLine, 2).Value = "Return Code: " + DirectCast(myData, clsBGC_TK2).ReturnCode
                        myLine = myLine + 1
                        worksheet.Cells(myLine, 2).Value = "Sender Information: " + DirectCast(myData, clsBGC_TK2).SenderInformation
                        myLine = myLine + 1
                        ' Uses the same 50-year test as the reimbursement dates above, so an unset
                        ' issue date shows only its label.
                        If DateDiff(DateInterval.Year, DirectCast(myData, clsBGC_TK2).IssueDate, Now) < 50 Then
                            worksheet.Cells(myLine, 2).Value = "Issue Date: " + Format(DirectCast(myData, clsBGC_TK2).IssueDate, "yyyy-MM-dd")
                        Else
                            worksheet.Cells(myLine, 2).Value = "Issue Date: "
                        End If
                        myLine = myLine + 1
                        worksheet.Cells(myLine, 2).Value = "Amount: " + DirectCast(myData, clsBGC_TK2).Amount
                    ElseIf TypeOf myData Is clsBGC_TK3 Then
                        ' A clsBGC_TK3 section has a single detail line, so it takes two rows
                        ' including its header.
                        myLine = myLine + 1
                        worksheet.Cells(myLine, 2).Value = "Total Amount On Reimbursement Date: " + DirectCast(myData, clsBGC_TK3).TotalAmountOnReimbursementDate
                    End If
                Next
                ' Writes the workbook to the path given when the package was created. Nothing is
                ' on disk until this call succeeds.
                oXLS.Save()
            End Using
        Catch ex As Exception
            ' A failure while building the sheet is only logged. The caller still logs "created
            ' report" afterwards, because this method returns no result.
            LogMessage(">>> ERROR in BGC_CreateReport_Returned_Money_Orders: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub


End Module
