' Writes daemon log messages into two database tables through the connection registered as
' "LOGGING", and triggers a daemon restart on request. Log2Database numbers each entry from the
' log table's highest LogEntry and switches its own output off (gConfiguration.Log2Database) after
' the first failure. Log2WEB adds a row to WEB_MONITOR and reports failures only to the event log,
' so it keeps running. Both embed every text value through DR before concatenating it into the
' SQL.
Imports System.Data.SqlClient
Imports System.Timers
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports nsoftware.IPWorks
Imports System.Windows.Forms

Partial Module modCommonDaemons
    Private Sub Log2Database(ByVal strMessage As String, ByVal mStatus As String, ByVal strTimestamp As String)
        Try
            ' With LogErrors set, only "eError" and "eSystemError" are written, so "eWarning" is
            ' dropped; with LogErrors cleared, every status is written.
            If ((gConfiguration.LogErrors = True And (mStatus = "eError" Or mStatus = "eSystemError")) Or gConfiguration.LogErrors = False) Then
                If gDatabase.Item("LOGGING").isOpen Then

                    ' A status not listed below, such as an unknown string, leaves the text empty
                    ' and the row is still inserted.
                    Dim mStatusText As String = ""
                    Select Case mStatus
                        Case "eDebug" : mStatusText = "DEBUG"
                        Case "eError" : mStatusText = "ERROR"
                        Case "eNormal" : mStatusText = "NORMAL"
                        Case "eWarning" : mStatusText = "WARNING"
                        Case "eSystemError" : mStatusText = "SYSTEM_ERROR"
                        Case "eSystemNormal" : mStatusText = "SYSTEM_NORMAL"
                        Case "eSystemWarning" : mStatusText = "SYSTEM_WARNING"
                    End Select

                    'Get LogID
                    Dim mLogID As Integer = 1
                    ' The next id is the highest existing LogEntry plus one, e.g. 41 gives 42; an
                    ' empty table or a failed query keeps the id at 1.
                    If gDatabase.Item("LOGGING").Query("SELECT [LogEntry] FROM " & gConfiguration.LogTable & " ORDER BY LogEntry DESC") Then
                        If gDatabase.Item("LOGGING").ReadDataset.Tables.Item(0).Rows.Count > 0 Then
                            mLogID = CInt(gDatabase.Item("LOGGING").ReadDataset.Tables.Item(0).Rows.Item(0).Item("LogEntry") + 1)
                        End If
                    End If

                    If Not gDatabase.Item("LOGGING").Query("INSERT INTO " & gConfiguration.LogTable & " ([LogEntry],[fldTimeStamp],[fldStatus],[fldMessage]) VALUES ('" & mLogID.ToString & "','" & DR(strTimestamp) & "','" & mStatusText & "','" & DR(strMessage) & "')") Then
                        ' The flag is cleared before reporting, so a failed insert turns database
                        ' logging off until it is set again.
                        gConfiguration.Log2Database = False
                        LogMessage(">>> ERROR in Log2Database: " & gDatabase.Item("LOGGING").ErrorMessage, LogMessageEnum.eSystemError, True)
                        LogMessage(">>> Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
                    End If

                Else
                    ' A closed logging connection also disables database logging rather than being
                    ' reopened here.
                    gConfiguration.Log2Database = False
                    LogMessage(">>> LogDatabase is no longer open! Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
                End If
            End If

        Catch mException As Exception
            gConfiguration.Log2Database = False
            LogMessage(">>> ERROR in Log2Database: " & mException.Message, LogMessageEnum.eSystemError, True)
            LogMessage(">>> Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
        End Try

    End Sub
    Private Sub Log2WEB(ByVal strMessage As String, ByVal mStatus As String, ByVal strTimestamp As String, ByVal wfID As String, ByVal wfName As String)
        Try
            If gDatabase.Item("LOGGING").isOpen Then
                Dim mStatusLevel As Integer = 0

                ' Statuses not listed, such as "eDebug", keep level 0 and the caller's workflow
                ' id.
                Select Case mStatus
                    Case "eNormal" : mStatusLevel = LogLevel.eINFO
                    Case "eWarning" : mStatusLevel = LogLevel.eWARNING
                    Case "eError" : mStatusLevel = LogLevel.eERROR
                    ' System statuses replace the caller's workflow id with "SYS".
                    Case "eSystemNormal" : wfID = "SYS" : mStatusLevel = LogLevel.eSYS_INFO
                    Case "eSystemWarning" : wfID = "SYS" : mStatusLevel = LogLevel.eSYS_WARNING
                    Case "eSystemError" : wfID = "SYS" : mStatusLevel = LogLevel.eSYS_ERROR
                End Select
                ' The machine name is stored in upper case and the level as its numeric text;
                ' dInstance is inserted without passing through DR.
                If Not gDatabase.Item("LOGGING").Query("INSERT INTO WEB_MONITOR ([colServer],[colTimestamp],[colDaemonID],[colDaemon],[colWorkflow],[colWorkflowID],[colStatus],[colMessage]) VALUES ('" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "','" & DR(strTimestamp) & "','" & dInstance & "','" & DR(gConfiguration.Title) & "','" & DR(wfName) & "','" & DR(wfID) & "','" & mStatusLevel.ToString & "','" & DR(strMessage) & "')") Then
                    LogEvent("ERROR_Log2WEB: " & gDatabase.Item("LOGGING").ErrorMessage, EventLogEntryType.Error)
                End If
            End If
        Catch mException As Exception
            LogEvent(">>> ERROR_Log2WEB: " & mException.Message, EventLogEntryType.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a SQL string literal, e.g. O'Neil
    ''' becomes O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Friend Function DR(ByVal strData As String) As String
        Try
            If strData Is Nothing Then
                Return ""
            End If
            Return strData.Replace("'", "''")

        Catch mException As Exception
            Return strData
        End Try

    End Function
    ''' <summary>
    ''' Records the trigger reason in both the message log and the event log before restarting this
    ''' daemon instance; any exception is reported to the event log only.
    ''' </summary>
    Private Sub TriggerACR(ByVal strTriggerString As String)
        Try
            LogMessage("Automatic Crash Recovery triggered by: " & strTriggerString, LogMessageEnum.eSystemError, True)
            LogEvent("Automatic Crash Recovery triggered by: " & strTriggerString, EventLogEntryType.Warning)
            DoRestartDaemon(dInstance)
        Catch mException As Exception
            LogEvent(">>> ERROR_TriggerACR: " & mException.Message, EventLogEntryType.Error)
        End Try
    End Sub

End Module
