' Analyzes Nordea payment files through two entry points: _FROM_NORDEA handles the DA1 and POR
' formats, and _TO_NORDEA handles the PO3 and Salary formats. Both are driven by one string array
' whose slots carry the mode, input file, file type, dataset name, report path, remittance-id flag
' and test flag. Each entry point clears the shared gNORDEA collection, hands the array to the
' matching processor and, only if that succeeds, optionally writes a report to the path in
' Data(6). It then records the dataset name in the runtime settings row, flags gRecordDataSet for
' posting and logs each of its tables with a row count.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO

Partial Module modPaymentAnalyze_NORDEA

	Private gNordeaPaymentTypes As New Collection
	''' <summary>
	''' Starts False but is overwritten on every run, so a debug setting never carries over from an
	''' earlier call.
	''' </summary>
	Private MAINDEBUG As Boolean = False

	''' <summary>
	''' Each recognised file type replaces this with a new Collection before its processor runs, so
	''' items collected in an earlier run are dropped.
	''' </summary>
	Private gNORDEA As New Collection
	Private NordeaFNS As New System.Data.DataTable
	Private NordeaData As New System.Data.DataTable
    ''' <summary>
    ''' Filled from the text in Data(7) through an implicit conversion allowed by Option Strict Off:
    ''' "True" or "1" gives True, "0" gives False, and text such as "yes" throws.
    ''' </summary>
    Private bIncludeRemittId As Boolean
    Private myLine As String = ""


    ''' <summary>
    ''' Data must hold at least nine slots, because Data(7) and Data(8) are read first. A shorter
    ''' array throws, and the Catch below logs the error before any processing.
    ''' </summary>
    Sub _FROM_NORDEA(ByVal Data() As String, ByVal orgData() As String)

        Try
            'Data(5) = exportdatasetname
            'Data(7) = IncludeRemittId
            'Data(8) = testmode

            bIncludeRemittId = Data(7)
            ' Each run sets MAINDEBUG from its own Data(8).
            MAINDEBUG = (Data(8) = "1")

            ' Only mode "0" does any work. Any other value leaves the sub without logging or
            ' changing settings.
            Select Case Data(1)
                Case "0"
                    ' Normal progress lines follow the AutoLog setting, while the warning and
                    ' error lines pass True so they are always logged.
                    LogMessage("-- Running Payment Analyze - " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • inputfile: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • filetype: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))


                    ' The file type must match one of these labels exactly, because the label
                    ' picks both the processor and the report writer.
                    Select Case Data(3)
                        Case "From NORDEA DA1 (Domestic Payments)"
                            gNORDEA = New Collection
                            ' A False result leaves the sub at once, so no report is written and
                            ' RecordDataSetName and PostRecordDataSet keep their earlier values.
                            If Not FROM_NORDEA_Proces_DA1_DP(Data) Then Exit Sub
                            ' An empty report path skips the report, but the dataset is still
                            ' saved and flagged below.
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                FROM_NORDEA_CreateReport_DA1_DP(Data(6))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                        Case "From NORDEA DA1 (Cross-Border Payments)"
                            gNORDEA = New Collection
                            If Not FROM_NORDEA_Proces_DA1_CBP(Data) Then Exit Sub
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                FROM_NORDEA_CreateReport_DA1_CBP(Data(6))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                        Case "From NORDEA POR (Domestic Payments)"
                            gNORDEA = New Collection
                            If Not FROM_NORDEA_Proces_POR_DP(Data) Then Exit Sub
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                FROM_NORDEA_CreateReport_POR_DP(Data(6))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                        Case "From NORDEA POR (Cross-Border Payments)"
                            gNORDEA = New Collection
                            If Not FROM_NORDEA_Proces_POR_CBP(Data) Then Exit Sub
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                FROM_NORDEA_CreateReport_POR_CBP(Data(6))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If

                        ' An unknown type only logs a warning and falls through to the settings
                        ' writes. The dataset name is still stored and the dataset is flagged for
                        ' posting, even though no processor ran.
                        Case Else
                            LogMessage(">>> WARNING: unknown type: " & Data(3), LogMessageEnum.eWarning, True)

                    End Select

                    ' write values to settingstable
                    gSettingsRuntime.Rows(0)("RecordDataSetName") = Data(5)
                    ' This point is reached only after a successful processor or an unknown type.
                    ' Early exits and exceptions skip it.
                    gSettingsRuntime.Rows(0)("PostRecordDataSet") = True
                    LogMessage(" • data saved to dataset [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))


                    ' Lists every table now in gRecordDataSet, one log line each. For example, two
                    ' tables holding 10 and 3 rows produce two lines with those counts.
                    For Each t As System.Data.DataTable In gRecordDataSet.Tables
                        LogMessage(" • tablename: " & t.TableName & "(" & t.Rows.Count.ToString & " rows)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    Next
            End Select


        Catch ex As Exception
            ' Catches failures from the processors, the report writers and the Data(7) conversion.
            ' Nothing is rethrown, so the caller sees only the log entry.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same slot layout, gating, early exit and settings steps as _FROM_NORDEA, but
    ''' dispatches to the outgoing PO3 and Salary processors.
    ''' </summary>
    Sub _TO_NORDEA(ByVal Data() As String, ByVal orgData() As String)

        Try
            'Data(5) = exportdatasetname
            'Data(7) = IncludeRemittId
            'Data(8) = testmode

            bIncludeRemittId = Data(7)
            ' Each run sets MAINDEBUG from its own Data(8).
            MAINDEBUG = (Data(8) = "1")

            ' As in _FROM_NORDEA, any mode other than "0" does nothing.
            Select Case Data(1)
                Case "0"
                    LogMessage("-- Running Payment Analyze - " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • inputfile: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    LogMessage(" • filetype: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))


                    Select Case Data(3)
                        Case "To NORDEA PO3 (Domestic Payments)"
                            gNORDEA = New Collection
                            ' On False the sub returns before the report and the settings writes,
                            ' leaving gSettingsRuntime unchanged by this run.
                            If Not TO_NORDEA_Proces_PO3_DP(Data) Then Exit Sub
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                TO_NORDEA_CreateReport_PO3_DP(Data(6))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                        Case "To NORDEA PO3 (Cross-Border Payments)"
                            gNORDEA = New Collection
                            If Not TO_NORDEA_Proces_PO3_CBP(Data) Then Exit Sub
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                TO_NORDEA_CreateReport_PO3_CBP(Data(6))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If

                        Case "To NORDEA Salary"
                            gNORDEA = New Collection
                            If Not TO_NORDEA_Proces_Salary(Data) Then Exit Sub
                            If Data(6) <> "" Then
                                LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                TO_NORDEA_CreateReport_SALARY(Data(6))
                                LogMessage(" • created report [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If


                        ' An unmatched type still reaches the dataset flagging below, so the
                        ' dataset gets posted with whatever tables it already holds.
                        Case Else
                            LogMessage(">>> WARNING: unknown type: " & Data(3), LogMessageEnum.eWarning, True)

                    End Select

                    ' write values to settingstable
                    gSettingsRuntime.Rows(0)("RecordDataSetName") = Data(5)
                    gSettingsRuntime.Rows(0)("PostRecordDataSet") = True
                    LogMessage(" • data saved to dataset [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))


                    For Each t As System.Data.DataTable In gRecordDataSet.Tables
                        LogMessage(" • tablename: " & t.TableName & "(" & t.Rows.Count.ToString & " rows)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    Next
            End Select


        Catch ex As Exception
            ' Logs under gCommandName, with logging forced on, and swallows the exception.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
