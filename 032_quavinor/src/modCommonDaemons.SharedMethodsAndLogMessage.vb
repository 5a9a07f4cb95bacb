' Shared helpers for the daemon: check-digit, random-key and left-to-right arithmetic helpers, a
' process-ID lookup, checks on the active workflow's file queue and parent chain, and the logging
' pipeline. LogMessage first updates the global error state (gErrorMessage, gErrorCounter,
' gOnError) for error levels, then builds a logClass tagged with the active workflow's padded ID
' and name. It either enqueues that object on logQueue or hands it straight to LogMessageQueue.
' LogMessageQueue turns the message type into a prefix and a target file, records errors in
' gErrorList, and appends any crash-recovery note. It then writes the per-day log and the combined
' log, and forwards to the database and web monitors before firing crash recovery. Several helpers
' report their own failures through LogMessage, so an exception in them also raises the error
' counters.
Imports System.IO
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Text.RegularExpressions.Regex
Imports System.Security.Cryptography
Imports System.Collections.Concurrent
Imports Encoding = System.Text.Encoding

Partial Module modCommonDaemons
#Region "Common queues and variables"

#Region "Common Queues, Config Data, Errors and Logging"
#End Region

#Region "Common import from plugins"

    'Added variables for ONERROR behavior

#End Region

#End Region

#Region "Common shared methods"

    ''' <summary>
    ''' Computes a Luhn-style check digit. Digits are read from right to left, skipping any
    ''' character IsNumeric rejects, and given weights 2,1,2,1… starting at the rightmost digit. For
    ''' "7992739871" the weighted digits sum to 67, so the check digit is 3. strOption "0" returns
    ''' only the digit, "1" returns strNumber with the digit appended, and any other option returns
    ''' an empty string.
    ''' </summary>
    Private Function MF_CheckDigit(ByVal strNumber As String, ByVal strOption As String) As String
        Try
            Dim lNumbersList As New List(Of Integer)
            For lState As Integer = strNumber.Length - 1 To 0 Step -1
                If IsNumeric(strNumber.Substring(lState, 1)) Then
                    lNumbersList.Add(Integer.Parse(strNumber.Substring(lState, 1)))
                End If
            Next
            Dim lSum As Integer = 0
            Dim lWeight As Integer = 2
            For Each number In lNumbersList
                Dim lProduct = number * lWeight
                ' Only weight 2 on digits 5–9 gives a two-digit product (10–18), and its digits
                ' are added instead, e.g. 8*2=16 adds 1+6=7. The else branch adds the single-digit
                ' product unchanged.
                If lProduct.ToString.Length = 2 Then
                    lSum += Integer.Parse(lProduct.ToString.Substring(0, 1)) + Integer.Parse(lProduct.ToString.Substring(1, 1))
                Else
                    lSum += number * lWeight
                End If
                If lWeight = 2 Then
                    lWeight = 1
                Else
                    lWeight = 2
                End If
            Next
            Select Case strOption
                Case "0"
                    If lSum Mod 10 > 0 Then
                        ' Distance up to the next multiple of ten, e.g. lSum 67 gives 60+10-67 =
                        ' 3. When lSum is already a multiple of ten, the branch below returns "0"
                        ' rather than 10.
                        Return (Int(lSum / 10) * 10 + 10 - lSum).ToString
                    Else
                        Return "0"
                    End If
                Case "1"
                    If lSum Mod 10 > 0 Then
                        Return strNumber & (Int(lSum / 10) * 10 + 10 - lSum).ToString
                    Else
                        Return strNumber & "0"
                    End If
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            ' Logging at eError also increments gErrorCounter and the active workflow's
            ' ErrorCounter and sets gOnError. Callers receive the marker string "**ERROR**"
            ' instead of a digit.
            LogMessage(">>> ERROR in MF_CheckDigit: " & ex.Message, LogMessageEnum.eError, True)
            Return "**ERROR**"
        End Try
    End Function

    ''' <summary>
    ''' Builds a random string of Integer.Parse(strLen) characters from an alphabet chosen by flags
    ''' in strType: "a" for lowercase, "A" for uppercase, "0" for digits, and "s" or "S" for the
    ''' special characters. For example, "aA0" gives a 62-character alphabet. Each character comes
    ''' from four bytes of the cryptographic generator read as a UInt32, taken modulo the alphabet
    ''' length. A non-numeric strLen or an empty alphabet with a positive length raises an
    ''' exception, and the function then returns "".
    ''' </summary>
    Private Function CreateRandomKey(ByVal strType As String, ByVal strLen As String) As String
        Try
            Dim strFormat As String
            ' The function name is the accumulator that the loop appends to. A length of zero
            ' therefore returns "".
            CreateRandomKey = ""

            Dim lowerCaseAlpha As String = "abcdefghijklmnopqrstuvwxyz"
            Dim numeric As String = "0123456789"
            Dim special As String = "`~!@#$%^&*()-_=+[]{}\|;:',./?><"

            strFormat = ""
            If strType.Contains("a") Then strFormat &= lowerCaseAlpha
            If strType.Contains("A") Then strFormat &= lowerCaseAlpha.ToUpper()
            If strType.Contains("0") Then strFormat &= numeric
            If strType.ToUpper.Contains("S") Then strFormat &= special

            Using lGenerator As RandomNumberGenerator = RandomNumberGenerator.Create()
                ' lBytes(3) declares four bytes, exactly what BitConverter.ToUInt32 reads from
                ' offset 0.
                Dim lBytes(3) As Byte
                For i As Integer = 1 To Integer.Parse(strLen)
                    lGenerator.GetBytes(lBytes)
                    CreateRandomKey &= strFormat.Substring(CInt(BitConverter.ToUInt32(lBytes, 0) Mod CUInt(strFormat.Length)), 1)
                Next
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' True only when the active workflow's FileQueue has rows and CurrentFile is a valid 0-based
    ''' row index. With 3 rows, only values 0 to 2 pass. Any exception, such as gActiveWorkflow
    ''' being Nothing, yields False.
    ''' </summary>
    Private Function TestFileQueue() As Boolean
        Try
            If gActiveWorkflow.FileQueue.Rows.Count = 0 Then Return False
            If gActiveWorkflow.CurrentFile < 0 Or gActiveWorkflow.CurrentFile > gActiveWorkflow.FileQueue.Rows.Count - 1 Then Return False
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the ID of the first process from Process.GetProcesses whose name matches Proces,
    ''' used as a case-insensitive regular expression. The match can fall anywhere in the name, so
    ''' "note" matches "notepad", and regex metacharacters in the argument act as pattern syntax.
    ''' Returns "" when nothing matches; exceptions are logged as system errors.
    ''' </summary>
    Private Function getPID(ByVal Proces As String) As String
        Try
            Dim All As Process() = Process.GetProcesses()
            '' Loop through Process
            For Each Process As Process In All
                '' Check if the process is the one you looking for
                If Regex.IsMatch(Process.ProcessName, "(?i:" & Proces & ")") Then
                    Return Process.Id.ToString()
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in getPID: " & ex.Message, LogMessageEnum.eSystemError, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Evaluates an expression strictly left to right with no operator precedence: "2+3*4" gives
    ''' (2+3)*4 = 20. Every character that is not + - * / is appended to the current operand.
    ''' Double.Parse uses the current culture, so the decimal separator follows the thread culture.
    ''' Dividing by zero yields an infinite Double rather than an error.
    ''' </summary>
    Private Function MF_Calculate(ByVal strData As String) As String
        Try
            Dim lastAction As String = ""
            Dim Value As Double
            Dim milValue As String
            Value = 0
            ' The operand starts as "0", so a leading operator applies to zero. For "-5+2", the
            ' first "-" sets Value to 0, then "+" computes 0-5, and the end computes -5+2 = -3.
            milValue = "0"
            For x = 1 To strData.Length
                Select Case Mid(strData, x, 1)
                    Case "+"
                        If lastAction = "" Then
                            ' The first operand is parsed here, outside MF_SubCalculate, so a bad
                            ' first operand such as "a+1" ("0a") throws, is logged as an error,
                            ' and returns "".
                            Value = Double.Parse(milValue)
                        Else
                            ' Later operands go through MF_SubCalculate, which returns 0 on a
                            ' parse failure. With "2+-3", the empty operand between "+" and "-"
                            ' resets Value to 0, and the result is -3.
                            Value = MF_SubCalculate(lastAction, Value, milValue)
                        End If
                        milValue = ""
                        lastAction = "+"
                    Case "-"
                        If lastAction = "" Then
                            Value = Double.Parse(milValue)
                        Else
                            Value = MF_SubCalculate(lastAction, Value, milValue)
                        End If
                        milValue = ""
                        lastAction = "-"
                    Case "*"
                        If lastAction = "" Then
                            Value = Double.Parse(milValue)
                        Else
                            Value = MF_SubCalculate(lastAction, Value, milValue)
                        End If
                        milValue = ""
                        lastAction = "*"
                    Case "/"
                        If lastAction = "" Then
                            Value = Double.Parse(milValue)
                        Else
                            Value = MF_SubCalculate(lastAction, Value, milValue)
                        End If
                        milValue = ""
                        lastAction = "/"
                    Case Else
                        milValue &= Mid(strData, x, 1)
                End Select
            Next
            ' Applies the pending operator to the trailing operand. With no operator at all, the
            ' whole string is added to 0. An empty string gives "0".
            Return MF_SubCalculate(If(lastAction = "", "+", lastAction), Value, milValue).ToString
        Catch ex As Exception
            LogMessage(">>> ERROR in Calculate: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Applies one operator to the running value and the parsed operand. An unknown operator or an
    ''' operand Double.Parse rejects (including "") returns 0 instead of throwing.
    ''' </summary>
    Private Function MF_SubCalculate(ByVal lastAction As String, ByVal lValue As Double, ByVal strValue As String) As Double
        Try
            Select Case lastAction
                Case "+"
                    Return lValue + Double.Parse(strValue)
                Case "-"
                    Return lValue - Double.Parse(strValue)
                Case "*"
                    Return lValue * Double.Parse(strValue)
                Case "/"
                    Return lValue / Double.Parse(strValue)
                Case Else
                    Return 0
            End Select
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Walks the ParentScanner links upward from the active workflow and returns the name of the
    ''' topmost ancestor, the last entry visited before a parent of "-2". With C→B→A→"-2", the loop
    ''' records B, then A, and returns A. The active workflow's own name is never returned. The loop
    ''' stops only on "-2", and any exception along the way gives "".
    ''' </summary>
    Private Function GetRootWorkflow() As String
        Try
            GetRootWorkflow = ""
            Dim mParentWF As String = gActiveWorkflow.ParentScanner
            GetRootWorkflow = gWorkflows(mParentWF).Name
            While Not mParentWF = "-2"
                GetRootWorkflow = gWorkflows(mParentWF).Name
                mParentWF = gWorkflows(mParentWF).ParentScanner
            End While
        Catch
            GetRootWorkflow = ""
        End Try
    End Function

    ' The message will be printed on the screen or logged according to the settings in the ini file
    Friend Sub LogMessage(ByVal strMessage As String, ByVal mStatus As LogMessageEnum, ByVal doLog As Boolean)
        Try
            ' eError and eSystemError both store the message, raise the global counter and set
            ' gOnError. Only eError also counts against the active workflow. Other levels leave
            ' this state alone.
            Select Case mStatus
                Case LogMessageEnum.eError
                    gErrorMessage = strMessage
                    gErrorCounter += 1
                    If gActiveWorkflow IsNot Nothing Then gActiveWorkflow.ErrorCounter += 1
                    gOnError = True
                Case LogMessageEnum.eSystemError
                    gErrorMessage = strMessage
                    gErrorCounter += 1
                    gOnError = True
            End Select
            Dim mParentWF As String = ""
            Dim mWorkflowID As String = ""
            'Remark: gActiveWorkflow could be nothing
            If Not gActiveWorkflow Is Nothing Then
                ' IDs are left-padded to three digits, e.g. "7" becomes "007", which later forms
                ' the "[WF007]" prefix and the file name. An empty ID stays "".
                If gActiveWorkflow.ID <> "" Then mWorkflowID = gActiveWorkflow.ID.PadLeft(3, "0"c)
                mParentWF = gActiveWorkflow.Name
            End If

            ' With background logging and a queue, the message is queued only when EnableLogging
            ' is set; otherwise it is dropped here and never reaches web monitoring or crash
            ' recovery. Without a queue, or without background logging, it is processed
            ' synchronously on the calling thread.
            If gConfiguration.BackgroundLogging Then
                If logQueue IsNot Nothing Then
                    If gConfiguration.EnableLogging Then logQueue.Enqueue(New logClass(strMessage, mStatus.ToString, doLog, mWorkflowID, mParentWF))
                Else
                    LogMessageQueue(New logClass(strMessage, mStatus.ToString, doLog, mWorkflowID, mParentWF))
                End If
            Else
                LogMessageQueue(New logClass(strMessage, mStatus.ToString, doLog, mWorkflowID, mParentWF))
            End If

        Catch ex As Exception
            ' Failures go to LogEvent rather than LogMessage, so a fault in logging cannot
            ' re-enter this path.
            LogEvent(">>> ERROR_LogMessage[1] [" & ex.Message & "]", EventLogEntryType.Error)
        End Try
    End Sub

    Friend Sub LogMessageQueue(ByVal logData As logClass)

        ' An empty message is skipped entirely, including monitoring and crash recovery.
        If Not logData.Message = "" Then
            Dim logPrefix As String = ""
            Dim logFilename As String = ""
            Dim triggerACR As Boolean = False
            Dim logACRText As String = ""
            Dim logDir As String = ""
            Dim poolNameVal As String = ""
            Try
                ' The prefix is [level][source], with level 0 normal, 1 warning, 2 error and 3
                ' debug. Workflow messages go to WF<id>_<name>.log, e.g. "WF007_Scan.log", and
                ' system and debug messages go to _SystemLog or _DebugLog. Any other type keeps an
                ' empty prefix and file name.
                Select Case logData.MessageType
                    Case "eNormal"
                        logPrefix = "[0][WF" & logData.wID & "]"
                        logFilename = "WF" & logData.wID & "_" & logData.wName & ".log"
                        ' The instance tag is set only for workflow levels and is written only in
                        ' pool mode (see the writer below). In pool mode, system and debug lines
                        ' get an empty tag.
                        poolNameVal = "[" & dInstance.PadLeft(2, "0"c) & "]"
                    Case "eWarning"
                        logPrefix = "[1][WF" & logData.wID & "]"
                        logFilename = "WF" & logData.wID & "_" & logData.wName & ".log"
                        poolNameVal = "[" & dInstance.PadLeft(2, "0"c) & "]"
                    Case "eError"
                        logPrefix = "[2][WF" & logData.wID & "]"
                        logFilename = "WF" & logData.wID & "_" & logData.wName & ".log"
                        poolNameVal = "[" & dInstance.PadLeft(2, "0"c) & "]"
                    Case "eSystemNormal"
                        logPrefix = "[0][SYS]"
                        logFilename = _SystemLog
                    Case "eSystemWarning"
                        logPrefix = "[1][SYS]"
                        logFilename = _SystemLog
                    Case "eSystemError"
                        logPrefix = "[2][SYS]"
                        logFilename = _SystemLog
                    Case "eDebugSystem"
                        logPrefix = "[3][DBG] [SYSTEM]"
                        logFilename = _DebugLog
                    Case "eDebugPairing"
                        logPrefix = "[3][DBG] [PAIRING]"
                        logFilename = _DebugLog
                    Case "eDebugPooling"
                        logPrefix = "[3][DBG] [POOLING]"
                        logFilename = _DebugLog
                End Select

                ' When doLog is False, the error list, crash-recovery check, files and database
                ' are all skipped, but web monitoring below still runs.
                If logData.doLog Then
                    If gPool IsNot Nothing Then
                        ' Per-day folder: LogDirectory\<pool name> or LogDirectory\Daemon<instance
                        ' padded to two digits>, then year, two-digit month and two-digit day.
                        logDir = gConfiguration.LogDirectory & "\" & gPool.varName & "\" & logData.Timestamp.Year.ToString & "\" & logData.Timestamp.Month.ToString.PadLeft(2, "0"c) & "\" & logData.Timestamp.Day.ToString.PadLeft(2, "0"c)
                    Else
                        logDir = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & logData.Timestamp.Year.ToString & "\" & logData.Timestamp.Month.ToString.PadLeft(2, "0"c) & "\" & logData.Timestamp.Day.ToString.PadLeft(2, "0"c)
                    End If

                    'Extra feature to save errors in the overview variable
                    If gSaveErrors AndAlso (logData.MessageType = "eError" Or logData.MessageType = "eSystemError") Then
                        Dim lError As New clsErrorList
                        ' gLastCommand is consumed by the first error recorded after it is set and
                        ' then cleared, so later errors without a new command are attributed to
                        ' "System".
                        If Not gLastCommand = "" Then
                            lError.Command = gLastCommand
                            gLastCommand = ""
                        Else
                            lError.Command = "System"
                        End If
                        lError.Timestamp = logData.Timestamp.ToString("dd-MM-yyyy HH:mm:ss.fff")
                        ' gErrorCounter is read when this method runs. With background logging,
                        ' that can be after further LogMessage calls have raised it.
                        lError.ErrorID = gErrorCounter.ToString
                        lError.ErrorMessage = logData.Message
                        If logData.MessageType = "eError" Then
                            lError.WorkflowName = logData.wName
                        Else
                            lError.WorkflowName = "System"
                        End If
                        lError.Logfile = logDir & "\" & logFilename
                        gErrorList.Add(lError)
                    End If

                    If gConfiguration.AutomaticCrashRecovery Then
                        If gACRlist.Count > 0 Then
                            ' Each trigger is a regular expression tested against the message.
                            ' Every match appends its own note to the message before the message
                            ' is written. logACRText keeps only the last match, and TriggerACR
                            ' fires once.
                            For Each eACR As clsACRlist In gACRlist
                                If IsMatch(logData.Message, eACR.varTrigger) Then
                                    logData.Message &= vbNewLine & ">>> *** Automatic Crash Recovery triggered by : " & eACR.varTrigger & " [" & eACR.varDescription & "] ***"
                                    logACRText = eACR.varTrigger & " [" & eACR.varDescription & "]"
                                    triggerACR = True
                                End If
                            Next
                        End If
                    End If

                    If gConfiguration.EnableLogging Then
                        ' CreateDirectory also creates the missing parent folders, including the
                        ' pool or Daemon folder that holds the combined log below.
                        If Not DirectoryExists(logDir) Then Directory.CreateDirectory(logDir)
                        ' Waits up to 5 seconds (1000 x 5 ms) while another handle holds the file.
                        Dim intRetry As Integer = 0
                        While IsFileLocked(logDir & "\" & logFilename) AndAlso intRetry < 1000
                            intRetry += 1
                            Thread.Sleep(5)
                        End While
                        intRetry = 0
                        While True
                            Try
                                ' The lock check above and this open are separate steps, so the
                                ' open can still fail; this loop retries every 10 ms, up to 500
                                ' times, while the failure is an IOException; the last one goes
                                ' to the event log as any other error.
                                Using writer As StreamWriter = New StreamWriter(logDir & "\" & logFilename, True, Encoding.Default)
                                    ' Multi-line messages are split on vbNewLine, and
                                    ' whitespace-only lines are dropped. Every remaining line gets
                                    ' its own timestamp and prefix.
                                    For Each lLine As String In Strings.Split(logData.Message, vbNewLine, -1, CompareMethod.Text)
                                        If Not lLine.Trim = "" Then
                                            If Not gPool Is Nothing Then
                                                ' In pool mode the instance tag comes first, e.g.
                                                ' "[03][dd-MM-yyyy HH:mm:ss.fff][2][WF007] text".
                                                writer.WriteLine(poolNameVal & "[" & logData.Timestamp.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & logPrefix & " " & lLine)
                                            Else
                                                writer.WriteLine("[" & logData.Timestamp.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & logPrefix & " " & lLine)
                                            End If
                                        End If
                                    Next
                                End Using
                                Exit While
                            Catch ex As IOException When intRetry < 500
                                intRetry += 1
                                Thread.Sleep(10)
                            Catch ex As Exception
                                LogEvent(">>> ERROR_LogMessage[3] [" & ex.Message & "]", EventLogEntryType.Error)
                                Exit While
                            End Try
                        End While

                        'DISABLE_ALL_LOG
                        If Not gConfiguration.DisableAllLog Then
                            ' The combined log waits up to 5 seconds (1000 x 5 ms) while another handle holds it.
                            intRetry = 0
                            ' The combined log sits directly in the pool or Daemon folder, not the
                            ' per-day folder, and its lines carry no instance tag. Opening it is
                            ' not retried, so an exception here reaches the outer handler and
                            ' skips the database, monitoring and crash-recovery steps.
                            If Not gPool Is Nothing Then
                                While IsFileLocked(gConfiguration.LogDirectory & "\" & gPool.varName & "\" & _AllLog) AndAlso intRetry < 1000
                                    intRetry += 1
                                    Thread.Sleep(5)
                                End While
                                Using writer As StreamWriter = New StreamWriter(gConfiguration.LogDirectory & "\" & gPool.varName & "\" & _AllLog, True, Encoding.Default)
                                    For Each lLine As String In Strings.Split(logData.Message, vbNewLine, -1, CompareMethod.Text)
                                        If Not lLine.Trim = "" Then
                                            writer.WriteLine("[" & logData.Timestamp.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & logPrefix & " " & lLine)
                                        End If
                                    Next
                                End Using
                            Else
                                While IsFileLocked(gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & _AllLog) AndAlso intRetry < 1000
                                    intRetry += 1
                                    Thread.Sleep(5)
                                End While
                                Using writer As StreamWriter = New StreamWriter(gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & _AllLog, True, Encoding.Default)
                                    For Each lLine As String In Strings.Split(logData.Message, vbNewLine, -1, CompareMethod.Text)
                                        If Not lLine.Trim = "" Then
                                            writer.WriteLine("[" & logData.Timestamp.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & logPrefix & " " & lLine)
                                        End If
                                    Next
                                End Using
                            End If
                        End If

                        ' The database receives the whole message, crash-recovery notes included,
                        ' only when doLog and EnableLogging are both set.
                        If gConfiguration.Log2Database Then
                            ' The time part is the TimeSpan with four fraction digits, e.g.
                            ' 14:05:09.1234567 becomes 14:05:09.1234.
                            Log2Database(logData.Message, logData.MessageType, logData.Timestamp.ToString("dd-MM-yyyy ") + logData.Timestamp.TimeOfDay.ToString("hh\:mm\:ss\.ffff"))
                        End If
                    End If
                End If

                ' Web monitoring depends only on the level and the two Monitor flags, not on doLog
                ' or EnableLogging. Warnings need MonitorWarning and errors need MonitorError, and
                ' normal and debug levels are never sent.
                If (gConfiguration.MonitorWarning And (logData.MessageType = "eWarning" Or logData.MessageType = "eSystemWarning")) _
                    Or (gConfiguration.MonitorError And (logData.MessageType = "eError" Or logData.MessageType = "eSystemError")) Then
                    Log2WEB(logData.Message, logData.MessageType, logData.Timestamp.ToString("dd-MM-yyyy ") + logData.Timestamp.TimeOfDay.ToString("hh\:mm\:ss\.ffff"), logData.wID, logData.wName)
                End If

                ' Recovery starts only after the message, with its trigger note, has been written.
                If triggerACR Then
                    modCommonDaemons.TriggerACR(logACRText)
                End If
            Catch ex As Exception
                LogEvent(">>> ERROR_LogMessage[2] [" & ex.Message & "]", EventLogEntryType.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reports a file as locked when an exclusive read open fails with an IOException. A file
    ''' FileExists rejects counts as unlocked. Exceptions that are not IOExceptions, such as access
    ''' denied, propagate to the caller.
    ''' </summary>
    Private Function IsFileLocked(ByVal strfile As String) As Boolean
        Try
            If FileExists(strfile) Then
                Using fs As FileStream = File.Open(strfile, FileMode.Open, FileAccess.Read, FileShare.None)
                    'do nothing with fs, just checking if we can open the file with our desired access
                End Using
            End If
        Catch ex As IOException
            Return True ' File is already in use
        End Try
        Return False ' File isn't in use
    End Function

#End Region

End Module
