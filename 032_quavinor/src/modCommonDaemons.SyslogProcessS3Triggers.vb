' Decides whether a workflow's syslog, process or S3 hotfolder trigger should fire. Each *_START
' routine scans the enabled workflows in gWorkflows and sets wf.Trigger on every workflow holding
' an enabled trigger of its kind; the syslog one also opens the message queue, at most once per
' run. The check functions work on gActiveWorkflow: they split each trigger's Data and orgData on
' MASTER_SEP_5 into positional fields, test the Data fields, and on success copy observed values
' into user variables whose names come from the orgData fields. The process check calls
' TriggerCheckProcess for a second, filtered pass and then reads the shared
' iTriggerProcessMatchCount that this pass leaves behind. Errors are logged and reported as False.
Imports quavinor.modCommonAll
Imports System.Net.Mail
Imports quavinor.clsFileTools
Imports System.DirectoryServices
Imports System.ServiceProcess
Imports System.Text.RegularExpressions
Imports System.Messaging
Imports System.Security.AccessControl
Imports System.Diagnostics.Process
Imports System.Net.WebRequestMethods
Imports quavinor.clsIPtools
Imports QueryADataset

Partial Module modCommonDaemons

    ''' <summary>
    ''' Tests the current syslog entry in mQueueEntry against the active workflow's Syslog triggers
    ''' and returns True at the first trigger that matches, so later triggers are not evaluated. A
    ''' Data string with fewer than 14 fields, or an orgData string with fewer than 16, raises an
    ''' index error, which the catch below turns into False.
    ''' </summary>
    Private Function ProcesSyslogMessage() As Boolean

        Try
            If gActiveWorkflow.Triggers Is Nothing = False Then
                For Each item As TriggerType In gActiveWorkflow.Triggers
                    If item.Trigger = "Syslog" Then
                        Dim Parms() As String = Split(item.Data, MASTER_SEP_5, , CompareMethod.Text)
                        Dim orgParms() As String = Split(item.orgData, MASTER_SEP_5, , CompareMethod.Text)

                        If Parms(0) = "1" Or (Parms(0) = "0" And mQueueEntry.source = Parms(1)) Or (Parms(0) = "0" And mQueueEntry.hostname = Parms(1)) Then
                            ' The five pattern tests are ORed: any one non-empty pattern that
                            ' matches is enough, and empty patterns are skipped. If all five are
                            ' empty, bMatch stays False and the trigger can never fire.
                            ' Regex.IsMatch finds a match anywhere in the text, so an unanchored
                            ' "err" also matches "error".
                            Dim bMatch As Boolean = False
                            If Parms(2) <> "" Then
                                If Regex.IsMatch(mQueueEntry.facility, Parms(2)) Then
                                    bMatch = True
                                End If
                            End If
                            If Parms(3) <> "" Then
                                If Regex.IsMatch(mQueueEntry.severity, Parms(3)) Then
                                    bMatch = True
                                End If
                            End If
                            If Parms(4) <> "" Then
                                If Regex.IsMatch(mQueueEntry.message, Parms(4)) Then
                                    bMatch = True
                                End If
                            End If
                            If Parms(12) <> "" Then
                                ' The numeric codes are turned into text before matching, so
                                ' anchors matter: "^3$" matches code 3 but not 13, while "3"
                                ' matches both.
                                If Regex.IsMatch(mQueueEntry.facilitycode.ToString, Parms(12)) Then
                                    bMatch = True
                                End If
                            End If
                            If Parms(13) <> "" Then
                                If Regex.IsMatch(mQueueEntry.severitycode.ToString, Parms(13)) Then
                                    bMatch = True
                                End If
                            End If
                            ' Each non-empty orgData field names a user variable that receives one
                            ' field of the entry. Fields 11, 12 and 13 are not used as variable
                            ' names here.
                            If bMatch Then
                                If orgParms(5) <> "" Then
                                    SetUserVar(orgParms(5), mQueueEntry.source)
                                End If
                                If orgParms(6) <> "" Then
                                    SetUserVar(orgParms(6), mQueueEntry.hostname)
                                End If
                                If orgParms(7) <> "" Then
                                    SetUserVar(orgParms(7), mQueueEntry.message)
                                End If
                                If orgParms(8) <> "" Then
                                    SetUserVar(orgParms(8), mQueueEntry.facility)
                                End If
                                If orgParms(9) <> "" Then
                                    SetUserVar(orgParms(9), mQueueEntry.severity)
                                End If
                                If orgParms(10) <> "" Then
                                    SetUserVar(orgParms(10), mQueueEntry.timestamp)
                                End If
                                If orgParms(14) <> "" Then
                                    SetUserVar(orgParms(14), mQueueEntry.facilitycode)
                                End If
                                If orgParms(15) <> "" Then
                                    SetUserVar(orgParms(15), mQueueEntry.severitycode)
                                End If
                                Return True
                            End If
                        End If
                    End If
                Next
            End If

            ' Reached when there are no triggers, or when none of them passed both the sender test
            ' and a pattern test.
            Return False

        Catch ex As Exception
            LogMessage(">>> ERROR in ProcesSyslogMessage: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Runs once to prepare syslog workflows. Whether or not the queue opens, every enabled
    ''' workflow that has an enabled Syslog trigger is still marked eSyslog.
    ''' </summary>
    Private Sub Trigger_SYSLOG_START()

        ' bInitListener limits OpenMessageQueue to a single attempt across all workflows. The flag
        ' is set even when the attempt fails, so no retry is made and gSyslogEnabled is left
        ' unset.
        Dim bInitListener As Boolean

        Try
            bInitListener = False
            For Each wf As clsWorkflow In gWorkflows
                If wf.Enabled = enumEnabled.eEnabled Then
                    If wf.Triggers Is Nothing = False Then
                        For Each item As TriggerType In wf.Triggers
                            If item.Trigger = "Syslog" And item.Enabled = 1 Then
                                If bInitListener = False Then
                                    If OpenMessageQueue() Then
                                        gSyslogEnabled = True
                                        LogMessage(">>> Initialized Syslog listener", LogMessageEnum.eSystemNormal, True)
                                    Else
                                        LogMessage(">>> All Syslog-triggered workflows will be ignored!", LogMessageEnum.eSystemError, True)
                                    End If
                                    bInitListener = True
                                End If
                                ' Sets EventTimer to now and clears canRun when the workflow is
                                ' marked. This happens once per matching trigger, so a workflow
                                ' with several Syslog triggers is simply set again.
                                wf.Trigger = enumTrigger.eSyslog
                                wf.EventTimer = Now
                                wf.canRun = False
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_SYSLOG_START: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub


    ''' <summary>
    ''' Only marks workflows that have an enabled Process trigger. Nothing is opened here; all the
    ''' checking is done later by Trigger_PROCESS.
    ''' </summary>
    Private Sub Trigger_PROCESS_START()

        Try
            For Each wf As clsWorkflow In gWorkflows
                If wf.Enabled = enumEnabled.eEnabled Then
                    If wf.Triggers Is Nothing = False Then
                        For Each item As TriggerType In wf.Triggers
                            If item.Trigger = "Process" And item.Enabled = 1 Then
                                wf.Trigger = enumTrigger.eProcess
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_PROCESS_START: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub


    ''' <summary>
    ''' Evaluates the first enabled Process trigger whose Parms(0) is non-empty and returns its
    ''' outcome; later Process triggers in the same workflow are never reached.
    ''' </summary>
    Private Function Trigger_PROCESS() As Boolean

        Try
            If gActiveWorkflow.Triggers Is Nothing = False Then
                For Each item As TriggerType In gActiveWorkflow.Triggers
                    If item.Trigger = "Process" And item.Enabled = 1 Then
                        Dim Parms() As String = Split(item.Data, MASTER_SEP_5, , CompareMethod.Text)
                        Dim orgParms() As String = Split(item.orgData, MASTER_SEP_5, , CompareMethod.Text)

                        If Parms(0) <> "" Then
                            UpdateStatistics(True, "Proces: " & Parms(0), False)

                            ' Empty thresholds for run time (field 4) and CPU time (field 6)
                            ' become "0", so the Integer.Parse and Double.Parse calls further down
                            ' do not throw on blank configuration.
                            If Parms(4) = "" Then Parms(4) = "0"
                            If Parms(6) = "" Then Parms(6) = "0"

                            Dim iProcCounter As Integer = 0
                            Dim bProcStarted As Boolean = True
                            Dim ProcessName As String = ""
                            Dim ProcessID As String = ""
                            Dim ProcessStart As String = ""
                            Dim ProcessDiff As String = ""
                            Dim ProcessTime As String = ""
                            Dim cProcess As System.Diagnostics.Process = Nothing

                            ' "." is the local machine for the Process API. When Parms(13) is
                            ' "REMOTE", Parms(14) is used as the target machine name instead.
                            Dim strMCName As String = "."
                            If Parms(13) = "REMOTE" Then
                                strMCName = Parms(14)
                            End If

                            ' A numeric Parms(0) is treated as a process ID. GetProcessById raises
                            ' ArgumentException when no such process exists, which counts as 0
                            ' matches. Any other value is a regex tested against every process
                            ' name, and each hit is counted. For example, "notepad" matches both
                            ' notepad and notepad++, giving a count of 2.
                            If IsNumeric(Parms(0)) Then
                                Try
                                    Dim objProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessById(Integer.Parse(Parms(0)), strMCName)
                                    If objProcess Is Nothing = False Then
                                        iProcCounter = 1
                                    End If
                                Catch argEx As ArgumentException
                                    iProcCounter = 0
                                End Try
                            Else
                                Dim p() As Process = System.Diagnostics.Process.GetProcesses(strMCName)
                                For Each Proc As System.Diagnostics.Process In p
                                    Dim bMatch As Boolean = Regex.IsMatch(Proc.ProcessName, Parms(0))
                                    If bMatch Then
                                        cProcess = Proc
                                        iProcCounter += 1
                                    End If
                                Next
                            End If

                            ' "NOTRUNNING" inverts the check and fires only when the first pass
                            ' found nothing. Any other value, including empty, means the process
                            ' must be running.
                            Select Case Parms(1)
                                Case "NOTRUNNING"
                                    '> Process should not run. Ok if not found...
                                    If iProcCounter = 0 Then
                                        Return True
                                    Else
                                        Return False
                                    End If
                                Case Else
                                    '> Process should run. Not ok if not found...
                                    If iProcCounter = 0 Then
                                        Return False
                                    Else
                                        '> Got something here. First check the basic process facts...
                                        cProcess = TriggerCheckProcess(Parms(0), Parms(3), Integer.Parse(Parms(4)), Parms(5), Double.Parse(Parms(6)), strMCName)
                                        ' The qualifying count is compared with the minimum in
                                        ' Parms(2). For example, Parms(2) "3" with only two
                                        ' qualifying processes means the trigger does not fire. An
                                        ' empty or non-numeric Parms(2) makes Integer.Parse throw,
                                        ' which ends in the catch with False.
                                        If cProcess Is Nothing = False Then
                                            '> Got a process matching the basics. Check is the first match is enough...
                                            If iTriggerProcessMatchCount < Integer.Parse(Parms(2)) Then
                                                '> NOP - Not enough number of processes found
                                                bProcStarted = False
                                            End If
                                        End If
                                        ' When TriggerCheckProcess returned Nothing, bProcStarted
                                        ' is still True at this point, and the Else branch below
                                        ' is what turns that case into False.
                                        If bProcStarted Then
                                            If cProcess Is Nothing = False Then
                                                Dim objProcess As System.Diagnostics.Process = cProcess
                                                ProcessName = objProcess.ProcessName
                                                ProcessID = objProcess.Id.ToString
                                                ' Start time and CPU time are read only on the local
                                                ' machine, because the Process class cannot read
                                                ' these properties for a remote process. On a remote
                                                ' machine, the start, age and CPU variables are
                                                ' therefore stored as empty strings.
                                                If strMCName = "." Then
                                                ProcessStart = Format(objProcess.StartTime, "dd-MM-yyyy HH:mm:ss")
                                                ' DateDiff counts minute boundaries crossed rather
                                                ' than elapsed time. A process started at 10:59:50
                                                ' shows an age of 1 at 11:00:05.
                                                ProcessDiff = DateDiff(DateInterval.Minute, objProcess.StartTime, Now).ToString
                                                Dim ProcTime As TimeSpan = objProcess.TotalProcessorTime
                                                ProcTime = TimeSpan.FromTicks(ProcTime.Ticks)
                                                ' TotalMinutes is fractional, so 90 seconds of CPU
                                                ' time is stored as 1.5, formatted according to the
                                                ' current culture.
                                                ProcessTime = ProcTime.TotalMinutes.ToString
                                                End If
                                                ' Fields 7 to 12 of orgData name the user variables
                                                ' for the process name, ID, start time, CPU minutes,
                                                ' age in minutes and qualifying count. Empty names
                                                ' are skipped.
                                                If orgParms(7) <> "" Then
                                                    SetUserVar(orgParms(7), ProcessName)
                                                End If
                                                If orgParms(8) <> "" Then
                                                    SetUserVar(orgParms(8), ProcessID)
                                                End If
                                                If orgParms(9) <> "" Then
                                                    SetUserVar(orgParms(9), ProcessStart)
                                                End If
                                                If orgParms(10) <> "" Then
                                                    SetUserVar(orgParms(10), ProcessTime)
                                                End If
                                                If orgParms(11) <> "" Then
                                                    SetUserVar(orgParms(11), ProcessDiff)
                                                End If
                                                If orgParms(12) <> "" Then
                                                    SetUserVar(orgParms(12), iTriggerProcessMatchCount.ToString)
                                                End If
                                            Else
                                                '> This is unexpected
                                                bProcStarted = False
                                            End If
                                        End If
                                        Return bProcStarted
                                    End If
                            End Select
                        End If
                    End If
                Next
            End If

            ' No enabled Process trigger with a non-empty name or ID was found.
            Return False

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_PROCESS: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Second pass of the process trigger. It applies the runtime and CPU limits, resets and
    ''' recounts iTriggerProcessMatchCount, and returns the oldest qualifying process or Nothing.
    ''' In the name scan, an exception on one process skips that process. Any other exception ends
    ''' the scan with Nothing, which the caller treats as no qualifying process.
    ''' </summary>
    Private Function TriggerCheckProcess(processName As String, checkRunTime As String, intRunTime As Integer,
                                         checkProcessorTime As String, intProcessorTime As Double,
                                         strMachineName As String) As System.Diagnostics.Process

        Try
            Dim outProc As System.Diagnostics.Process = Nothing
            ' The count is reset on every call, so Trigger_PROCESS always reads the result of this
            ' call only.
            iTriggerProcessMatchCount = 0

            ' In the ID path, a missing process makes GetProcessById throw, and the outer catch
            ' returns Nothing. At most one process can qualify here, so the count ends as 0 or 1.
            If IsNumeric(processName) Then
                Dim bRunTimeOK As Boolean = True
                Dim objProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessById(Integer.Parse(processName), strMachineName)
                If checkRunTime = "1" Then
                    ' Run-time limit: with intRunTime 10, a process started seven minutes ago
                    ' fails, while one started ten minute boundaries ago passes.
                    If DateDiff(DateInterval.Minute, objProcess.StartTime, Now) < intRunTime Then
                        bRunTimeOK = False
                    End If
                End If
                If bRunTimeOK Then
                    If checkProcessorTime = "1" Then
                        Dim ProcTime As TimeSpan = objProcess.TotalProcessorTime
                        ProcTime = TimeSpan.FromTicks(ProcTime.Ticks)
                        ' intProcessorTime is a Double, so fractional limits work: 0.5 requires at
                        ' least 30 seconds of accumulated CPU time.
                        If ProcTime.TotalMinutes < intProcessorTime Then
                            bRunTimeOK = False
                        End If
                    End If
                End If
                If bRunTimeOK Then
                    outProc = objProcess
                    iTriggerProcessMatchCount += 1
                End If
            Else
                ' Each process gets its own Try block. This way a process that exits during the
                ' scan, or whose properties cannot be read, is skipped without abandoning the
                ' remaining processes.
                Dim processCollection As Process() = System.Diagnostics.Process.GetProcesses(strMachineName)
                For Each Process As System.Diagnostics.Process In processCollection
                    Try
                    Dim bRunTimeOK As Boolean = True
                    Dim bMatch As Boolean = Regex.IsMatch(Process.ProcessName, processName)
                    If bMatch Then
                        If checkRunTime = "1" Then
                            If DateDiff(DateInterval.Minute, Process.StartTime, Now) < intRunTime Then
                                bRunTimeOK = False
                            End If
                        End If
                        If bRunTimeOK Then
                            If checkProcessorTime = "1" Then
                                Dim ProcTime As TimeSpan = Process.TotalProcessorTime
                                ProcTime = TimeSpan.FromTicks(ProcTime.Ticks)
                                If ProcTime.TotalMinutes < intProcessorTime Then
                                    bRunTimeOK = False
                                End If
                            End If
                        End If
                        If bRunTimeOK Then
                            If outProc Is Nothing Then
                                outProc = Process
                            End If
                            ' Keeps the earliest-started match (the first one enumerated on a remote
                            ' machine, where start times cannot be read). DateDiff counts minute boundaries,
                            ' so a process started at 10:58:30 replaces one started at 10:59:10,
                            ' while two started within the same minute keep the one enumerated
                            ' first.
                            If strMachineName = "." AndAlso DateDiff(DateInterval.Minute, Process.StartTime, outProc.StartTime) > 0 Then
                                outProc = Process
                            End If
                            ' Every qualifying process is counted, not only the one kept in
                            ' outProc. The caller compares this total with its minimum.
                            iTriggerProcessMatchCount += 1
                        End If
                    End If
                    Catch procEx As Exception
                        ' If the failing process had already become the kept result, the result is
                        ' cleared, so a process that could not be fully read is never returned. A
                        ' result from an earlier process is not restored, so the next qualifying
                        ' process takes its place.
                        If outProc Is Process Then outProc = Nothing
                    End Try
                Next
            End If

            Return outProc

        Catch ex As Exception
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Only marks workflows that have an enabled "S3 Hotfolder" trigger. Listing the bucket happens
    ''' later in Trigger_S3.
    ''' </summary>
    Private Sub Trigger_S3_START()

        Try
            For Each wf As clsWorkflow In gWorkflows
                If wf.Enabled = enumEnabled.eEnabled Then
                    If wf.Triggers Is Nothing = False Then
                        For Each item As TriggerType In wf.Triggers
                            If item.Trigger = "S3 Hotfolder" And item.Enabled = 1 Then
                                wf.Trigger = enumTrigger.eS3
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_S3_START: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub


    ''' <summary>
    ''' Fires when the first enabled S3 Hotfolder trigger with a non-empty bucket yields at least
    ''' one file from GetS3List. bSilent only suppresses the verbose log line.
    ''' </summary>
    Private Function Trigger_S3(Optional bSilent As Boolean = False) As Boolean

        Try
            If gActiveWorkflow.Triggers Is Nothing = False Then
                For Each item As TriggerType In gActiveWorkflow.Triggers
                    If item.Trigger = "S3 Hotfolder" And item.Enabled = 1 Then
                        Dim Parms() As String = Split(item.Data, MASTER_SEP_5, , CompareMethod.Text)
                        If Parms(0) <> "" Then
                            UpdateStatistics(True, "S3: " & Parms(0), False)
                            ' Each field is passed through CommandInterpreter before use, so
                            ' variables can be used in bucket, connector, credentials, prefix and
                            ' filter. Fields 5 and 7 are passed on unchanged.
                            Parms(0) = CommandInterpreter(Parms(0))            'bucket
                            Parms(1) = CommandInterpreter(Parms(1))            'connector
                            Parms(2) = CommandInterpreter(Parms(2))            'key
                            Parms(3) = CommandInterpreter(Parms(3))            'secret
                            Parms(4) = CommandInterpreter(Parms(4))            'prefix
                            ' "[CRLF]" markers in the filter become spaces before interpretation,
                            ' so a filter entered over several lines reaches GetS3List as a single
                            ' line.
                            Parms(6) = CommandInterpreter(Parms(6).Replace("[CRLF]", " "))            'filter
                            ' CBool throws on empty or non-boolean text, and the catch then
                            ' returns False. SingleFileHandling is set before GetS3List runs, and
                            ' it stays set even when no files are found.
                            gActiveWorkflow.SingleFileHandling = CBool(Parms(8))
                            GetS3List(Parms)
                            ' GetS3List fills the active workflow's file list, and an empty list
                            ' means there is nothing to process, so the trigger does not fire.
                            If gActiveWorkflow.FileListCount = 0 Then
                                Return False
                            End If
                            If bSilent = False Then
                                If gConfiguration.VerboseLogging Then LogMessage("[Trigger.Internal.S3]", LogMessageEnum.eNormal, gAutoLog)
                            End If
                            Return True
                        End If
                    End If
                Next
            End If

            ' No enabled S3 Hotfolder trigger with a bucket was found.
            Return False

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_S3: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try

    End Function

End Module
