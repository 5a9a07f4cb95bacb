' Holds the plugin's shared state (settings tables, user and shared variable collections,
' crash-recovery triggers, presets) and the helpers every command relies on. Placeholders such as
' <name> in command text are resolved by ReplaceCommandInterpreter, first against local user
' variables, then shared ones, then built-in date and time tokens, repeating until a pass changes
' nothing. LogMessage counts errors and then either hands the message to the host service's COM
' API or calls _LogMessage, which writes dated log files and can also feed a log database table, a
' web monitor table and an automatic restart. The logging paths read row 0 of gSettings,
' gSettingsRuntime and gSettingsDB, so those tables need a row before anything is logged;
' ShutdownPlugin closes the log database and resets or disposes the shared state. Other helpers
' pack text as GZip plus Base64, retry locked file copies and moves, map encoding names and check
' variable names.
Imports System.IO.Compression
Imports System.Text
Imports System.IO
Imports System.Globalization
Imports System.Text.RegularExpressions

Module modCommon
    'Public Data Declarations Common to All Modules

    Friend MAXDATA As Integer = 75
    Public Const PWIDENT As String = "_$PW$_"                           'hidden variable identifier for user defined variables
    Friend gRegistered As Boolean = False
    Friend gTrial As Boolean = False
    Friend gSettings As New DataTable                                   'Table for daemon settings
    Friend gSettingsDB As New DataTable                                 'Table for daemon database log settings
    Friend gSettingsRuntime As New DataTable                            'Table for daemon settings
    Friend gRecordData As New DataTable                                 'Table for recorded Data
    Friend gRecordDataSet As New DataSet
    Friend gDataTable As New DataTable
    Friend gUpdatedVariables As New DataTable
    ''' <summary>
    ''' Local user variables, keyed by name, holding clsVariable items; an unknown key makes the
    ''' indexer throw, which IsLocalUserVar and LocalUserVarTest use as their "not found" signal.
    ''' </summary>
    Friend gVariables As New Collection
    ''' <summary>
    ''' Shared user variables, keyed and probed the same way as gVariables;
    ''' ReplaceCommandInterpreter consults them only after the local ones, so a local name hides a
    ''' shared one.
    ''' </summary>
    Friend gVariablesShared As New Collection
    Friend gvarGroups As New Collection
    ''' <summary>
    ''' Its ServiceName is used to build the COM ProgID of the host API, the event log source and
    ''' the restart command line.
    ''' </summary>
    Friend gInfo As ProductInfo                   'Info data
    Friend pluginInfo As List(Of clsPluginInfo)
    Friend gData() As String                                            'Array of informations to be added 
    Friend gAbort As Boolean                                            'Global Error Flag for Skip Commands
    ''' <summary>
    ''' clsTrigger items whose varTrigger is a regular expression tested against each message logged
    ''' by _LogMessage when ACR is enabled.
    ''' </summary>
    Friend gACRlist As New Collection                                   'Global List of Triggers for ACR
    Friend gPresetListString As String                                  'stores the source of the preset string
    Friend gPresetList As New Collection                                'Global List of Presets
    ''' <summary>
    ''' Variables added through the GUI handlers in this module; PrepareNewVariables serializes them
    ''' (and VariablesSharedNew) for the host.
    ''' </summary>
    Friend VariablesNew As New Collection                               'needed for visual plugin
    Friend VariablesSharedNew As New Collection                         'needed for visual plugin
    Friend gAllowAddVar As Boolean = False                              'used for visual plugin command
    Friend gAllowAddSharedVar As Boolean = False                        'used for visual plugin command
    ''' <summary>
    ''' Set by LogMessage whenever an error or system error is logged.
    ''' </summary>
    Friend gError As Boolean = False                                    'used for visual plugin 
    ''' <summary>
    ''' Owner window for the dialogs opened by the GUI handlers.
    ''' </summary>
    Friend myActiveForm As Object
    Friend gPluginName As String = ""                                   'used for Plugin Commands
    Friend gCommandName As String = ""                                  'used for Plugin Commands
    ''' <summary>
    ''' Connection preset that OpenLogDatabase opens as the log database.
    ''' </summary>
    Friend gDBlog As New clsDBpreset
    ''' <summary>
    ''' Late-bound host API object, created on first use from "&lt;ServiceName&gt;.comAPI" and then
    ''' reused by API_CommandInterpreter and LogMessage; ShutdownPlugin disposes it.
    ''' </summary>
    Private daemonAPI As Object = Nothing


    ''' <summary>
    ''' Looks up a product's value in the embedded resource whose name contains "serials.txt",
    ''' reading it line by line as "key=value". If no resource or more than one resource name
    ''' matches, Single throws; that, a read error or no matching key all end in "".
    ''' </summary>
    Friend Function ReadSerial(ProductName As String) As String
        Try

            'read serials.txt
            Dim myassembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
            Dim names As String() = myassembly.GetManifestResourceNames()
            Using stream As Stream = myassembly.GetManifestResourceStream(names.Single(Function(x) x.Contains("serials.txt")))
                Using reader As StreamReader = New StreamReader(stream)
                    Do Until reader.EndOfStream()
                        Dim strLine As String = reader.ReadLine()
                        ' The key is everything before the first "=" and the value everything
                        ' after it, so the line "A=B=C" gives key "A" and value "B=C"; the first
                        ' matching line wins.
                        If Regex.Replace(strLine, "^([^\=]+)\=(.+)", "$1") = ProductName Then Return Regex.Replace(strLine, "^([^\=]+)\=(.+)", "$2")
                    Loop
                End Using
            End Using

        Catch ex As Exception

        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Expands every &lt;token&gt; in a command string. Each pass collects the bracketed tokens,
    ''' replaces user variables by their values and known built-in tokens by the current date, time
    ''' or computer name, and leaves unknown tokens untouched. Passes repeat while the string keeps
    ''' changing, so values that themselves contain placeholders are expanded too.
    ''' </summary>
    Friend Function ReplaceCommandInterpreter(strCommand As String) As String
        Try
            ' Empty input returns at once without entering the loop.
            If strCommand = "" Then Return ""
            Dim strCmdHash As String
            Dim iCmdHash As Integer

            ' Hash of the text before the pass; the loop stops once the hash after a pass equals
            ' it. Example: "<a>" with a = "x<b>" and b = "y" becomes "x<b>" on the first pass and
            ' "xy" on the second, and a third pass changes nothing.
            Do
                iCmdHash = strCommand.GetHashCode
                strCmdHash = iCmdHash.ToString

                ' Only innermost tokens match, since no < or > may appear between the brackets: in
                ' "<a<b>>" the first pass sees just "<b>", and "<a...>" can match once "<b>" has
                ' been replaced.
                Dim matches As MatchCollection = Regex.Matches(strCommand, "<[^<>]+>")
                If matches.Count > 0 Then
                    For Each match As Match In matches
                        ' Token name without its angle brackets, e.g. "<Total>" gives "Total".
                        Dim strMatch As String = match.Value.Substring(1, match.Value.Length - 2)
                        ' The whole token, escaped so Regex.Replace matches it literally; every
                        ' occurrence in the string is replaced at once, so a repeated token finds
                        ' nothing left on its later iterations.
                        Dim strMatch2 As String = Regex.Escape(match.Value)

                        'Check for "User Variables first !"
                        If IsLocalUserVar(strMatch) Then    'get local user variable
                            ' "$" is doubled because a .NET replacement string treats "$" as a
                            ' group reference; this way a value such as "$1" is inserted as
                            ' written.
                            strCommand = Regex.Replace(strCommand, strMatch2, CType(gVariables(strMatch), clsVariable).varValue.Replace("$", "$$"))
                            Continue For
                        ElseIf IsSharedUserVar(strMatch) Then    'get global user variable
                            strCommand = Regex.Replace(strCommand, strMatch2, CType(gVariablesShared(strMatch), clsVariable).varValue.Replace("$", "$$"))
                            Continue For
                        End If

                        'then go on checking for internal variables!
                        Select Case strMatch.ToUpper
                            'handle date formats separately since strMatch may have been converted to uppercase!!!
                            Case "DD-MMM-YYYY"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("dd-MMM-yyyy"))
                            Case "YYYY-MM-DD"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("yyyy-MM-dd"))
                            Case "DD-MM-YYYY"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("dd-MM-yyyy"))
                            Case "DDMMYYYY"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("ddMMyyyy"))
                            Case "YYYYMMDD"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("yyyyMMdd"))
                            Case "DD"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("dd"))
                            Case "MMM"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("MMM"))
                            Case "DATE_MM"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("MM"))
                            Case "DATE_M"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("M"))
                            Case "YYYY"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("yyyy"))
                            Case "YY"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("yy"))
                            Case "WEEKNUM"
                                ' ISO 8601 week number, see GetIso8601WeekOfYear.
                                strCommand = Regex.Replace(strCommand, strMatch2, GetIso8601WeekOfYear(Date.Now).ToString)
                            Case "DAYOFWEEK"
                                ' Day number with Monday as "1" and Sunday as "7".
                                strCommand = Regex.Replace(strCommand, strMatch2, GetWeekday(Date.Now))
                            Case "DAYOFYEAR"
                                strCommand = Regex.Replace(strCommand, strMatch2, Now.DayOfYear.ToString)
                            Case "QUARTER"
                                ' Quarter of the current date, 1 to 4.
                                strCommand = Regex.Replace(strCommand, strMatch2, DatePart(DateInterval.Quarter, Date.Now).ToString)
                            Case "HH:MM:SS"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("HH:mm:ss"))
                            Case "HHMMSS"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("HHmmss"))
                            Case "HH:MM"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("HH:mm"))
                            Case "HH"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("HH"))
                            Case "MM"
                                ' Because tokens are compared in upper case, "MM" here means
                                ' minutes; the month number is only available through DATE_MM (two
                                ' digits) and DATE_M (no leading zero).
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("mm"))
                            Case "SS"
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.ToString("ss"))
                            Case "MS"
                                ' Milliseconds padded to three digits, so 7 becomes "007".
                                strCommand = Regex.Replace(strCommand, strMatch2, Date.Now.Millisecond.ToString.PadLeft(3, "0"c))
                            Case "COMPUTERNAME"
                                strCommand = Regex.Replace(strCommand, strMatch2, SystemInformation.ComputerName.ToUpper)
                        End Select
                    Next match
                End If
                ' Hash after the pass; if it equals the hash taken at the start of the pass,
                ' nothing was replaced and the loop ends.
                iCmdHash = strCommand.GetHashCode
            Loop While iCmdHash.ToString <> strCmdHash

        Catch ex As Exception
        End Try
        ' After an exception the string is returned with whatever replacements were already made.
        Return strCommand
    End Function

    ''' <summary>
    ''' Tells whether VarName is a key in gVariables: reading and writing back varValue is only the
    ''' probe, and the collection's indexer throws for a missing key, which maps to False. VB
    ''' Collection keys compare without regard to case.
    ''' </summary>
    Friend Function IsLocalUserVar(VarName As String) As Boolean
        Try
            CType(gVariables(VarName), clsVariable).varValue = CType(gVariables(VarName), clsVariable).varValue
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the ISO 8601 week number by moving Monday to Wednesday forward three days, so that
    ''' the calendar's FirstFourDayWeek rule with a Monday start gives ISO weeks. For example, a
    ''' Monday in the last days of December whose week belongs to the next year is shifted into
    ''' January and reported as week 1 rather than 53.
    ''' </summary>
    Private Function GetIso8601WeekOfYear(time As DateTime) As Integer
        ' Seriously cheat.  If its Monday, Tuesday or Wednesday, then it'll 
        ' be the same week# as whatever Thursday, Friday or Saturday are,
        ' and we always get those right
        Dim day As DayOfWeek = CultureInfo.InvariantCulture.Calendar.GetDayOfWeek(time)
        If day >= DayOfWeek.Monday AndAlso day <= DayOfWeek.Wednesday Then
            time = time.AddDays(3)
        End If

        ' Return the week of our adjusted day
        Return CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(time, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
    End Function

    ''' <summary>
    ''' Maps the day of week to an ISO-style number as text, "1" for Monday through "7" for Sunday.
    ''' </summary>
    Private Function GetWeekday(lDate As Date) As String
        Try
            Select Case lDate.DayOfWeek
                Case DayOfWeek.Monday
                    Return "1"
                Case DayOfWeek.Tuesday
                    Return "2"
                Case DayOfWeek.Wednesday
                    Return "3"
                Case DayOfWeek.Thursday
                    Return "4"
                Case DayOfWeek.Friday
                    Return "5"
                Case DayOfWeek.Saturday
                    Return "6"
                Case DayOfWeek.Sunday
                    Return "7"
                Case Else
                    Return "0"
            End Select
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Same probe as IsLocalUserVar, against gVariablesShared.
    ''' </summary>
    Friend Function IsSharedUserVar(VarName As String) As Boolean
        Try
            CType(gVariablesShared(VarName), clsVariable).varValue = CType(gVariablesShared(VarName), clsVariable).varValue
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resolves placeholders locally through ReplaceCommandInterpreter, without calling the host
    ''' API.
    ''' </summary>
    Friend Function CommandInterpreter(ByVal strData As String) As String
        Return ReplaceCommandInterpreter(strData)
    End Function

    ''' <summary>
    ''' Asks the host service's API to expand the text. On any failure, whether creating the COM
    ''' object or making the call, the error goes to the event log and the input is returned
    ''' unchanged.
    ''' </summary>
    Friend Function API_CommandInterpreter(ByVal strData As String) As String
        Try
            ' Created on first use only; if creation fails the field stays Nothing, so the next
            ' call tries again.
            If daemonAPI Is Nothing Then daemonAPI = CreateObject(gInfo.ServiceName & ".comAPI")
            Try
                Return daemonAPI.CommandInterpreter(strData).ToString
            Catch ex As Exception
                LogEvent("ERROR in API_CommandInterpreter [1][" & gCommandName & "] " & ex.Message, EventLogEntryType.Error)
            End Try
        Catch ex As Exception
            LogEvent("ERROR in API_CommandInterpreter [3][" & gCommandName & "] " & ex.Message, EventLogEntryType.Error)
        End Try
        Return strData
    End Function

    ''' <summary>
    ''' System statuses occupy 3 to 5 in the same order as 0 to 2, so _LogMessage gets their tag by
    ''' subtracting eSystemNormal (eSystemError gives 5 - 3 = 2). eDebug matches no case in
    ''' _LogMessage's Select.
    ''' </summary>
    Friend Enum LogMessageEnum As Integer
        eNormal = 0         '[0] Normal Logmessage (NOT equalling a success status!!!)
        eWarning = 1        '[1] Warning Logmessage
        eError = 2          '[2] Error Logmessage
        eSystemNormal = 3   '[3] Normal System Logmessage (Daemon Status Messages)
        eSystemWarning = 4  '[4] Warning System Logmessage (Not currently used)
        eSystemError = 5    '[5] Error System Logmessage (Daemon Error Messages)
        eDebug = 6
    End Enum

    ''' <summary>
    ''' Entry point for all plugin logging. Errors and system errors are first added to the runtime
    ''' error text and counter and set gError; then, with BackgroundLogging on, the message is
    ''' queued through the host API, otherwise it is written locally by _LogMessage. If the API call
    ''' fails, the message is written locally and the failure goes to the event log.
    ''' </summary>
    Friend Sub LogMessage(ByVal strMessage As String, ByVal mStatus As LogMessageEnum, bDoLog As Boolean)
        Try
            If mStatus = LogMessageEnum.eError Or mStatus = LogMessageEnum.eSystemError Then
                ' A line break is added only between messages, so the first error is not preceded
                ' by an empty line.
                If gSettingsRuntime.Rows(0)("ErrorMessage").ToString <> "" Then gSettingsRuntime.Rows(0)("ErrorMessage") &= vbCrLf
                gSettingsRuntime.Rows(0)("ErrorMessage") &= strMessage
                ' Incremented before the message is written, so the ErrorID that _LogMessage
                ' records for this error is the new count.
                gSettingsRuntime.Rows(0)("ErrorCounter") = CInt(gSettingsRuntime.Rows(0)("ErrorCounter")) + 1
                gError = True
            End If

            If CType(gSettings.Rows(0)("BackgroundLogging"), Boolean) Then
                Try
                    If daemonAPI Is Nothing Then daemonAPI = CreateObject(gInfo.ServiceName & ".comAPI")
                    ' The status is passed as its enum name, e.g. "eError", together with the
                    ' current workflow ID and name.
                    daemonAPI.LogMessageQueue(strMessage, mStatus.ToString, bDoLog, gSettingsRuntime.Rows(0)("WorkflowID").ToString, gSettingsRuntime.Rows(0)("WorkflowName").ToString)
                Catch ex As Exception
                    _LogMessage(strMessage, mStatus, bDoLog)
                    LogEvent("ERROR in LogMessage [1][" & gCommandName & "] " & ex.Message, EventLogEntryType.Error)
                End Try
            Else
                _LogMessage(strMessage, mStatus, bDoLog)
            End If

        Catch ex As Exception
            LogEvent("ERROR in LogMessage [3][" & gCommandName & "] " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one message locally: picks a line prefix and file name from the status, builds the
    ''' day's log folder, optionally records the error in ErrorList and checks ACR triggers, writes
    ''' the workflow or system log plus All.log and the database, posts to the web monitor when
    ''' configured, and finally starts crash recovery if a trigger matched.
    ''' </summary>
    Private Sub _LogMessage(ByVal strMessage As String, ByVal mStatus As LogMessageEnum, bDoLog As Boolean)
        ' Empty messages are dropped before any setting is read.
        If strMessage = "" Then Return

        Dim strLog As String = ""
        Dim strLogFile As String = ""
        Dim bACR As Boolean = False
        Dim strACR As String = ""
        Dim strPath As String = ""
        Try
            ' Warnings and errors always set bDoLog, while normal messages are written only if the
            ' caller asked for it. Example: WorkflowID "7" and name "Import" give the prefix
            ' "[0][WF007]" and the file "WF7_Import.log", because only the prefix is padded. For
            ' eDebug no case matches, so prefix and file name stay "".
            Select Case mStatus
                Case LogMessageEnum.eNormal
                    strLog = "[0][WF" & gSettingsRuntime.Rows(0)("WorkflowID").ToString.PadLeft(3, "0"c) & "]"
                    strLogFile = "WF" & gSettingsRuntime.Rows(0)("WorkflowID").ToString & "_" & gSettingsRuntime.Rows(0)("WorkflowName").ToString & ".log"
                Case LogMessageEnum.eWarning
                    strLog = "[1][WF" & gSettingsRuntime.Rows(0)("WorkflowID").ToString.PadLeft(3, "0"c) & "]"
                    strLogFile = "WF" & gSettingsRuntime.Rows(0)("WorkflowID").ToString & "_" & gSettingsRuntime.Rows(0)("WorkflowName").ToString & ".log"
                    bDoLog = True
                Case LogMessageEnum.eError
                    strLog = "[2][WF" & gSettingsRuntime.Rows(0)("WorkflowID").ToString.PadLeft(3, "0"c) & "]"
                    strLogFile = "WF" & gSettingsRuntime.Rows(0)("WorkflowID").ToString & "_" & gSettingsRuntime.Rows(0)("WorkflowName").ToString & ".log"
                    bDoLog = True
                Case LogMessageEnum.eSystemNormal, LogMessageEnum.eSystemWarning, LogMessageEnum.eSystemError
                    ' The engine's system log: System.log, or SystemNN.log in a pool.
                    strLog = "[" & (mStatus - LogMessageEnum.eSystemNormal).ToString & "][SYS]"
                    ' Outside a pool the file is System.log; in a pool the instance is padded, so
                    ' Instance "3" gives "System03.log".
                    strLogFile = If(gSettings.Rows(0)("Pool").ToString = "", "System.log", "System" & gSettings.Rows(0)("Instance").ToString.PadLeft(2, "0"c) & ".log")
            End Select


            ' Everything in this block, including error collection and ACR checks, is skipped when
            ' bDoLog is False.
            If bDoLog Then
                If gSettings.Rows(0)("Pool").ToString = "" Then
                    ' Day folder LogDirectory\DaemonNN\year\MM\dd, with Instance "3" giving
                    ' "Daemon03"; in a pool the pool name replaces the Daemon folder.
                    strPath = gSettings.Rows(0)("LogDirectory").ToString & "\Daemon" & gSettings.Rows(0)("Instance").ToString.PadLeft(2, "0"c) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c)
                Else
                    strPath = gSettings.Rows(0)("LogDirectory").ToString & "\" & gSettings.Rows(0)("Pool").ToString & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c)
                End If

                'Collect all errors in ErrorList
                If CType(gSettingsRuntime.Rows(0)("CollectErrors"), Boolean) AndAlso mStatus = LogMessageEnum.eError Then
                    Dim xError As New clsErrorList
                    xError.Command = gCommandName
                    xError.Timestamp = Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff")
                    xError.ErrorID = gSettingsRuntime.Rows(0)("ErrorCounter").ToString
                    xError.ErrorMessage = strMessage
                    xError.WorkflowName = gSettingsRuntime.Rows(0)("WorkflowName").ToString
                    xError.Logfile = strPath & "\" & strLogFile
                    gSettingsRuntime.Rows(0)("ErrorList") &= xError.Command & MASTER_SEP_5 & xError.Timestamp & MASTER_SEP_5 & xError.ErrorID & MASTER_SEP_5 & xError.ErrorMessage & MASTER_SEP_5 & xError.WorkflowName & MASTER_SEP_5 & xError.Logfile & MASTER_SEP_6
                End If

                ' Each matching trigger appends its own note line to the message, so the note is
                ' also written to the logs; strACR keeps the last match, and TriggerACR runs once
                ' at the end, after the message has been written.
                If CType(gSettings.Rows(0)("ACR"), Boolean) AndAlso gACRlist.Count > 0 Then
                    For Each lTrigger As clsTrigger In gACRlist
                        If Regex.IsMatch(strMessage, lTrigger.varTrigger) Then
                            strMessage &= vbCrLf & ">>> *** Automatic Crash Recovery triggered by : " & lTrigger.varTrigger & " [" & lTrigger.varDescription & "] ***"
                            strACR = lTrigger.varTrigger & " [" & lTrigger.varDescription & "]"
                            bACR = True
                        End If
                    Next lTrigger
                End If

                ' EnableLogging gates the file and database writes only; the web monitor check
                ' below runs either way.
                If CType(gSettingsRuntime.Rows(0)("EnableLogging"), Boolean) Then
                    'Write to Log file
                    If Not DirectoryExists(strPath) Then Directory.CreateDirectory(strPath)

                    'Retry writing the log entry for about 5 seconds, as _FileCopy and _FileMove retry a
                    'locked file; then the last error goes to the event log (Catch below)
                    Dim intRetry As Integer = 0
                    ' Each attempt reopens the file in append mode. On the 500th failure the
                    ' exception is rethrown to the outer Catch, which skips the remaining steps.
                    Do
                        Try
                            Using sw As StreamWriter = New StreamWriter(strPath & "\" & strLogFile, True, System.Text.Encoding.Default)
                                ' A multi-line message becomes several entries with the same
                                ' prefix, and blank lines are skipped. In a pool each entry also
                                ' starts with the padded instance, e.g. "[03]".
                                For Each entry As String In Split(strMessage, vbCrLf, -1, CompareMethod.Text)
                                    If entry.Trim <> "" Then
                                        If gSettings.Rows(0)("Pool").ToString = "" Then
                                            sw.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLog & " " & entry)
                                        Else
                                            sw.WriteLine("[" & gSettings.Rows(0)("Instance").ToString.PadLeft(2, "0"c) & "][" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLog & " " & entry)
                                        End If
                                    End If
                                Next
                            End Using
                            Exit Do
                        Catch ex As Exception
                            intRetry += 1
                            If intRetry = 500 Then Throw
                            System.Threading.Thread.Sleep(10)
                        End Try
                    Loop

                    'Write entry to All.log
                    If CType(gSettings.Rows(0)("LogAll"), Boolean) Then
                        ' Outside a pool All.log sits directly in the DaemonNN folder; in a pool
                        ' the file name comes from the AllLog setting. There is no retry here, so
                        ' a locked file ends _LogMessage in its Catch, which also skips the
                        ' database, web monitor and ACR steps.
                        If gSettings.Rows(0)("Pool").ToString = "" Then
                            Using sw As StreamWriter = New StreamWriter(gSettings.Rows(0)("LogDirectory").ToString & "\Daemon" & gSettings.Rows(0)("Instance").ToString.PadLeft(2, "0"c) & "\All.log", True, System.Text.Encoding.Default)
                                For Each entry As String In Split(strMessage, vbCrLf, -1, CompareMethod.Text)
                                    If entry.Trim <> "" Then sw.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLog & " " & entry)
                                Next
                            End Using
                        Else
                            Using sw As StreamWriter = New StreamWriter(gSettings.Rows(0)("LogDirectory").ToString & "\" & gSettings.Rows(0)("Pool").ToString & "\" & gSettings.Rows(0)("AllLog").ToString, True, System.Text.Encoding.Default)
                                For Each entry As String In Split(strMessage, vbCrLf, -1, CompareMethod.Text)
                                    If entry.Trim <> "" Then sw.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & strLog & " " & entry)
                                Next
                            End Using
                        End If
                    End If

                    'Write to LogDatabase Database
                    If CType(gSettingsRuntime.Rows(0)("Log2Database"), Boolean) Then
                        ' The time of day with four fractional digits, so "14:05:09.1234567"
                        ' becomes "14:05:09.1234", and a whole second "14:05:09.0000".
                        Log2Database(strMessage, mStatus, Date.Now.ToString("dd-MM-yyyy ") & Date.Now.TimeOfDay.ToString("hh\:mm\:ss\.ffff"))
                    End If
                End If
            End If

            ' And binds tighter than Or, so this reads as (MonitorWarning and a warning status) or
            ' (MonitorError and an error status), for plain and system statuses alike.
            If CType(gSettingsDB.Rows(0)("MonitorWarning"), Boolean) And (mStatus = LogMessageEnum.eWarning Or mStatus = LogMessageEnum.eSystemWarning) Or
               CType(gSettingsDB.Rows(0)("MonitorError"), Boolean) And (mStatus = LogMessageEnum.eError Or mStatus = LogMessageEnum.eSystemError) Then
                ' Uses the same four-digit-fraction timestamp as the database log.
                Log2WEB(strMessage, mStatus, Date.Now.ToString("dd-MM-yyyy ") & Date.Now.TimeOfDay.ToString("hh\:mm\:ss\.ffff"))
            End If

            'Trigger Automatic Crash Recovery if enabled
            If bACR Then TriggerACR(strACR)
        Catch ex As Exception
            ' Any failure, including the final retry of the log file write, lands in the event
            ' log, since logging through LogMessage here could fail the same way.
            LogEvent("ERROR in _LogMessage [" & gCommandName & "] " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets both the form's wait cursor and the current cursor; MainCursorDefault undoes both.
    ''' </summary>
    Friend Sub MainCursorBusy(ByRef myform As Form)
        myform.UseWaitCursor = True
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Friend Sub MainCursorDefault(ByRef myform As Form)
        myform.UseWaitCursor = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reverses CommonZip: decodes the Base64 text, reads the Int32 length prefix from its first
    ''' four bytes, inflates the rest with GZip into a buffer of that size and decodes it with
    ''' Encoding.Default. Bad Base64, a wrong prefix or corrupt GZip data all return "".
    ''' </summary>
    Friend Function CommonUnZip(compressedText As String) As String
        Try
            ' Concatenating "" turns Nothing into "", so both null and empty input return "".
            If compressedText & "" = "" Then Return ""
            Dim gzBuffer As Byte() = Convert.FromBase64String(compressedText)
            Using ms As New MemoryStream()
                Dim msgLength As Integer = BitConverter.ToInt32(gzBuffer, 0)
                ' Only the GZip data after the four-byte prefix goes into the stream, which is
                ' then rewound so the decompressor reads it from the start.
                ms.Write(gzBuffer, 4, gzBuffer.Length - 4)

                ' Sized from the prefix, which counts encoded bytes rather than characters; a
                ' prefix of 5 gives a 5-byte buffer.
                Dim outBuffer As Byte() = New Byte(msgLength - 1) {}
                ms.Position = 0
                Using zs As New GZipStream(ms, CompressionMode.Decompress)
                    Dim total As Integer = 0
                    Dim n As Integer
                    ' Read can return fewer bytes than requested, so the loop keeps reading until
                    ' the buffer is full or the stream is exhausted; any bytes left unfilled
                    ' remain zero.
                    Do
                        n = zs.Read(outBuffer, total, outBuffer.Length - total)
                        total += n
                    Loop While n > 0 AndAlso total < outBuffer.Length
                End Using

                Return Encoding.Default.GetString(outBuffer, 0, outBuffer.Length)
            End Using
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Encodes text with Encoding.Default, compresses it with GZip and returns Base64 of a buffer
    ''' laid out as the four-byte Int32 length of the uncompressed bytes followed by the GZip data.
    ''' Example: "abc" is 3 bytes, so the prefix holds 3. Null or empty input returns "".
    ''' </summary>
    Friend Function CommonZip(text As String) As String
        Try
            If text & "" = "" Then Return ""

            Dim inputBytes As Byte() = Encoding.Default.GetBytes(text)
            Dim ms As New MemoryStream()
            ' leaveOpen is True so the MemoryStream stays usable after the GZip stream is
            ' disposed; disposing it writes the final GZip data, which is why the bytes are read
            ' only after End Using.
            Using zs As New GZipStream(ms, CompressionMode.Compress, True)
                zs.Write(inputBytes, 0, inputBytes.Length)
            End Using

            ms.Position = 0
            Dim compressed As Byte() = New Byte(CInt(ms.Length) - 1) {}
            ms.Read(compressed, 0, compressed.Length)

            ' An upper bound of compressed.Length + 3 gives compressed.Length + 4 bytes, leaving
            ' the first four free for the length prefix.
            Dim gzBuffer As Byte() = New Byte(compressed.Length + 3) {}
            Buffer.BlockCopy(compressed, 0, gzBuffer, 4, compressed.Length)
            Buffer.BlockCopy(BitConverter.GetBytes(inputBytes.Length), 0, gzBuffer, 0, 4)

            Return Convert.ToBase64String(gzBuffer)
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Releases plugin state: the log database is closed first, while gDatabase still holds the
    ''' "LOGGING" entry, then the host API is disposed, the collections are replaced by new empty
    ''' ones and the DataTables and DataSet are disposed. Any failure stops the remaining steps and
    ''' is reported to the event log.
    ''' </summary>
    Friend Sub ShutdownPlugin()
        Try
            CloseLogDatabase()

            If daemonAPI IsNot Nothing Then daemonAPI.Dispose()

            If myActiveForm IsNot Nothing Then
                myActiveForm = Nothing
            End If

            ' New instances are assigned rather than clearing the old ones, so code still holding
            ' the previous collections keeps their contents.
            gVariables = New Collection
            gVariablesShared = New Collection
            gvarGroups = New Collection
            gACRlist = New Collection
            gPresetList = New Collection
            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            modDatabaseObjectsPlugins.gDatabase = New Collection
            modDatabaseObjectsPlugins.gDatabasePresets = New Collection
            gSettings.Dispose()
            gSettingsDB.Dispose()
            gSettingsRuntime.Dispose()
            gRecordData.Dispose()
            gRecordDataSet.Dispose()
            gUpdatedVariables.Dispose()
            gDataTable.Dispose()
            gData = Nothing
            pluginInfo.Clear()
        Catch ex As Exception
            LogEvent(">>> ERROR in ShutdownPlugin: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False not only when the folder is missing but also when the path cannot be examined
    ''' at all, e.g. a null or malformed path.
    ''' </summary>
    Friend Function DirectoryExists(ByVal strDir As String) As Boolean
        Try
            If New DirectoryInfo(strDir).Exists Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies with up to 50 attempts 100 ms apart (about five seconds) so a briefly locked file can
    ''' still be copied. After the 50th failure a new Exception carrying only the last message is
    ''' thrown; the original exception type is not kept.
    ''' </summary>
    Friend Sub _FileCopy(ByVal strSource As String, ByVal strDestination As String, ByVal bOverwrite As Boolean)
        Dim i As Integer = 0
        Dim msg As String = ""
        Do While i < 50
            Try
                File.Copy(strSource, strDestination, bOverwrite)
            Catch ex As Exception
                msg = ex.Message
                System.Threading.Thread.Sleep(100)
                i += 1
                Continue Do
            End Try
            Exit Do
        Loop
        If i >= 50 Then Throw New Exception(msg)
    End Sub

    ''' <summary>
    ''' Moves with the same 50 attempts 100 ms apart as _FileCopy, deleting an existing target first
    ''' when bOverwrite is True; the delete is repeated on each attempt, and after the last failure
    ''' only the last message is rethrown.
    ''' </summary>
    Friend Sub _FileMove(ByVal strSource As String, ByVal strDestination As String, Optional ByVal bOverwrite As Boolean = True)
        Dim i As Integer = 0
        Dim msg As String = ""
        Do While i < 50
            Try
                'Move Function checks, if the target file exists and throws an exception if true
                If bOverwrite AndAlso FileExists(strDestination) Then File.Delete(strDestination)
                File.Move(strSource, strDestination)
            Catch ex As Exception
                msg = ex.Message
                System.Threading.Thread.Sleep(100)
                i += 1
                Continue Do
            End Try
            Exit Do
        Loop
        If i >= 50 Then Throw New Exception(msg)
    End Sub

    ''' <summary>
    ''' Returns False both for a missing file and for a path that cannot be examined.
    ''' </summary>
    Friend Function FileExists(ByVal strFile As String) As Boolean
        Try
            If New FileInfo(strFile).Exists Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one row to the log table of the open "LOGGING" database. The next LogEntry is the
    ''' highest existing value plus one, read from the first row of a descending query, or 1 for an
    ''' empty table; e.g. a maximum of 41 gives 42. Any failure switches Log2Database off in the
    ''' runtime settings.
    ''' </summary>
    Private Sub Log2Database(strMessage As String, mStatus As LogMessageEnum, strTimestamp As String)
        Try
            ' With LogErrors set, only errors and system errors reach the table; other statuses
            ' return here.
            If CType(gSettingsDB.Rows(0)("LogErrors"), Boolean) AndAlso (mStatus <> LogMessageEnum.eError And mStatus <> LogMessageEnum.eSystemError) Then Exit Sub

            ' If "LOGGING" is not in gDatabase, Item throws and the Catch below switches database
            ' logging off.
            If CType(gDatabase.Item("LOGGING"), clsDatabase).isOpen Then
                Dim strWarning As String = ""
                ' The status name written into fldStatus; e.g. eSystemError becomes
                ' "SYSTEM_ERROR".
                Select Case mStatus
                    Case LogMessageEnum.eDebug
                        strWarning = "DEBUG"
                    Case LogMessageEnum.eError
                        strWarning = "ERROR"
                    Case LogMessageEnum.eNormal
                        strWarning = "NORMAL"
                    Case LogMessageEnum.eWarning
                        strWarning = "WARNING"
                    Case LogMessageEnum.eSystemError
                        strWarning = "SYSTEM_ERROR"
                    Case LogMessageEnum.eSystemNormal
                        strWarning = "SYSTEM_NORMAL"
                    Case LogMessageEnum.eSystemWarning
                        strWarning = "SYSTEM_WARNING"
                End Select

                Dim intLog As Integer = 1
                If CType(gDatabase.Item("LOGGING"), clsDatabase).Query("SELECT LogEntry FROM " & gSettingsRuntime.Rows(0)("LogTable").ToString & " ORDER BY LogEntry DESC") Then
                    ' Each driver exposes its own reader, so the same "first row plus one" step is
                    ' repeated per driver; an unlisted driver keeps intLog at 1.
                    Select Case CType(gDatabase.Item("LOGGING"), clsDatabase).dbDriver
                        Case DatabaseDriver.dbmsOracle
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONoraclems.Read.Read Then
                                intLog = CInt(CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONoraclems.Read()("LogEntry")) + 1
                            End If
                        Case DatabaseDriver.dbOracleODP
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONoracle.Read.Read Then
                                intLog = CInt(CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONoracle.Read()("LogEntry")) + 1
                            End If
                        Case DatabaseDriver.dbOdbc
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONodbc.Read.Read Then
                                intLog = CInt(CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONodbc.Read()("LogEntry")) + 1
                            End If
                        Case DatabaseDriver.dbSQLserver
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONsqlserver.Read.Read Then
                                intLog = CInt(CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONsqlserver.Read()("LogEntry")) + 1
                            End If
                        Case DatabaseDriver.dbMYSQL
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONmysql.Read.Read Then
                                intLog = CInt(CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONmysql.Read()("LogEntry")) + 1
                            End If
                        Case DatabaseDriver.dbOLEDB
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONoledb.Read.Read Then
                                intLog = CInt(CType(gDatabase.Item("LOGGING"), clsDatabase).dbCONoledb.Read()("LogEntry")) + 1
                            End If
                    End Select
                End If

                ' Single quotes in the message are doubled to fit the SQL string literal, so
                ' "it's" is stored through "it''s".
                If Not CType(gDatabase.Item("LOGGING"), clsDatabase).Query("INSERT INTO " & gSettingsRuntime.Rows(0)("LogTable").ToString & " ([LogEntry],[fldTimeStamp],[fldStatus],[fldMessage]) VALUES ('" & intLog.ToString & "','" & strTimestamp & "','" & strWarning & "','" & Replace(strMessage, "'", "''") & "')") Then
                    ' The flag is cleared before calling LogMessage, so the two error messages
                    ' below are written without re-entering Log2Database.
                    gSettingsRuntime.Rows(0)("Log2Database") = False
                    LogMessage(">>> ERROR in Log2Database: " & CType(gDatabase.Item("LOGGING"), clsDatabase).ErrorMessage, LogMessageEnum.eSystemError, True)
                    LogMessage(">>> Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
                End If
            Else
                gSettingsRuntime.Rows(0)("Log2Database") = False
                LogMessage(">>> LogDatabase is no longer open! Log2Database is now disabled!", LogMessageEnum.eSystemError, True)
            End If
        Catch ex As Exception
            ' Only the event log is used here, keeping a failing database out of the error path.
            gSettingsRuntime.Rows(0)("Log2Database") = False
            LogEvent(">>> ERROR in Log2Database_plugin: " & ex.Message, EventLogEntryType.Error)
            LogEvent(">>> Log2Database is now disabled!", EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the message into the WEB_MONITOR table with computer name, instance, title, workflow
    ''' and the numeric status (CStr of the enum, e.g. "2" for eError). If no "LOGGING" entry
    ''' exists, the probe throws and the log database is opened first. Failures go only to the event
    ''' log, so this never re-enters LogMessage.
    ''' </summary>
    Friend Sub Log2WEB(strMessage As String, mStatus As LogMessageEnum, strTimestamp As String)
        Try
            Try
                'Probe the log database object; open it if it does not exist
                Dim bOpen As Boolean = CType(gDatabase.Item("LOGGING"), clsDatabase).isOpen
            Catch
                ' If opening fails, OpenDatabase removes "LOGGING" again, so the isOpen check
                ' below throws and the Catch reports it.
                OpenLogDatabase()
            End Try

            If CType(gDatabase.Item("LOGGING"), clsDatabase).isOpen Then
                If Not CType(gDatabase.Item("LOGGING"), clsDatabase).Query("INSERT INTO WEB_MONITOR ([colServer],[colTimestamp],[colDaemonID],[colDaemon],[colWorkflow],[colWorkflowID],[colStatus],[colMessage]) VALUES ('" & SystemInformation.ComputerName.ToUpper & "','" & strTimestamp & "','" & gSettings.Rows(0)("Instance").ToString & "','" & Replace(gSettingsDB.Rows(0)("Title").ToString, "'", "''") & "','" & Replace(gSettingsRuntime.Rows(0)("WorkflowName").ToString, "'", "''") & "','" & gSettingsRuntime.Rows(0)("WorkflowID").ToString & "','" & CStr(mStatus) & "','" & Replace(strMessage, "'", "''") & "')") Then
                    LogEvent("ERROR in Log2WEB_plugin: " & CType(gDatabase.Item("LOGGING"), clsDatabase).ErrorMessage, EventLogEntryType.Error)
                End If
            End If

        Catch ex As Exception
            LogEvent(">>> ERROR in Log2WEB_plugin: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the log database from gDBlog unless that preset is not configured, then makes sure the
    ''' log table name ends with the instance, e.g. "Log" with Instance "3" becomes "LOG3"; a later
    ''' call sees the suffix and leaves it. The "LOGGING" lookup only finds the object when gDBlog's
    ''' dbName is that handle, since OpenDatabase stores it under dbName.
    ''' </summary>
    Friend Sub OpenLogDatabase()
        Dim strErrorMessage As String = "could not open Logdatabase!"
        Try
            If gDBlog.dbDriver <> DatabaseDriver.dbNotConfigured Then
                OpenDatabase(gDBlog)
                If CType(gDatabase.Item("LOGGING"), clsDatabase).isOpen Then
                    If Right(gSettingsRuntime.Rows(0)("LogTable").ToString, gSettings.Rows(0)("Instance").ToString.Length) <> gSettings.Rows(0)("Instance").ToString Then
                        gSettingsRuntime.Rows(0)("LogTable") = (gSettingsRuntime.Rows(0)("LogTable").ToString & gSettings.Rows(0)("Instance").ToString).ToUpper
                    End If
                Else
                    strErrorMessage = CType(gDatabase.Item("LOGGING"), clsDatabase).ErrorMessage
                    GoTo ErrorHandler
                End If
            End If
        Catch ex As Exception
            strErrorMessage = ex.Message
            GoTo ErrorHandler
        End Try
        Exit Sub

' Shared failure path: database logging is switched off and the reason goes to the event log.
ErrorHandler:
        gSettingsRuntime.Rows(0)("Log2Database") = False
        LogEvent(">>> ERROR in OpenLogDatabase[plugin]: " & strErrorMessage, EventLogEntryType.Error)
    End Sub

    ''' <summary>
    ''' Builds a clsDatabase from the preset's fields, registers it in gDatabase under the preset's
    ''' dbName and opens it through PresetOpenDatabase. If that name is already registered, Add
    ''' throws and is ignored, and the existing object is the one that gets opened.
    ''' </summary>
    Private Sub OpenDatabase(lDatabase As clsDBpreset)
        Try
            Dim lDB As New clsDatabase
            lDB.dbDriver = lDatabase.dbDriver
            lDB.strHandle = lDatabase.dbName
            lDB.strDescription = lDatabase.dbDescription
            lDB.intConnectionTimeout = lDatabase.dbConnectionTimeout
            lDB.intQueryTimeout = lDatabase.dbQueryTimeout

            'Add DB object to collection
            Try
                modDatabaseObjectsPlugins.gDatabase.Add(lDB, lDatabase.dbName)
            Catch
            End Try

            'Call Preset Database Opening
            If lDatabase.dbDriver <> DatabaseDriver.dbNotConfigured Then
                ' Reset before opening; the ErrorHandler logs whatever text it holds afterwards.
                modDatabaseObjectsPlugins.gDatabaseError = ""
                If PresetOpenDatabase(lDatabase, CType(gDatabase.Item(lDatabase.dbName), clsDatabase)) = False Then GoTo ErrorHandler
            End If
        Catch ex As Exception
            modDatabaseObjectsPlugins.gDatabaseError = ex.Message
            GoTo ErrorHandler
        End Try
        Exit Sub

' Every failure switches database logging off and closes and unregisters "LOGGING", whatever the
' preset's dbName.
ErrorHandler:
        gSettingsRuntime.Rows(0)("Log2Database") = False
        LogEvent(">>> ERROR in OpenDatabase: " & modDatabaseObjectsPlugins.gDatabaseError, EventLogEntryType.Error)
        dbClose("LOGGING")
    End Sub

    ''' <summary>
    ''' Closes the log database and ignores every error, including a "LOGGING" entry that does not
    ''' exist.
    ''' </summary>
    Friend Sub CloseLogDatabase()
        Try
            dbClose("LOGGING")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the connection if it is open, then in Finally clears both record sets and removes the
    ''' entry from gDatabase. If the handle is not registered, the lookup in Finally throws to the
    ''' caller.
    ''' </summary>
    Private Sub dbClose(strHandle As String)
        Try
            If CType(gDatabase.Item(strHandle), clsDatabase).isOpen Then CType(gDatabase.Item(strHandle), clsDatabase).Close()
        Catch ex As Exception
        Finally
            CType(gDatabase.Item(strHandle), clsDatabase).rsTable1 = Nothing
            CType(gDatabase.Item(strHandle), clsDatabase).rsTable2 = Nothing
            gDatabase.Remove(strHandle)
        End Try
    End Sub

    ''' <summary>
    ''' Records a variable update. strVarName carries its angle brackets ("&lt;Total&gt;" is looked
    ''' up as "Total"); only for the SetVariable command is the local variable itself changed, with
    ''' read-only variables blocked and unknown names logged along with the full lists of local and
    ''' shared names as warnings. Every call that gets this far also adds a row with the bracketed
    ''' name and the raw value to gUpdatedVariables.
    ''' </summary>
    Friend Sub Save2Variable(strVarName As String, strVarData As String)
        Try
            ' A name shorter than two characters makes Substring throw, which ends in the error
            ' log entry below.
            Dim strSearch As String = strVarName.Substring(1, strVarName.Length - 2)
            If gCommandName = "SetVariable" Then
                If LocalUserVarTest(strSearch) Then
                    If DirectCast(gVariables.Item(strSearch), clsVariable).varReadOnly Then
                        LogMessage(">>> ERROR: update of read-only variable <" & strSearch & "> blocked!", LogMessageEnum.eError, True)
                    Else
                        ' Nothing is stored as "", while the gUpdatedVariables row below receives
                        ' the value as passed.
                        DirectCast(gVariables.Item(strSearch), clsVariable).varValue = If(strVarData Is Nothing, "", strVarData)
                    End If
                Else
                    LogMessage(">>> ERROR: undefined variable: <" & strSearch & "> [" & gCommandName & "]", LogMessageEnum.eError, True)
                    LogMessage("DEBUG: [UserVarList]", LogMessageEnum.eWarning, True)
                    For Each iVar As clsVariable In gVariables
                        LogMessage("DEBUG: UserVar:" & iVar.varName, LogMessageEnum.eWarning, True)
                    Next iVar
                    LogMessage("DEBUG: [SharedVarList]", LogMessageEnum.eWarning, True)
                    For Each iVar As clsVariable In gVariablesShared
                        LogMessage("DEBUG: SharedVar:" & iVar.varName, LogMessageEnum.eWarning, True)
                    Next
                End If
            End If
            Dim drw As DataRow = gUpdatedVariables.NewRow
            drw("varName") = strVarName
            drw("varValue") = strVarData
            gUpdatedVariables.Rows.Add(drw)
        Catch ex As Exception
            LogMessage(">>> ERROR in Save2Variable: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Starts Tools\Utilities.exe from the application's startup folder, hidden, with "-restart"
    ''' followed by the service name and instance joined, e.g. ServiceName "Svc" and Instance "3"
    ''' give "-restart Svc3". Shell returns without waiting for it.
    ''' </summary>
    Private Sub TriggerACR(strTriggerString As String)
        Try
            LogEvent("Automatic Crash Recovery triggered by: " & strTriggerString, EventLogEntryType.Warning)
            Shell(Application.StartupPath & "\Tools\Utilities.exe -restart " & gInfo.ServiceName & gSettings.Rows(0)("Instance").ToString, AppWinStyle.Hide)
        Catch ex As Exception
            LogEvent(">>> ERROR in TriggerACR: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes to the Windows event log under a source made of service name, instance and current
    ''' command name; if the settings cannot be read, it falls back to the service name with "_??".
    ''' Each entry gets a "[PLUGIN]" line appended.
    ''' </summary>
    Friend Sub LogEvent(ByVal Message As String, ByVal logType As EventLogEntryType)
        Try
            EventLog.WriteEntry(gInfo.ServiceName & gSettings.Rows(0)("Instance").ToString & "_" & gCommandName, Message & vbCrLf & "[PLUGIN]", logType)
        Catch ex As Exception
            EventLog.WriteEntry(gInfo.ServiceName & "_??", Message & vbCrLf & "[PLUGIN]", logType)
        End Try
    End Sub

#Region "Common GUI"
    ''' <summary>
    ''' Menu handler that opens the add-variable dialog over myActiveForm; on OK the variable is
    ''' keyed by name into gVariables and also listed in VariablesNew for PrepareNewVariables. A
    ''' name already used as a key makes the first Add throw, and the empty Catch drops it, so
    ''' neither list changes.
    ''' </summary>
    Public Sub AddVariable_Click(sender As Object, e As EventArgs)

        Try
            Using frm As New frmAddVariable
                frm.lblHeader.Text = "Add Variable"
                If frm.ShowDialog(myActiveForm) = DialogResult.OK Then
                    'Add Variable to Collection
                    gVariables.Add(frm.newVar, frm.newVar.varName)
                    VariablesNew.Add(frm.newVar)
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as AddVariable_Click, for shared variables, gVariablesShared and VariablesSharedNew.
    ''' </summary>
    Public Sub AddVariableShared_Click(sender As Object, e As EventArgs)

        Try
            Using frm As New frmAddVariable
                frm.lblHeader.Text = "Add Shared Variable"
                If frm.ShowDialog(myActiveForm) = DialogResult.OK Then
                    'Add Variable to Collection
                    gVariablesShared.Add(frm.newVar, frm.newVar.varName)
                    VariablesSharedNew.Add(frm.newVar)
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Serializes the GUI-added variables, all local ones first and then all shared ones. Each
    ''' record is a kind tag ("STD" or "SHARED"), name, value, group and description, each followed
    ''' by MASTER_SEP_7, then "1" or "0" for read-only and the literal "]::[". Empty lists give "".
    ''' Each list has its own Try, so a failure in one keeps the text already built.
    ''' </summary>
    Friend Function PrepareNewVariables() As String
        Dim strResult As String = ""
        Try
            For Each aVar As clsVariable In VariablesNew
                strResult &= "STD" & MASTER_SEP_7 & aVar.varName & MASTER_SEP_7 & aVar.varValue & MASTER_SEP_7 & aVar.varGroup & MASTER_SEP_7 & aVar.varDescription & MASTER_SEP_7
                If aVar.varReadOnly Then strResult &= "1]::[" Else strResult &= "0]::["
            Next
        Catch
        End Try
        Try
            For Each aVar As clsVariable In VariablesSharedNew
                strResult &= "SHARED" & MASTER_SEP_7 & aVar.varName & MASTER_SEP_7 & aVar.varValue & MASTER_SEP_7 & aVar.varGroup & MASTER_SEP_7 & aVar.varDescription & MASTER_SEP_7
                If aVar.varReadOnly Then strResult &= "1]::[" Else strResult &= "0]::["
            Next
        Catch
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Validates a new variable name: it is rejected when it has a character outside the allowed
    ''' class or already exists as a local or shared variable ("0" and "1" always count as
    ''' existing). The illegal-character box is shown even when bSilent is True; the duplicate boxes
    ''' only when it is False.
    ''' </summary>
    Friend Function CheckUserVar(varName As String, bOnlyCheckName As Boolean, bSilent As Boolean) As Boolean
        Try
            If Regex.IsMatch(varName, "[^0-9,a-z,A-Z,\-,_,:]") Then
                MessageBox.Show("Variable contains illegal characters!" & vbCrLf & vbCrLf & "Allowed are: 0-9 a-Z -_:", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            ElseIf LocalUserVarTest(varName) Then
                If Not bSilent Then MessageBox.Show("Variable <" & varName & "> already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            ElseIf SharedUserVarTest(varName) Then
                If Not bSilent Then MessageBox.Show("Variable <" & varName & "> already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                Return True
            End If
        Catch
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' "0" and "1" always count as existing; any other name exists when the gVariables lookup does
    ''' not throw.
    ''' </summary>
    Friend Function LocalUserVarTest(strVarname As String) As Boolean
        Try
            If strVarname = "0" Or strVarname = "1" Then Return True
            Dim myVar As String = CType(gVariables(strVarname), clsVariable).varName
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same rule as LocalUserVarTest, against gVariablesShared.
    ''' </summary>
    Friend Function SharedUserVarTest(strVarname As String) As Boolean
        Try
            If strVarname = "0" Or strVarname = "1" Then Return True
            Dim myVar As String = CType(gVariablesShared(strVarname), clsVariable).varValue
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Standard ENcodings:
    'Far East Encodings
    '"ISO-2022-JP"  '"JIS (ISO-2022-JP)"
    '"ISO-2022.KR"  '"Korean (ISO)"
    '"ISO-2022-CN"  '"Chinese Simplified (ISO)"
    '"KS_C_5601-1987" '"Korean (KS_C_5601-1987)"
    '"EUC-JP"       '"Japanese (EUC)" 
    '"EUC-KR"       '"Korean (EUC)"
    '"ks_c_5601-1987" '"Korean (Windows) ks_c_5601-1987"
    '"GB2312"               '"Chinese Simplified (GB2312)"
    '"Big5"         '"Chinese Traditional (Big5)"
    '"Unicode (UTF-8)" 
    '"Unicode (UTF-7)"  
    '"US-ASCII"  '"US-ASCII" "ASCII"
    '"Unicode"  '"Unicode (Big-Endian)"=BigEndianUnicode, Little-Endian="unicodeFFFE"
    '"utf-32BE" '"Unicode (UTF-32 Big-Endian)"
    '"utf-32" '"UTF-32"

    Friend Function GetEncoding(strEncoding As String, Optional strFile As String = "") As System.Text.Encoding
        ' Maps an encoding name to an Encoding. "codepage N" selects code page N; known names are
        ' matched case-insensitively, with an optional "NOBOM" suffix that turns off the byte
        ' order mark; AUTODETECT inspects strFile; any other name goes to Encoding.GetEncoding.
        ' Any failure is logged as an error and Encoding.Default is returned.
        Try
            If Regex.IsMatch(strEncoding, "(?i:codepage)") Then
                ' Keeps the text after "codepage", trimmed, as the number, so "CodePage 850" gives
                ' 850; a non-numeric rest throws and ends in the default encoding.
                Return Encoding.GetEncoding(Integer.Parse(Regex.Replace(strEncoding, "(?i:codepage)(.+)", "$1").Trim))
            Else
                ' Example: "utf-8 nobom" becomes "UTF-8 NOBOM" and yields a UTF8Encoding with no
                ' byte order mark, while "UTF-8" yields one that emits it.
                Select Case strEncoding.ToUpper
                    Case "DEFAULT", "ANSI"
                        Return System.Text.Encoding.Default
                    Case "AUTODETECT"
                        If strFile <> "" Then
                            Try
                                Using sr As StreamReader = New StreamReader(strFile, True)
                                    ' CurrentEncoding reflects byte order mark detection only
                                    ' after data has been read, so the file is read first; for an
                                    ' empty file the reader keeps its UTF-8 default.
                                    If sr.Peek >= 0 Then sr.ReadToEnd()
                                    Return sr.CurrentEncoding
                                End Using
                            Catch ex As Exception
                                Return System.Text.Encoding.Default
                            End Try
                        Else
                            Return System.Text.Encoding.Default
                        End If
                    Case "ASCII"
                        Return System.Text.Encoding.ASCII
                    Case "BIGENDIANUNICODE", "BIGENDIANUNICODE NOBOM"
                        ' The match and the BOM test are both done in upper case.
                        Return New System.Text.UnicodeEncoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UNICODE", "UNICODE NOBOM"
                        Return New System.Text.UnicodeEncoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "BIGENDIANUTF32", "BIGENDIANUTF-32", "BIGENDIANUTF32 NOBOM", "BIGENDIANUTF-32 NOBOM"
                        Return New System.Text.UTF32Encoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UTF32", "UTF-32", "UTF32 NOBOM", "UTF-32 NOBOM"
                        Return New System.Text.UTF32Encoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UTF8", "UTF-8", "UTF8 NOBOM", "UTF-8 NOBOM"
                        Return New System.Text.UTF8Encoding(Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UTF7", "UTF-7"
                        ' UTF-7 takes no byte order mark option, so it has no NOBOM variant.
                        Return New System.Text.UTF7Encoding
                    Case Else
                        ' Any other .NET encoding name, e.g. "ISO-8859-1" or "GB2312"; an unknown
                        ' name throws and ends in the default encoding.
                        Return System.Text.Encoding.GetEncoding(strEncoding)
                End Select
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetEncoding: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return System.Text.Encoding.Default
    End Function

    ''' <summary>
    ''' Sorts the items with default comparison through an ArrayList wrapper over the Collection; a
    ''' failure, such as items that cannot be compared, is ignored, and the same collection object
    ''' is returned either way.
    ''' </summary>
    Friend Function SortStringCollection(Col As Collection) As Collection
        Try
            System.Collections.ArrayList.Adapter(Col).Sort()
        Catch
        End Try
        Return Col
    End Function

End Module
