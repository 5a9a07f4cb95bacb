' Holds the shared state and helpers of a trigger plugin. Module-level globals carry the settings
' DataTables, the variable collections, the error list and the crash-recovery patterns. LogMessage
' records error state and then hands each message either to a background service object or to
' _LogMessage. _LogMessage writes prefixed lines to dated log files, an optional combined log, a
' logging database table and a web-monitor table, and can start a restart tool when a message
' matches a configured pattern. ReplaceCommandInterpreter expands <name> placeholders from user
' variables and date/time keywords. Most routines read row 0 of the settings tables, so those rows
' must be filled first, and ShutdownPlugin releases everything at the end.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports ComponentFactory.Krypton.Toolkit

Module modCommon

    ''' <summary>
    ''' Severity of a message. The three eSystem values are written to System.log and the others to
    ''' a per-workflow file. eDebug has no case in _LogMessage's selection, so there it leaves the
    ''' prefix and file name empty.
    ''' </summary>
    Friend Enum LogMessageEnum
        eNormal
        eWarning
        eError
        eSystemNormal
        eSystemWarning
        eSystemError
        eDebug
    End Enum

    'Server Info
    Friend gInfo As ProductInfo

    'Logging DB
    Friend gDBlog As clsDBpreset

    'Global error status...
    Friend gError As Boolean

    'Global return values.
    Friend gData() As String

    'License
    Friend gRegistered As Boolean

    'Mode
    Friend bInteractive As Boolean

    'Programming
    Public Const PWIDENT As String = "_$PW$_"
    Friend MAXDATA As Short = 75
    ''' <summary>
    ''' Owner window for the variable dialogs, and the form whose ActiveControl receives text from
    ''' the context menu handler.
    ''' </summary>
    Friend myActiveForm As Form
    Friend gAllowTest As Boolean = True
    Friend gLastAffectedRecordsCount As Integer = 0
    ''' <summary>
    ''' Holds clsTrigger items whose varTrigger is a regular expression, tested against each logged
    ''' message when the ACR setting is on.
    ''' </summary>
    Friend gACRlist As New Collection
    ''' <summary>
    ''' Used as the Command of collected errors and as part of the event log source name in
    ''' LogEvent.
    ''' </summary>
    Friend gTriggerName As String = ""

    'DataTables
    Friend gSettingsTriggers As New DataTable
    ''' <summary>
    ''' Row 0 holds per-run values that this module reads and also writes back: workflow ID and
    ''' name, accumulated ErrorMessage and ErrorCounter, LogTable, and the EnableLogging,
    ''' CollectErrors and Log2Database switches.
    ''' </summary>
    Friend gSettingsTriggersRuntime As New DataTable
    ''' <summary>
    ''' Row 0 supplies MonitorWarning, MonitorError, LogErrors and Title for database and
    ''' web-monitor logging.
    ''' </summary>
    Friend gSettingsTriggersDB As New DataTable
    Friend gRecordData As New DataTable
    Friend gRecordDataSet As New DataSet
    Friend gDataTable As New DataTable

    'ErrorList
    Friend gErrorList As New Collection

    'Variables
    Friend gVariables As New Collection
    Friend gAllowAddVar As Boolean = False
    Friend gVariablesShared As New Collection
    Friend gAllowAddSharedVar As Boolean = False
    Friend gVarGroups As New Collection
    Friend gPresetList As New Collection

    'track changes:
    Friend VariablesNew As New Collection
    Friend VariablesSharedNew As New Collection

    ''' <summary>
    ''' Late-bound object so its methods resolve at run time; created on the first background-logged
    ''' message and disposed in ShutdownPlugin.
    ''' </summary>
    Private daemonAPI As Object = Nothing

    ''' <summary>
    ''' Entry point for all logging. Error bookkeeping happens first, so ErrorMessage, ErrorCounter
    ''' and gError are updated even if the write that follows fails. Any failure, such as a missing
    ''' row 0, ends up in the Windows event log.
    ''' </summary>
    Friend Sub LogMessage(strMessage As String, mStatus As LogMessageEnum, bDoLog As Boolean)
        Try

            ' Each error is appended on its own line. For example, ErrorMessage "A" plus "B"
            ' becomes "A" CRLF "B", and ErrorCounter goes from 2 to 3.
            If mStatus = LogMessageEnum.eError Or mStatus = LogMessageEnum.eSystemError Then
                If gSettingsTriggersRuntime.Rows(0).Item("ErrorMessage").ToString <> "" Then gSettingsTriggersRuntime.Rows(0).Item("ErrorMessage") = gSettingsTriggersRuntime.Rows(0).Item("ErrorMessage").ToString & vbCrLf
                gSettingsTriggersRuntime.Rows(0).Item("ErrorMessage") = gSettingsTriggersRuntime.Rows(0).Item("ErrorMessage").ToString & strMessage
                gSettingsTriggersRuntime.Rows(0).Item("ErrorCounter") = CInt(gSettingsTriggersRuntime.Rows(0).Item("ErrorCounter")) + 1
                gError = True
            End If

            '=== LOGGING ===
            If gSettingsTriggers.Rows(0).Item("BackgroundLogging") Then
                Try
                    ' ProgID is the service name plus ".comAPI". The empty server argument makes
                    ' CreateObject use the local machine, and the object is reused for later
                    ' calls.
                    If daemonAPI Is Nothing Then daemonAPI = CreateObject(gInfo.ServiceName & ".comAPI", "")

                    ' The status is passed by name, such as "eWarning", together with the current
                    ' workflow ID and name.
                    daemonAPI.LogMessageQueue(strMessage, mStatus.ToString, bDoLog, gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString, gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString)
                Catch ex As Exception
                    ' Falls back to local writing so the message is not lost; the event log entry
                    ' records why the service call failed.
                    _LogMessage(strMessage, mStatus, bDoLog)
                    LogEvent("ERROR in LogMessage [2]: " & ex.Message, EventLogEntryType.Error)
                End Try
            Else
                _LogMessage(strMessage, mStatus, bDoLog)
            End If

        Catch ex As Exception
            LogEvent("ERROR in LogMessage [3]: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing for an empty message. In interactive mode it only shows a message box.
    ''' Otherwise it picks a prefix and file, writes the log outputs, reports to the web monitor and
    ''' may start crash recovery. Any exception goes to the event log rather than back through
    ''' LogMessage.
    ''' </summary>
    Private Sub _LogMessage(strMessage As String, mStatus As LogMessageEnum, bDoLog As Boolean)
        If Not strMessage = "" Then
            Dim strLogPrefix As String = ""
            Dim LoggingFile As String = ""
            Dim bACR_Trigger As Boolean = False
            Dim strTriggerString As String = ""
            Try
                If bInteractive Then
                    ' Normal messages stay silent when interactive; warnings, errors, system and
                    ' debug messages still pop up.
                    If mStatus = LogMessageEnum.eNormal Then Return
                    MessageBox.Show(strMessage, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Dim strLogDirectory As String

                    Select Case mStatus
                        Case LogMessageEnum.eNormal
                            ' With WorkflowID 7 and name "Import", the prefix is "[0][WF007]" and
                            ' the file is "WF7_Import.log". The ID is padded only in the prefix,
                            ' and the bracketed digit is the severity.
                            strLogPrefix = "[0][WF" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString.PadLeft(3, "0") & "]"
                            LoggingFile = "WF" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString & "_" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString & ".log"
                        Case LogMessageEnum.eWarning
                            strLogPrefix = "[1][WF" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString.PadLeft(3, "0") & "]"
                            LoggingFile = "WF" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString & "_" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString & ".log"
                            ' Warnings and errors are always written whatever the caller passed;
                            ' normal and system messages follow the caller's bDoLog.
                            bDoLog = True
                        Case LogMessageEnum.eError
                            strLogPrefix = "[2][WF" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString.PadLeft(3, "0") & "]"
                            LoggingFile = "WF" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString & "_" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString & ".log"
                            bDoLog = True
                        Case LogMessageEnum.eSystemNormal
                            strLogPrefix = "[0]"
                            LoggingFile = "System.log"
                        Case LogMessageEnum.eSystemWarning
                            strLogPrefix = "[1]"
                            LoggingFile = "System.log"
                        Case LogMessageEnum.eSystemError
                            strLogPrefix = "[2]"
                            LoggingFile = "System.log"
                    End Select

                    'Write to logfile
                    If bDoLog Then
                        ' Without a pool, files go under
                        ' LogDirectory\DaemonNN\<year>\<month>\<day>. Instance 3 gives "Daemon03",
                        ' and month and day are padded to two digits, so each day starts a new
                        ' folder.
                        If gSettingsTriggers.Rows(0).Item("Pool").ToString = "" Then
                            strLogDirectory = gSettingsTriggers.Rows(0).Item("LogDirectory").ToString & "\Daemon" & gSettingsTriggers.Rows(0).Item("Instance").ToString.PadLeft(2, "0") & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0") & "\" & Date.Now.Day.ToString.PadLeft(2, "0")
                        Else
                            ' With a pool, the dated folders sit under the pool name, which can be
                            ' shared by several instances; that is why pooled lines carry the
                            ' instance tag.
                            strLogDirectory = gSettingsTriggers.Rows(0).Item("LogDirectory").ToString & "\" & gSettingsTriggers.Rows(0).Item("Pool").ToString & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0") & "\" & Date.Now.Day.ToString.PadLeft(2, "0")
                        End If

                        ' Only eError is collected, not eSystemError. ErrorID is the counter
                        ' LogMessage already incremented, so the first error collected in a run
                        ' gets the next number after the stored count.
                        If CBool(gSettingsTriggersRuntime.Rows(0).Item("CollectErrors")) = True AndAlso mStatus = LogMessageEnum.eError Then
                            Dim newErrorListItem As New clsErrorList
                            newErrorListItem.Command = gTriggerName
                            newErrorListItem.Timestamp = Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff")
                            newErrorListItem.ErrorID = gSettingsTriggersRuntime.Rows(0).Item("ErrorCounter").ToString
                            newErrorListItem.ErrorMessage = strMessage
                            newErrorListItem.WorkflowName = gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString
                            newErrorListItem.Logfile = strLogDirectory & "\" & LoggingFile
                            gErrorList.Add(newErrorListItem)
                        End If

                        'Check ACR triggers
                        If CBool(gSettingsTriggers.Rows(0).Item("ACR")) = True Then
                            If gACRlist.Count > 0 Then
                                For Each trig As clsTrigger In gACRlist
                                    If Regex.IsMatch(strMessage, trig.varTrigger) Then
                                        strMessage &= vbCrLf & ">>> *** Automatic Crash Recovery triggered by : " & trig.varTrigger & " [" & trig.varDescription & "] ***"
                                        strTriggerString = trig.varTrigger & " [" & trig.varDescription & "]"
                                        bACR_Trigger = True
                                    End If
                                Next
                            End If
                        End If

                        ' EnableLogging gates the file, combined log and database outputs; the web
                        ' monitor and crash recovery below run regardless.
                        If CBool(gSettingsTriggersRuntime.Rows(0).Item("EnableLogging")) = True Then
                            ' CreateDirectory builds the whole dated path in one call, including
                            ' missing parent folders.
                            If Not DirectoryExists(strLogDirectory) Then System.IO.Directory.CreateDirectory(strLogDirectory)

                            'Write to LOGFILE
                            'Retry writing the log entry for about 5 seconds, as _FileCopy and _FileMove retry a
                            'locked file; then the last error goes to the event log (Catch below)
                            Dim intRetry As Integer = 0
                            ' Up to 500 attempts 10 ms apart. On the last failure Throw passes the
                            ' exception to the outer Catch, which also skips the combined log,
                            ' database, web monitor and crash recovery for this message.
                            Do While True
                                Try
                                    Using sw As New StreamWriter(strLogDirectory & "\" & LoggingFile, True, Encoding.Default)
                                        ' Each non-blank line of a multi-line message becomes its
                                        ' own entry with its own timestamp and prefix, which is
                                        ' how the crash-recovery note ends up on a separate line.
                                        Dim strLines As String() = Split(strMessage, vbCrLf, -1, CompareMethod.Text)
                                        For Each strLine In strLines
                                            If Not strLine.Trim = "" Then
                                                If gSettingsTriggers.Rows(0).Item("Pool").ToString = "" Then
                                                    sw.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLogPrefix & " " & strLine)
                                                Else
                                                    ' Pooled lines look like "[03][timestamp][0][WF007]
                                                    ' text", so entries from different instances can be
                                                    ' told apart in a shared file.
                                                    sw.WriteLine("[" & gSettingsTriggers.Rows(0).Item("Instance").ToString.PadLeft(2, "0") & "]" & "[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLogPrefix & " " & strLine)
                                                End If
                                            End If
                                        Next
                                    End Using
                                    Exit Do
                                Catch ex As Exception
                                    intRetry += 1
                                    If intRetry = 500 Then Throw
                                    Thread.Sleep(10)
                                End Try
                            Loop

                            ' The combined log is not dated. It is DaemonNN\All.log without a
                            ' pool, or a file named by the AllLog setting in the pool folder.
                            ' Neither variant adds the instance tag.
                            If CBool(gSettingsTriggers.Rows(0).Item("LogAll")) Then
                                If gSettingsTriggers.Rows(0).Item("Pool").ToString = "" Then
                                    Using swAll As New StreamWriter(gSettingsTriggers.Rows(0).Item("LogDirectory").ToString & "\Daemon" & gSettingsTriggers.Rows(0).Item("Instance").ToString.PadLeft(2, "0") & "\" & "All.log", True, Encoding.Default)
                                        Dim strLines As String() = Split(strMessage, vbCrLf, -1, CompareMethod.Text)
                                        For Each strLine In strLines
                                            If Not strLine.Trim = "" Then
                                                swAll.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLogPrefix & " " & strLine)
                                            End If
                                        Next
                                    End Using
                                Else
                                    Using swAll As New StreamWriter(gSettingsTriggers.Rows(0).Item("LogDirectory").ToString & "\" & gSettingsTriggers.Rows(0).Item("Pool").ToString & "\" & gSettingsTriggers.Rows(0).Item("AllLog").ToString, True, Encoding.Default)
                                        Dim strLines As String() = Split(strMessage, vbCrLf, -1, CompareMethod.Text)
                                        For Each strLine In strLines
                                            If Not strLine.Trim = "" Then
                                                swAll.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLogPrefix & " " & strLine)
                                            End If
                                        Next
                                    End Using
                                End If
                            End If

                            '--- LOG2DATABASE ---
                            If CBool(gSettingsTriggersRuntime.Rows(0).Item("Log2Database")) Then
                                ' The time of day with four fractional digits, e.g.
                                ' "14:05:09.1234567" becomes "14:05:09.1234", and a whole
                                ' second "14:05:09.0000".
                                Log2Database(strMessage, mStatus, Date.Now.ToString("dd-MM-yyyy ") & Date.Now.TimeOfDay.ToString("hh\:mm\:ss\.ffff"))
                            End If

                        End If
                    End If

                    '--- MONITOR WEB ---
                    If CBool(gSettingsTriggersDB.Rows(0).Item("MonitorWarning")) And (mStatus = LogMessageEnum.eWarning Or mStatus = LogMessageEnum.eSystemWarning) Or
                        CBool(gSettingsTriggersDB.Rows(0).Item("MonitorError")) And (mStatus = LogMessageEnum.eError Or mStatus = LogMessageEnum.eSystemError) Then
                        ' VB evaluates And before Or, so this means (MonitorWarning and any
                        ' warning) or (MonitorError and any error). It also runs when bDoLog was
                        ' false.
                        Log2WEB(strMessage, mStatus, Date.Now.ToString("dd-MM-yyyy ") & Date.Now.TimeOfDay.ToString("hh\:mm\:ss\.ffff"))
                    End If

                    '--- Automatic Crash Recovery ---
                    If bACR_Trigger Then
                        ' Launched only after all outputs are written, so the trigger note is
                        ' already recorded.
                        TriggerACR(strTriggerString)
                    End If
                End If
            Catch ex As Exception
                LogEvent("ERROR in _LogMessage [" & ex.Message & "]", EventLogEntryType.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Looks up a product's value in an embedded resource whose name contains "serials.txt", with
    ''' one "name=value" pair per line. The line "Tool=ABC" returns "ABC" for ProductName "Tool".
    ''' The comparison is case-sensitive and the first match wins. Single throws when no resource or
    ''' more than one matches, and any such error yields "".
    ''' </summary>
    Friend Function ReadSerial(ProductName As String) As String
        Try
            Dim assembly As Assembly = Assembly.GetExecutingAssembly()
            Dim Resources As String() = assembly.GetManifestResourceNames()

            Using stream As Stream = assembly.GetManifestResourceStream(Resources.Single(Function(s As String) s.Contains("serials.txt")))
                Using reader As StreamReader = New StreamReader(stream)
                    Do While Not reader.EndOfStream
                        Dim strLine As String = reader.ReadLine
                        ' The first capture group stops at the first "=", so only the text before
                        ' it is compared and everything after it is returned.
                        If Regex.Replace(strLine, "^([^\=]+)\=(.+)", "$1") = ProductName Then
                            Return Regex.Replace(strLine, "^([^\=]+)\=(.+)", "$2")
                        End If
                    Loop
                End Using
            End Using
        Catch ex As Exception
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Releases module state at plugin end. The log database is closed first because that uses
    ''' gDatabase and the settings rows. Collections are then set to Nothing rather than cleared, so
    ''' no routine here that touches them can run afterwards. Errors go to the event log, which
    ''' still needs gInfo and the settings row, and those are dropped last.
    ''' </summary>
    Friend Sub ShutdownPlugin()
        Try
            CloseLogDatabase()

            ' daemonAPI is non-Nothing only if background logging created it.
            If Not daemonAPI Is Nothing Then daemonAPI.Dispose()

            If Not myActiveForm Is Nothing Then myActiveForm = Nothing
            If Not gVariables Is Nothing Then gVariables = Nothing
            If Not gVariablesShared Is Nothing Then gVariablesShared = Nothing
            If Not gVarGroups Is Nothing Then gVarGroups = Nothing
            If Not gACRlist Is Nothing Then gACRlist = Nothing
            If Not gPresetList Is Nothing Then gPresetList = Nothing

            If Not VariablesNew Is Nothing Then VariablesNew = Nothing
            If Not VariablesSharedNew Is Nothing Then VariablesSharedNew = Nothing

            ' disposing all datatables
            If Not gDatabase Is Nothing Then gDatabase = Nothing
            If Not gDatabasePresets Is Nothing Then gDatabasePresets = Nothing

            If Not gSettingsTriggers Is Nothing Then gSettingsTriggers.Dispose()
            If Not gSettingsTriggersDB Is Nothing Then gSettingsTriggersDB.Dispose()
            If Not gSettingsTriggersRuntime Is Nothing Then gSettingsTriggersRuntime.Dispose()

            gInfo = Nothing
            gData = Nothing
        Catch ex As Exception
            LogEvent(">>> ERROR in ShutdownPlugin: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Invalid or inaccessible paths return False instead of throwing, so callers can test any
    ''' string.
    ''' </summary>
    Friend Function DirectoryExists(strDir As String) As Boolean
        Try
            Dim myFolder As DirectoryInfo = New DirectoryInfo(strDir)
            Return myFolder.Exists
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as DirectoryExists but for files; a malformed path yields False.
    ''' </summary>
    Friend Function FileExists(strFile As String) As Boolean
        Try
            Dim myFile As FileInfo = New FileInfo(strFile)
            Return myFile.Exists
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes up to 50 attempts 100 ms apart, about five seconds, to get past a briefly locked file.
    ''' A copy that succeeds on the third attempt leaves intRetry at 2 and returns normally. When
    ''' all attempts fail, only the last error message is rethrown, in a plain Exception.
    ''' </summary>
    Friend Sub _FileCopy(strSource As String, strDestination As String, bOverwrite As Boolean)
        Dim intRetry As Integer = 0
        Dim strError As String = ""
        Do While intRetry < 50
            Try
                System.IO.File.Copy(strSource, strDestination, bOverwrite)
                Exit Do

            Catch ex As Exception
                strError = ex.Message
                Thread.Sleep(100)
                intRetry += 1
            End Try
        Loop

        ' Success exits the loop with a count below 50, so reaching 50 means every attempt failed.
        If intRetry >= 50 Then
            Throw New Exception(strError)
        End If
    End Sub

    ''' <summary>
    ''' Retries like _FileCopy. Overwriting is the default, and because File.Move does not replace
    ''' an existing file, the destination is deleted first.
    ''' </summary>
    Friend Sub _FileMove(strSource As String, strDestination As String, Optional bOverwrite As Boolean = True)
        Dim intRetry As Integer = 0
        Dim strError As String = ""
        Do While intRetry < 50
            Try
                ' If the delete succeeded but the move failed, the next attempt finds no
                ' destination and only retries the move.
                If bOverwrite = True AndAlso FileExists(strDestination) = True Then System.IO.File.Delete(strDestination)
                System.IO.File.Move(strSource, strDestination)
                Exit Do

            Catch ex As Exception
                strError = ex.Message
                Thread.Sleep(100)
                intRetry += 1
            End Try
        Loop

        If intRetry >= 50 Then
            Throw New Exception(strError)
        End If
    End Sub

    ''' <summary>
    ''' Writes one row per message to the configured log table. Every failure path clears the
    ''' runtime Log2Database flag before reporting through LogMessage, which stops database logging
    ''' for the rest of the run instead of recursing.
    ''' </summary>
    Private Sub Log2Database(strMessage As String, mStatus As LogMessageEnum, strTimestamp As String)
        Try
            ' With LogErrors set, only eError and eSystemError messages are stored and everything
            ' else returns here.
            If CBool(gSettingsTriggersDB.Rows(0).Item("LogErrors")) _
                AndAlso mStatus <> LogMessageEnum.eError _
                And mStatus <> LogMessageEnum.eSystemError Then
                Return
            End If

            ' A missing LOGGING entry makes the lookup throw, which the Catch below treats like a
            ' failed insert.
            If DirectCast(gDatabase("LOGGING"), clsDatabase).isOpen Then
                Dim strEvent As String = ""
                Select Case mStatus
                    Case LogMessageEnum.eDebug
                        strEvent = "DEBUG"
                    Case LogMessageEnum.eError
                        strEvent = "ERROR"
                    Case LogMessageEnum.eNormal
                        strEvent = "NORMAL"
                    Case LogMessageEnum.eWarning
                        strEvent = "WARNING"
                    Case LogMessageEnum.eSystemError
                        strEvent = "SYSTEM_ERROR"
                    Case LogMessageEnum.eSystemNormal
                        strEvent = "SYSTEM_NORMAL"
                    Case LogMessageEnum.eSystemWarning
                        strEvent = "SYSTEM_WARNING"
                End Select

                ' The next entry number is the highest LogEntry plus one. If the top row is 41,
                ' the insert uses 42. An empty table or a failed select gives 1.
                Dim intLogId As Integer = 1
                If DirectCast(gDatabase("LOGGING"), clsDatabase).Query("SELECT LogEntry FROM " & gSettingsTriggersRuntime.Rows(0).Item("LogTable").ToString & " ORDER BY LogEntry DESC") Then
                    If DirectCast(gDatabase("LOGGING"), clsDatabase).ReadDataset.Tables(0).Rows.Count > 0 Then
                        intLogId = CInt(DirectCast(gDatabase("LOGGING"), clsDatabase).ReadDataset.Tables(0).Rows(0).Item("LogEntry")) + 1
                    End If
                End If

                ' Single quotes in the message are doubled for the SQL literal, so "it's" is
                ' stored as it's. All values are sent as quoted strings.
                If Not DirectCast(gDatabase("LOGGING"), clsDatabase).Query("INSERT INTO " & gSettingsTriggersRuntime.Rows(0).Item("LogTable").ToString & " (LogEntry, fldTimeStamp, fldStatus, fldMessage) VALUES ('" & intLogId.ToString & "','" & strTimestamp & "','" & strEvent & "','" & Replace(strMessage, "'", "''") & "')") Then
                    gSettingsTriggersRuntime.Rows(0).Item("Log2Database") = False
                    LogMessage(">>> ERROR in Log2Database: " & DirectCast(gDatabase("LOGGING"), clsDatabase).ErrorMessage, LogMessageEnum.eSystemError, True)
                    LogMessage(">>> Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
                End If
            Else
                gSettingsTriggersRuntime.Rows(0).Item("Log2Database") = False
                LogMessage(">>> LogDatabase is no longer open! Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
            End If
        Catch ex As Exception
            gSettingsTriggersRuntime.Rows(0).Item("Log2Database") = False
            LogMessage(">>> ERROR in Log2Database_trigger: " & ex.Message, LogMessageEnum.eSystemError, True)
            LogMessage(">>> Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row into WEB_MONITOR with machine, instance, title, workflow, status and
    ''' message. Failures go only to the event log, so a monitoring error cannot produce another
    ''' monitored error. The status is concatenated as an enum, which VB turns into its number, so
    ''' eError is stored as "2".
    ''' </summary>
    Private Sub Log2WEB(strMessage As String, mStatus As LogMessageEnum, strTimestamp As String)
        Try
            Try
                ' The value is unused. Reading it only probes whether the LOGGING entry exists,
                ' and opens the database when the lookup throws.
                Dim bTest As Boolean = DirectCast(gDatabase("LOGGING"), clsDatabase).isOpen
            Catch ex As Exception
                OpenLogDatabase()
            End Try

            If DirectCast(gDatabase("LOGGING"), clsDatabase).isOpen Then
                If Not DirectCast(gDatabase("LOGGING"), clsDatabase).Query("INSERT INTO WEB_MONITOR (colServer,colTimestamp,colDaemonID,colDaemon,colWorkflow,colWorkflowID,colStatus,colMessage) VALUES ('" & SystemInformation.ComputerName.ToUpper & "','" & strTimestamp & "','" & gSettingsTriggers.Rows(0).Item("Instance").ToString & "','" & Replace(gSettingsTriggersDB.Rows(0).Item("Title").ToString, "'", "''") & "','" & Replace(gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString, "'", "''") & "','" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowID").ToString & "','" & mStatus & "','" & Replace(strMessage, "'", "''") & "')") Then
                    LogEvent("ERROR in Log2WEB_trigger: " & DirectCast(gDatabase("LOGGING"), clsDatabase).ErrorMessage, EventLogEntryType.Error)
                End If
            End If
        Catch ex As Exception
            LogEvent(">>> ERROR in Log2WEB_trigger: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the log database only when its preset is configured. Every path that does not reach
    ''' the Return, including an unconfigured preset, turns Log2Database off and logs a system
    ''' error.
    ''' </summary>
    Friend Sub OpenLogDatabase()
        Dim strError As String = "could not open Logdatabase!"
        Try
            If gDBlog.dbDriver <> DatabaseDriver.dbNotConfigured Then
                OpenDatabase(gDBlog)

                If DirectCast(gDatabase("LOGGING"), clsDatabase).isOpen Then
                    ' Appends the instance to the table name once, in upper case. "log" with
                    ' instance "3" becomes "LOG3"; a later call sees the trailing "3" and leaves
                    ' it alone.
                    If Not Right(gSettingsTriggersRuntime.Rows(0).Item("LogTable").ToString, gSettingsTriggers.Rows(0).Item("Instance").ToString.Length) = gSettingsTriggers.Rows(0).Item("Instance").ToString Then
                        gSettingsTriggersRuntime.Rows(0).Item("LogTable") = (gSettingsTriggersRuntime.Rows(0).Item("LogTable").ToString & gSettingsTriggers.Rows(0).Item("Instance").ToString).ToUpper
                    End If
                    Return

                Else
                    strError = DirectCast(gDatabase("LOGGING"), clsDatabase).ErrorMessage
                End If
            End If
        Catch ex As Exception
            strError = ex.Message
        End Try

        gSettingsTriggersRuntime.Rows(0).Item("Log2Database") = False
        LogMessage(">>> ERROR in OpenLogDatabase: " & strError, LogMessageEnum.eSystemError, True)
    End Sub

    ''' <summary>
    ''' Builds a clsDatabase from the preset and stores it in gDatabase under the preset's name. A
    ''' failed Add, such as a duplicate key, is ignored, so an existing entry with that name is the
    ''' one opened.
    ''' </summary>
    Private Sub OpenDatabase(lDatabase As clsDBpreset)
        Try
            Dim newDB As New clsDatabase
            newDB.dbDriver = lDatabase.dbDriver
            newDB.strHandle = lDatabase.dbName
            newDB.strDescription = lDatabase.dbDescription
            newDB.intConnectionTimeout = lDatabase.dbConnectionTimeout
            newDB.intQueryTimeout = lDatabase.dbQueryTimeout
            Try
                gDatabase.Add(newDB, lDatabase.dbName)
            Catch ex As Exception
            End Try

            If lDatabase.dbDriver <> DatabaseDriver.dbNotConfigured Then
                gDatabaseError = ""
                If Not PresetOpenDatabase(lDatabase, gDatabase(lDatabase.dbName)) Then GoTo ErrorHandler
            End If

        Catch ex As Exception
            gDatabaseError = ex.Message
            GoTo ErrorHandler
        End Try

        ' Keeps the success path from falling into the error block below.
        Exit Sub

ErrorHandler:
        ' On failure, database logging is disabled, the error is reported and the handle named
        ' LOGGING is closed, whatever name the preset had.
        gSettingsTriggersRuntime.Rows(0).Item("Log2Database") = False
        LogMessage(">>> ERROR in OpenDatabase: " & gDatabaseError, LogMessageEnum.eSystemError, True)
        dbClose("LOGGING")
    End Sub

    ''' <summary>
    ''' Close errors are ignored, so shutdown continues even when no log database was opened.
    ''' </summary>
    Friend Sub CloseLogDatabase()
        Try
            dbClose("LOGGING")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' If looking up or closing the handle throws, the entry is removed from gDatabase so later
    ''' lookups no longer find a broken connection.
    ''' </summary>
    Private Sub dbClose(strHandle As String)
        Try
            If DirectCast(gDatabase(strHandle), clsDatabase).isOpen Then
                DirectCast(gDatabase(strHandle), clsDatabase).Close()
            End If
        Catch
            gDatabase.Remove(strHandle)
        End Try
    End Sub

    ''' <summary>
    ''' Starts Utilities.exe from the Tools folder next to the application folder, passing
    ''' "-restart" and the service name with the instance appended; service "Svc" with instance "2"
    ''' gives "Svc2". Shell does not wait for it, and the window is hidden.
    ''' </summary>
    Private Sub TriggerACR(strTriggerString As String)
        'Trigger the Automatic Crash Recovery process
        Try
            LogEvent("Automatic Crash Recovery triggered by: " & strTriggerString, EventLogEntryType.Warning)
            Shell(Application.StartupPath & "\..\Tools\Utilities.exe -restart " & gInfo.ServiceName & gSettingsTriggers.Rows(0).Item("Instance").ToString, AppWinStyle.Hide)
        Catch ex As Exception
            LogEvent(">>> ERROR in TriggerACR: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The event source is the service name, the instance, "_" and the trigger name. If writing
    ''' with that source fails, it retries with the service name plus "_??". Every entry ends with a
    ''' "[TRIGGER]" line.
    ''' </summary>
    Friend Sub LogEvent(Message As String, logType As EventLogEntryType)
        Try
            EventLog.WriteEntry(gInfo.ServiceName & gSettingsTriggers.Rows(0).Item("Instance").ToString & "_" & gTriggerName, Message & vbCrLf & "[TRIGGER]", logType)
        Catch ex As Exception
            EventLog.WriteEntry(gInfo.ServiceName & "_??", Message & vbCrLf & "[TRIGGER]", logType)
        End Try
    End Sub

    ''' <summary>
    ''' Expands each &lt;name&gt; token and repeats whole passes until a pass leaves the string
    ''' unchanged, so values that contain placeholders are expanded too. If A is "&lt;B&gt;" and B
    ''' is "x", "&lt;A&gt;" becomes "&lt;B&gt;", then "x", and the third pass stops. Unknown tokens
    ''' stay as they are. On an exception the partly expanded string is returned.
    ''' </summary>
    Friend Function ReplaceCommandInterpreter(strCommand As String) As String
        Try
            If strCommand = "" Then Return ""

            Dim UserVars As New Collection
            Dim strKey1 As String

            '------------------------ REPLACE USER VARIABLES (NEW) ------------------------
            Do
                ' The string's hash before the pass is compared with the hash after it to detect
                ' whether anything changed.
                strKey1 = strCommand.GetHashCode.ToString
                ' Tokens cannot contain angle brackets, so "<<A>>" matches only the inner "<A>".
                Dim strColMatch As MatchCollection = Regex.Matches(strCommand, "<[^<>]+>")

                If strColMatch.Count <= 0 Then Exit Do
                For Each objMatch As Match In strColMatch
                    ' Strips the brackets, turning "<YYYY>" into "YYYY".
                    Dim strVariable As String = objMatch.Value.Substring(1, objMatch.Value.Length - 2)
                    Dim strKeyword As String = Regex.Escape(objMatch.Value)
                    ' Local variables win over shared ones and both win over keywords, so a
                    ' variable named YYYY hides the year keyword. Regex.Replace swaps every
                    ' occurrence of the token, so later duplicates in this pass find nothing left.
                    If IsLocalUserVar(strVariable) Then
                        strCommand = Regex.Replace(strCommand, strKeyword, DirectCast(gVariables(strVariable), clsVariable).varValue)

                    ElseIf IsSharedUserVar(strVariable) Then
                        strCommand = Regex.Replace(strCommand, strKeyword, DirectCast(gVariablesShared(strVariable), clsVariable).varValue)

                    Else
                        ' Keywords match case-insensitively. "MM" means minutes and "DATE_MM"
                        ' means month, while "MMM" is the month's short name in the current
                        ' culture.
                        Select Case strVariable.ToUpper
                            Case "DD-MMM-YYYY"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("dd-MMM-yyyy"))

                            Case "YYYY-MM-DD"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("yyyy-MM-dd"))

                            Case "DD-MM-YYYY"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("dd-MM-yyyy"))

                            Case "DDMMYYYY"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("ddMMyyyy"))

                            Case "YYYYMMDD"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("yyyyMMdd"))

                            Case "DD"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("dd"))

                            Case "MMM"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("MMM"))

                            Case "DATE_MM"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("MM"))

                            Case "DATE_M"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("M"))

                            Case "YYYY"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("yyyy"))

                            Case "YY"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("yy"))

                            Case "WEEKNUM"
                                ' ISO week number from GetIso8601WeekOfYear, as 1 to 53.
                                strCommand = Regex.Replace(strCommand, strKeyword, GetIso8601WeekOfYear(Date.Now).ToString)

                            Case "DAYOFWEEK"
                                ' Monday is "1" through Sunday "7".
                                strCommand = Regex.Replace(strCommand, strKeyword, GetWeekday(Date.Now))

                            Case "DAYOFYEAR"
                                strCommand = Regex.Replace(strCommand, strKeyword, Now.DayOfYear.ToString)

                            Case "QUARTER"
                                ' Quarter of the year, from 1 to 4.
                                strCommand = Regex.Replace(strCommand, strKeyword, DatePart(DateInterval.Quarter, Date.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1).ToString)

                            Case "HH:MM:SS"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("HH:mm:ss"))

                            Case "HHMMSS"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("HHmmss"))

                            Case "HH:MM"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("HH:mm"))

                            Case "HH"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("HH"))

                            Case "MM"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("mm"))

                            Case "SS"
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.ToString("ss"))

                            Case "MS"
                                ' Milliseconds padded to three digits, so 7 becomes "007".
                                strCommand = Regex.Replace(strCommand, strKeyword, Date.Now.Millisecond.ToString.PadLeft(3, "0"))

                            Case "COMPUTERNAME"
                                strCommand = Regex.Replace(strCommand, strKeyword, SystemInformation.ComputerName.ToUpper)

                        End Select
                    End If
                Next

            Loop While strKey1 <> strCommand.GetHashCode.ToString
        Catch ex As Exception
        End Try

        Return strCommand
    End Function

    ''' <summary>
    ''' True when gVariables holds a clsVariable under that key. A missing key or a failed cast
    ''' throws and yields False. The self-assignment only forces the lookup, and VB Collection keys
    ''' compare case-insensitively.
    ''' </summary>
    Friend Function IsLocalUserVar(VarName As String) As Boolean
        Try
            DirectCast(gVariables(VarName), clsVariable).varValue = DirectCast(gVariables(VarName), clsVariable).varValue
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shifts Monday to Wednesday forward three days so the .NET first-four-day week matches ISO at
    ''' year boundaries. A Monday on the last day of a year whose next day is a Tuesday moves to
    ''' Thursday, 3 January, and gets week 1.
    ''' </summary>
    Private Function GetIso8601WeekOfYear(time As DateTime) As Integer
        Dim day As System.Globalization.Calendar = CultureInfo.InvariantCulture.Calendar
        ' GetDayOfWeek numbers Sunday as 0, so 1 to 3 are Monday to Wednesday.
        Dim weekNum As Integer = day.GetDayOfWeek(time)
        If weekNum >= 1 AndAlso weekNum <= 3 Then time = time.AddDays(3)
        Return day.GetWeekOfYear(time, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
    End Function

    Private Function GetWeekday(lDate As Date) As String
        Try
            Select Case lDate.DayOfWeek
                Case DayOfWeek.Monday : Return "1"
                Case DayOfWeek.Tuesday : Return "2"
                Case DayOfWeek.Wednesday : Return "3"
                Case DayOfWeek.Thursday : Return "4"
                Case DayOfWeek.Friday : Return "5"
                Case DayOfWeek.Saturday : Return "6"
                Case DayOfWeek.Sunday : Return "7"
                Case Else : Return "0"
            End Select
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Same test as IsLocalUserVar, against gVariablesShared.
    ''' </summary>
    Friend Function IsSharedUserVar(VarName As String) As Boolean
        Try
            DirectCast(gVariablesShared(VarName), clsVariable).varValue = DirectCast(gVariablesShared(VarName), clsVariable).varValue
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Another name for ReplaceCommandInterpreter, with the same result.
    ''' </summary>
    Friend Function CommandInterpreter(strData As String) As String
        Return ReplaceCommandInterpreter(strData)
    End Function

    ''' <summary>
    ''' Has the EventHandler signature so it can serve as a menu click handler. On OK the new
    ''' variable is added under its name to gVariables and to VariablesNew. A name that is already
    ''' taken makes Add throw, which shows a message box.
    ''' </summary>
    Public Sub AddVariable_Click(sender As Object, e As EventArgs)
        Try
            Using formVar As New frmAddVariable
                formVar.lblHeader.Text = "Add Variable"
                If formVar.ShowDialog(myActiveForm) = DialogResult.OK Then
                    gVariables.Add(formVar.newVar, formVar.newVar.varName)
                    VariablesNew.Add(formVar.newVar, formVar.newVar.varName)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as AddVariable_Click, but fills gVariablesShared and VariablesSharedNew.
    ''' </summary>
    Public Sub AddVariableShared_Click(sender As Object, e As EventArgs)
        Try
            Using formVar As New frmAddVariable
                formVar.lblHeader.Text = "Add Shared Variable"
                If formVar.ShowDialog(myActiveForm) = DialogResult.OK Then
                    gVariablesShared.Add(formVar.newVar, formVar.newVar.varName)
                    VariablesSharedNew.Add(formVar.newVar, formVar.newVar.varName)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Serializes the new local variables, then the new shared ones. Each record is STD or SHARED,
    ''' then name, value, group and description, each followed by MASTER_SEP_7, and ends with
    ''' "1]::[" or "0]::[" for read-only. An error stops only its own loop and keeps what was built
    ''' so far.
    ''' </summary>
    Friend Function PrepareNewVariables() As String
        Dim strResult As String = ""
        Try
            For Each var As clsVariable In VariablesNew
                strResult &= "STD" & MASTER_SEP_7 & var.varName & MASTER_SEP_7 & var.varValue & MASTER_SEP_7 &
                  var.varGroup & MASTER_SEP_7 & var.varDescription & MASTER_SEP_7
                If var.varReadOnly Then
                    strResult &= "1]::["
                Else
                    strResult &= "0]::["
                End If

            Next
        Catch
        End Try

        Try
            For Each var As clsVariable In VariablesSharedNew
                strResult &= "SHARED" & MASTER_SEP_7 & var.varName & MASTER_SEP_7 & var.varValue & MASTER_SEP_7 &
                  var.varGroup & MASTER_SEP_7 & var.varDescription & MASTER_SEP_7
                If var.varReadOnly Then
                    strResult &= "1]::["
                Else
                    strResult &= "0]::["
                End If

            Next
        Catch
        End Try

        Return strResult
    End Function

    ''' <summary>
    ''' Inserts the clicked menu item's text at the caret of the active text box, replacing any
    ''' selection. With the caret at 4 and item text "abc", the caret ends at 7. Parentheses are
    ''' wrapped in braces because SendKeys treats them as special, and the text box branches insert
    ''' that same converted text. Other controls, and any error, fall back to SendKeys.
    ''' </summary>
    Private Sub myContextMenu_Click(sender As Object, e As EventArgs)
        Try
            Dim intStartPositionCursor As Integer = 0

            If TypeOf myActiveForm.ActiveControl Is TextBox Then
                intStartPositionCursor = DirectCast(myActiveForm.ActiveControl, TextBox).SelectionStart
                If DirectCast(myActiveForm.ActiveControl, TextBox).SelectionLength > 0 Then DirectCast(myActiveForm.ActiveControl, TextBox).SelectedText = ""
                myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(intStartPositionCursor, DirectCast(sender, ToolStripMenuItem).Text.Replace("(", "{(}").Replace(")", "{)}"))
                DirectCast(myActiveForm.ActiveControl, TextBox).SelectionStart = intStartPositionCursor + (DirectCast(sender, ToolStripMenuItem)).Text.Replace("(", "{(}").Replace(")", "{)}").Length
            ElseIf TypeOf myActiveForm.ActiveControl Is KryptonTextBox Then
                intStartPositionCursor = DirectCast(myActiveForm.ActiveControl, KryptonTextBox).SelectionStart
                If DirectCast(myActiveForm.ActiveControl, KryptonTextBox).SelectionLength > 0 Then DirectCast(myActiveForm.ActiveControl, KryptonTextBox).SelectedText = ""
                myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(intStartPositionCursor, DirectCast(sender, ToolStripMenuItem).Text.Replace("(", "{(}").Replace(")", "{)}"))
                DirectCast(myActiveForm.ActiveControl, KryptonTextBox).SelectionStart = intStartPositionCursor + (DirectCast(sender, ToolStripMenuItem)).Text.Replace("(", "{(}").Replace(")", "{)}").Length
            Else
                SendKeys.Send(DirectCast(sender, ToolStripMenuItem).Text.Replace("(", "{(}").Replace(")", "{)}"))
            End If
        Catch ex As Exception
            SendKeys.Send(DirectCast(sender, ToolStripMenuItem).Text.Replace("(", "{(}").Replace(")", "{)}"))
        End Try
    End Sub

    ''' <summary>
    ''' Rejects names with characters other than letters, digits, "-", "_" and ":"; "my var" fails
    ''' on its space, and that message shows even when bSilent is set. extraCheck 0 or 1 tests the
    ''' local collection, 2 the shared one, and any other value skips the existence check.
    ''' </summary>
    Friend Function CheckUserVar(varName As String, bOnlyCheckName As Boolean, bSilent As Boolean, Optional extraCheck As Integer = 0) As Boolean
        Try
            If Regex.IsMatch(varName, "[^0-9a-zA-Z\-_:]") Then
                MessageBox.Show("Variable contains illegal characters!" & vbCrLf & vbCrLf & "Allowed are: 0-9 a-Z -_:", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            Select Case extraCheck
                Case 0, 1
                    If LocalUserVarTest(varName) Then
                        If Not bSilent Then MessageBox.Show("Variable " & varName & " already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If

                Case 2
                    If SharedUserVarTest(varName) Then
                        If Not bSilent Then MessageBox.Show("Variable " & varName & " already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
            End Select
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Function LocalUserVarTest(strVarname As String) As Boolean
        Try
            ' "0" and "1" always count as taken, so they can never be used as names.
            If strVarname = "0" Or strVarname = "1" Then Return True
            Dim strTest As String = DirectCast(gVariables(strVarname), clsVariable).varValue
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shared counterpart of LocalUserVarTest, with the same reserved names.
    ''' </summary>
    Private Function SharedUserVarTest(strVarname As String) As Boolean
        Try
            If strVarname = "0" Or strVarname = "1" Then Return True
            Dim strTest As String = DirectCast(gVariablesShared(strVarname), clsVariable).varValue
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a setting text to an Encoding. "codepage 850" parses the number after the word, matched
    ''' case-insensitively. Names with "NOBOM" switch the byte order mark off, and unlisted names go
    ''' to Encoding.GetEncoding. Errors are logged as eError, which counts toward ErrorCounter, and
    ''' Encoding.Default is returned.
    ''' </summary>
    Friend Function GetEncoding(strEncoding As String, Optional strFile As String = "") As System.Text.Encoding
        Try
            If Regex.IsMatch(strEncoding, "(?i:codepage)") Then
                Return System.Text.Encoding.GetEncoding(Integer.Parse(Regex.Replace(strEncoding, "(?i:codepage)(.+)", "$1").Trim))
            End If

            Select Case strEncoding.ToUpper
                Case "DEFAULT", "ANSI"
                    Return Encoding.Default

                Case "AUTODETECT"
                    If strFile <> "" Then
                        Try
                            Using sr As StreamReader = New StreamReader(strFile, True)
                                ' StreamReader detects a byte order mark only once it reads, so
                                ' the file is read first. Without a BOM, CurrentEncoding stays at
                                ' the reader's UTF-8 default.
                                If sr.Peek() >= 0 Then sr.ReadToEnd()
                                Return sr.CurrentEncoding
                            End Using
                        Catch ex As Exception
                            Return Encoding.Default
                        End Try
                    Else
                        Return Encoding.Default
                    End If

                Case "ASCII"
                    Return Encoding.ASCII

                Case "BIGENDIANUNICODE", "BIGENDIANUNICODE NOBOM"
                    Return New UnicodeEncoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))

                Case "UNICODE", "UNICODE NOBOM"
                    Return New UnicodeEncoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))

                Case "BIGENDIANUTF32", "BIGENDIANUTF-32", "BIGENDIANUTF32 NOBOM", "BIGENDIANUTF-32 NOBOM"
                    Return New UTF32Encoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))

                Case "UTF32", "UTF-32", "UTF32 NOBOM", "UTF-32 NOBOM"
                    Return New UTF32Encoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))

                Case "UTF8", "UTF-8", "UTF8 NOBOM", "UTF-8 NOBOM"
                    Return New UTF8Encoding(Not strEncoding.ToUpper.Contains("NOBOM"))

                Case "UTF7", "UTF-7"
                    Return New UTF7Encoding()

                Case Else
                    Return System.Text.Encoding.GetEncoding(strEncoding)
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in GetEncoding: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return Encoding.Default
    End Function

    ''' <summary>
    ''' Wraps the Collection, which implements IList, and sorts it in place with the default
    ''' comparer. The same instance is returned, and sort errors are ignored.
    ''' </summary>
    Friend Function SortStringCollection(Col As Collection) As Collection
        Try
            ArrayList.Adapter(Col).Sort()
        Catch
        End Try

        Return Col
    End Function

End Module
