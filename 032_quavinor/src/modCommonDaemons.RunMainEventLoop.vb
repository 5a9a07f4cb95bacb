' Runs the daemon's scheduler: it logs the startup state and checks the license, then repeatedly
' walks every workflow, decides whether each is due, runs its commands once or once per queued
' file, and computes its next run time. Control moves through labels rather than nested calls: L0
' re-arms timers and triggers and is entered again after a RunNow reload, and L2 is the Do While
' gRunning loop that makes one pass over all workflows per iteration. After the loop, cMC chooses
' between reloading for a RunNow request, re-entering L2 to run OnShutdown workflows, or falling
' through to L9, which stops logging, marks tracking rows STOPPED and releases handles. State is
' shared through module-level globals such as gActiveWorkflow, gRunning, bShutdown,
' bRunNowRestart, gOnError and gAutoLog, which this method and the routines it calls both read and
' change. The Finally block stops the Windows service only when startup found an enabled or
' standby workflow with an empty script.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Windows.Forms
Imports System.ServiceProcess
Imports pluginCore.Variable
Imports pluginCore.Exception

Partial Module modCommonDaemons

    ''' <summary>
    ''' bRestart set to True skips the whole startup block: the banner, the monitor and logging
    ''' messages, and the dongle and online license checks. Everything from SetupCredentials onward
    ''' runs in both cases.
    ''' </summary>
    Friend Sub RunMainEventLoop(Optional ByVal bRestart As Boolean = False)
        ' Set only by the empty-script check before the triggers start. It is read in Finally to
        ' stop this daemon's service after the cleanup at L9 has run.
        Dim bErrorShutdown As Boolean = False
        ' Time until the current workflow is due, in ticks (100 ns units). Zero or a negative
        ' value means due now. The value 1 is used as a marker for a time-of-day workflow that has
        ' already run today.
        Dim lTimerDiff As Long

        Try

            ' Start of this run. At the end its elapsed minutes are added to globalRuntime for the
            ' value written to the registry under CurrentVersion.
            Dim tStart As DateTime = Now
                                                        'Calculate running time
            Randomize()                                 'Randomize the TaskCheckTimer
            TaskCheckMax = CShort(Int(Rnd(1) * 17) + 15) 'Random value between 15 and 31
            TaskCheckMax = 1                            'Check tasks reload every minute
            TaskCheckTimer.Start()                      'Start the task-reload-timer

            ' LastAction is first stamped one day before now, in dd-MM-yyyy HH:mm:ss form. Each
            ' iteration of the outer loop later overwrites it with the current time, together with
            ' the Transactions count.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "LastAction", Format(DateAdd(DateInterval.Day, -1, DateTime.Now), "dd-MM-yyyy HH:mm:ss"))

            ' The Do While at L2 runs only while gRunning is True. Clearing it, here or in
            ' RunCommands, is what ends the loop and sends control to cMC.
            gRunning = True

            ' The first pass over the workflows runs only those whose TriggerType is eStartup, and
            ' it does not read the syslog queue. The flag is cleared after that pass. It is
            ' declared above L0, so a later RunNow reload does not bring catchup back.
            Dim bCatchupMode As Boolean = True          'Catchup when starting for the first time
            ' bShutdown turns True only at cMC when OnShutdown workflows are about to run. After
            ' one more full pass it sends the loop back to cMC.
            bShutdown = False

            Dim bRunWorkflow, bRunExtraTriggers As Boolean
            Dim sScanDirArr() As String
            Dim bMultiScanDir, bCommandsDone As Boolean
            ' Result of the supervisor checks. Run is the starting value, DontRun and Reschedule
            ' skip execution, and Stopping leaves the workflow loop early.
            Dim SupervisorState As enumSupervisorStatus

            If Not bRestart Then
                Dim ni As NetworkInformation = NetworkInformation.LocalComputer
                ' With the monitor disabled, the ping flag is set once and the monitor thread flag
                ' cleared, so nothing waits on a heartbeat. In the enabled case only the delay is
                ' logged here; bMonitorPing is set again after each full pass.
                If Not gConfiguration.MonitorDaemon Then
                    bMonitorPing = True
                    bRunMonitor = False
                    LogMessage(">>> Monitor thread is disabled", LogMessageEnum.eSystemNormal, True)
                Else
                    LogMessage(">>> Monitor thread is enabled (delay=" & gConfiguration.MonitorDaemonDelay.ToString & " minutes)", LogMessageEnum.eSystemNormal, True)
                End If

                If gConfiguration.BackgroundLogging Then
                    LogMessage(">>> Background logging is enabled (buffer=" & gConfiguration.BackgroundLoggingBuffer.ToString & " lines)", LogMessageEnum.eSystemNormal, True)
                End If

                ' The dongle license check runs only when a registration type is recorded. Its
                ' outcome is handled inside DongleCodeDaemon, not here.
                If regType <> "" Then
                    LogMessage(">>> Validating license...", LogMessageEnum.eSystemNormal, True)
                    Dim DDC As New DongleCodeDaemon
                    DDC.CheckLicense()
                End If

                ' A failed online check is logged to the daemon log and to the Windows event log.
                ' End then terminates the process, so neither the cleanup at L9 nor this method's
                ' Finally block runs.
                If Not CheckOnlineLicense() Then
                    LogMessage(">>> License could not be validated online: " & gLastOnlineCheckMessage & "! Please contact your support!", LogMessageEnum.eSystemError, True)
                    LogEvent("Invalid License! License could not be validated online: " & gLastOnlineCheckMessage & "! Please contact your support!", EventLogEntryType.Error)
                    MainSleep(1000)
                    End
                    Exit Sub
                Else
                    If gInfo.DoOnlineCheck Then
                        ' A non-empty message other than LICENSE_OK is treated as fields separated
                        ' by ":::". Messages with too few fields, or with a non-integer day count,
                        ' throw inside this Try and are ignored by the empty Catch, so startup
                        ' continues.
                        If gLastOnlineCheckMessage <> "LICENSE_OK" And gLastOnlineCheckMessage <> "" Then
                            Try
                                ' Field index 2 holding ERROR_LICENSE_BLOCKED ends the process the
                                ' same way as a failed online check.
                                If Split(gLastOnlineCheckMessage, ":::", , CompareMethod.Text)(2) = "ERROR_LICENSE_BLOCKED" Then
                                    LogMessage(">>> ERROR: Your license is blocked!", LogMessageEnum.eSystemError, True)
                                    LogMessage(">>> ERROR: For more info contact " & gInfo.OnlineCheckSupport, LogMessageEnum.eError, True)
                                    LogMessage(">>> Aborting ...", LogMessageEnum.eError, True)
                                    MainSleep(1000)
                                    End
                                    Exit Sub
                                End If

                                If gLastOnlineCheckMessage.Contains("LICENSE_OK:::") Then
                                    LogMessage(">>> " & Split(gLastOnlineCheckMessage, ":::", , CompareMethod.Text)(2), LogMessageEnum.eSystemError, True)
                                    ' Field index 1 is the number of days already used. For
                                    ' example, with OnlineCheckGracePeriod 30 and the message
                                    ' LICENSE_OK:::12:::text, the warning says 18 days, and field
                                    ' 2 ("text") is logged on the line above.
                                    LogMessage(">>> ATTENTION: Your license needs to be re-activated within " & (gInfo.OnlineCheckGracePeriod - Integer.Parse(Split(gLastOnlineCheckMessage, ":::", , CompareMethod.Text)(1))).ToString & " days!", LogMessageEnum.eSystemWarning, True)
                                    LogMessage(">>> ATTENTION: For more info contact " & gInfo.OnlineCheckSupport, LogMessageEnum.eSystemWarning, True)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If

                ' The registered-to line is skipped for beta and trial builds.
                If Not gInfo.isBeta And Not gInfo.isTrial Then
                    LogMessage(">>> Registered to:  " & regName & ", " & regCompany, LogMessageEnum.eSystemNormal, True)
                End If

                If gPrimaryServer <> "" Then
                    LogMessage(">>> Machine is running with backup-license! Primary server is [" & gPrimaryServer & "]", LogMessageEnum.eSystemWarning, True)
                    ' The instance number is padded to two digits, so instance 3 is shown as
                    ' Daemon#03. The backup-license variant only adds brackets around the machine
                    ' name and logs the primary server first.
                    LogMessage(">>> Daemon#" & dInstance.PadLeft(2, "0"c) & " running as \\" & ni.DomainName & "\" & SystemInformation.UserName & " on [" & SystemInformation.ComputerName.ToUpper & "]", LogMessageEnum.eSystemNormal, True)
                Else
                    LogMessage(">>> Daemon#" & dInstance.PadLeft(2, "0"c) & " running as \\" & ni.DomainName & "\" & SystemInformation.UserName & " on " & SystemInformation.ComputerName.ToUpper, LogMessageEnum.eSystemNormal, True)
                End If
                LogMessage(">>> Configuration version: " & gConfiguration.MajorVersion & "." & gConfiguration.MinorVersion & "." & gConfiguration.RevisionVersion, LogMessageEnum.eSystemNormal, True)

                ' At debug level All or System, every user and shared variable name is listed once
                ' at startup.
                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                    For Each oState As clsVariable In gVariables
                        LogMessage("Init UserVariable:" & oState.varName, LogMessageEnum.eDebugSystem, True)
                    Next
                    For Each oState As clsVariable In gVariablesShared
                        LogMessage("Init SharedVariable:" & oState.varName, LogMessageEnum.eDebugSystem, True)
                    Next
                End If

                If gConfiguration.PluginLateBinding Then
                    LogMessage(">>> Plugin late-binding is enabled", LogMessageEnum.eSystemNormal, True)
                End If

                LogMessage(">>> " & gWorkflows.Count.ToString & " workflows loaded", LogMessageEnum.eSystemNormal, True)

                If gInfo.DBO AndAlso gConfiguration.Log2Database Then
                    LogMessage(">>> Logging to database (tablename=" & gConfiguration.LogTable & ") is enabled", LogMessageEnum.eSystemNormal, True)
                End If

                If Not gConfiguration.DebugLoggingLevel = enumDebugLogging.None Then
                    LogMessage(">>> Debug Logging is enabled, level: " & gConfiguration.DebugLoggingLevel.ToString, LogMessageEnum.eSystemNormal, True)
                End If

                ' ni is only needed for the domain name in the banner above. It is released here,
                ' inside the startup block, so it is never touched when bRestart is True.
                ni = Nothing
            End If
            '-----------------------------------------------
            SetupCredentials()
            '-----------------------------------------------
            TrackingUpdateStatusSteps("1", 1, "DONE", Nothing, False, False)
            '-----------------------------------------------
            For Each gActiveWorkflow In gWorkflows
                ' This For Each assigns the module-level gActiveWorkflow itself, so while it runs
                ' the global points at each workflow in turn; afterwards it holds the last one.
                ' Each enabled workflow with tracking on gets its step and flow status reset to
                ' DONE/END before the schedule starts.
                If gActiveWorkflow.Enabled = enumEnabled.eEnabled And gActiveWorkflow.TrackingEnabled = 1 Then
                    TrackingUpdateStatusSteps("0", -1, "DONE", gActiveWorkflow, True, True)
                    TrackingUpdateFlow(0, -1, 0, "END")
                End If
            Next
            '-----------------------------------------------
            If gConfiguration.AutoTracking Then
                ' With automatic tracking, this daemon's row in WEB_FLOWS (group @System Tracking,
                ' name DaemonNN, this machine) is set to BUSY. At L9 the same row is set to
                ' STOPPED.
                If OpenTrackingDatabase(False, False) Then
                    gDatabase("WEB").Query("UPDATE WEB_FLOWS SET colStatus='BUSY' WHERE colGroup='@System Tracking' AND colName='Daemon" & dInstance.PadLeft(2, "0"c) & "' AND colServer='" & My.Computer.Name & "'")
                    CloseTrackingDB(True)
                End If
            End If

L0:
            ' L0 is reached at startup and again after every RunNow reload. The timers are
            ' initialised with True when a workflow name is waiting in bRunNowRestart, and with
            ' False otherwise.
            If bRunNowRestart = "" Then
                InitializeEventTimers(False)
            Else
                InitializeEventTimers(True)
            End If

            ' The last run's result is cleared so that CheckSupervisorEnd and the end-of-workflow
            ' logging do not see the outcome of an earlier workflow.
            bCommandsDone = False

            ' The supervisor state starts at Run, so the Stopping test in the workflow loop only
            ' fires after CheckSupervisorStart or SupervisorRun returns Stopping.
            SupervisorState = enumSupervisorStatus.Run

            For Each oWorkflow As clsWorkflow In gWorkflows
                ' Every enabled or standby workflow must have a non-empty script. The first one
                ' found aborts startup: the jump to L9 skips the triggers and the main loop, and
                ' bErrorShutdown makes Finally stop the service.
                If oWorkflow.Enabled = enumEnabled.eEnabled Or oWorkflow.Enabled = enumEnabled.eStandby Then
                    If EmptyWorkflowScript(oWorkflow) Then
                        LogMessage(">>> ERROR: Workflow [" & oWorkflow.Name & "] has an empty workflow-script. Daemon can not start!", LogMessageEnum.eSystemError, True)
                        bErrorShutdown = True
                        GoTo L9
                    End If
                End If
            Next

            '------------------ AUTOMATED TRIGGERS --------------------
            Trigger_EVENTLOG_START()
            ' The automated trigger sources are started on every pass through L0, including after
            ' a RunNow reload. In this method only the EventLog and Syslog sources are stopped, at
            ' L9 and in the Catch.
            Trigger_SYSLOG_START()
            Trigger_PROCESS_START()
            Trigger_ONCONDITION_START()
            Trigger_WORKFLOW_START()
            Trigger_S3_START()
            Trigger_AMAZON_GLACIER_START()

            '------------------ SETUP FOR RUN --------------------
            If bRunNowRestart = "" Then
                ' On a normal start each enabled workflow logs how it is triggered. Anything that
                ' is not an event-style trigger is reported either as calendar-driven or with its
                ' first EventTimer.
                For Each oWorkflow As clsWorkflow In gWorkflows
                    If oWorkflow.Enabled = enumEnabled.eEnabled Then
                        If oWorkflow.Trigger = enumTrigger.eEventLog Then
                            LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is EventLog triggered", LogMessageEnum.eSystemNormal, True)
                        ElseIf oWorkflow.Trigger = enumTrigger.eSyslog Then
                            LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is Syslog triggered", LogMessageEnum.eSystemNormal, True)
                        ElseIf oWorkflow.Trigger = enumTrigger.eProcess Then
                            LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is Process triggered", LogMessageEnum.eSystemNormal, True)
                        ElseIf oWorkflow.Trigger = enumTrigger.eOnCondition Then
                            LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is OnCondition triggered", LogMessageEnum.eSystemNormal, True)
                        ElseIf oWorkflow.Trigger = enumTrigger.eWorkflow Then
                            LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is Workflow triggered", LogMessageEnum.eSystemNormal, True)
                        ElseIf oWorkflow.Trigger = enumTrigger.eS3 Then
                            LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is S3 triggered", LogMessageEnum.eSystemNormal, True)
                        ElseIf oWorkflow.Trigger = enumTrigger.eAmazonGlacierArchive Then
                            LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is Amazon Glacier triggered", LogMessageEnum.eSystemNormal, True)
                        Else
                            If oWorkflow.CalendarIndex > 0 Then
                                ' The first character of the enum name is dropped for display, so
                                ' a trigger of eScheduled is shown as Scheduled.
                                LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] has calendar based scheduling (" & oWorkflow.Trigger.ToString.Substring(1, oWorkflow.Trigger.ToString.Length - 1) & ")", LogMessageEnum.eSystemNormal, True)
                            Else
                                LogMessage(">>> [WF" & oWorkflow.ID.PadLeft(3, "0"c) & "] [" & oWorkflow.Name & "] is scheduled to run at " & oWorkflow.EventTimer.ToString("dd-MMM-yyyy HH:mm:ss") & " (" & oWorkflow.Trigger.ToString.Substring(1, oWorkflow.Trigger.ToString.Length - 1) & ")", LogMessageEnum.eSystemNormal, True)
                            End If
                        End If
                    End If
                Next
            Else
                'workflow RunNow option
                For Each oWorkflow As clsWorkflow In gWorkflows
                    ' Makes the requested workflow due at once. An EventTimer one hour in the past
                    ' gives a negative lTimerDiff. Clearing LastRun stops the already-ran-today
                    ' test for time-of-day intervals from holding it back, and Runnable and canRun
                    ' are forced True.
                    If oWorkflow.Name = bRunNowRestart Then
                        oWorkflow.EventTimer = DateAdd(DateInterval.Hour, -1, Now)
                        oWorkflow.Runnable = True
                        oWorkflow.LastRun = ""
                        oWorkflow.canRun = True
                        Exit For
                    End If
                Next
            End If
            '-----------------------------------------------

L2:
            ' L2 is the target for OnShutdown workflows. Each iteration is one full pass over
            ' gWorkflows, followed by the registry update and the pairing restart check.
            Do While gRunning
            ' When _CATCHUP_ is set, the workflow pass is skipped and an iteration only writes the
            ' registry values and does the pairing check.
            If Not _CATCHUP_ Then

                ' The syslog queue is read only after the first pass. It is read once per pass,
                ' before any workflow is looked at, so every syslog workflow in the pass sees the
                ' same queued entry.
                If Not bCatchupMode Then ReadSyslogMessageQueue()

                ' As in the tracking loop, the global gActiveWorkflow is the loop variable.
                ' Routines called below without a workflow argument run while it points at the
                ' workflow being processed.
                For Each gActiveWorkflow In gWorkflows

                    ' A Stopping result from the supervisor, left over from an earlier workflow in
                    ' this pass, ends the pass before any further workflow is looked at.
                    If SupervisorState = enumSupervisorStatus.Stopping Then Exit For

                    ' A syslog workflow becomes runnable again whenever the queue entry read above
                    ' has data. Its canRun is cleared again after each run during rescheduling.
                    If gActiveWorkflow.Trigger = enumTrigger.eSyslog AndAlso gSyslogEnabled Then
                        If mQueueEntry.hasdata Then gActiveWorkflow.canRun = True
                    End If
                    ' A workflow is considered only when it is enabled (standby ones are skipped),
                    ' still Runnable and allowed by canRun. During catchup it must also have an
                    ' eStartup trigger type.
                    If gActiveWorkflow.Enabled = enumEnabled.eEnabled And
                    gActiveWorkflow.Runnable And
                    gActiveWorkflow.canRun And
                    (Not bCatchupMode Or
                    (bCatchupMode And gActiveWorkflow.TriggerType = enumTriggerType.eStartup)) Then

                        gActiveWorkflow.OnError = False

                        Dim bHasEnteredRunLoop As Boolean = False

                        ' eStartup workflows are always due. For a time-of-day interval (one
                        ' containing ":"), a LastRun equal to today's dd-MMM-yyyy date gives the
                        ' not-due marker 1; otherwise the EventTimer decides. For example, an
                        ' EventTimer of 10:00:00 checked at 10:00:05 gives -5 s, which is
                        ' -50,000,000 ticks, so the workflow is due.
                        If gActiveWorkflow.TriggerType = enumTriggerType.eStartup Then
                            lTimerDiff = 0
                        ElseIf gActiveWorkflow.Interval.Contains(":") Then
                            If gActiveWorkflow.LastRun = Date.Now.ToString("dd-MMM-yyyy") Then
                                'still ahead
                                lTimerDiff = 1
                            Else
                                lTimerDiff = gActiveWorkflow.EventTimer.Subtract(Now).Ticks
                            End If
                        Else
                            lTimerDiff = gActiveWorkflow.EventTimer.Subtract(Now).Ticks
                        End If

                        bCommandsDone = False

                        If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                            LogMessage(gActiveWorkflow.Name & ":" & lTimerDiff, LogMessageEnum.eDebugSystem, True)
                        End If

                        ' Due workflows go on to the run-day check. A workflow that is not due yet
                        ' falls straight through to the short sleep at the end of its iteration.
                        If lTimerDiff <= 0 Then
                            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                                LogMessage(gActiveWorkflow.Name & ":EventTimerElapsed", LogMessageEnum.eDebugSystem, True)
                            End If

                            ' A workflow runs only on a valid run day, unless it is the one named
                            ' in a pending RunNow request.
                            If IsValidRunDay() Or
                            (bRunNowRestart <> "" And bRunNowRestart = gActiveWorkflow.Name) Then
                                Dim bWorkflowCanContinue As Boolean = True

                                If gActiveWorkflow.TriggerType = enumTriggerType.eTime Then
                                    ' For eTime workflows both sides are parsed as times of day
                                    ' only, so the difference is in seconds within the day. With
                                    ' Interval 14:00:00 checked at 13:59:30 the difference is 30 >
                                    ' 0, and the run is held back unless this is the RunNow
                                    ' workflow.
                                    If _
                                        (DateDiff(DateInterval.Second, CDate(DateTime.Now.ToString("HH:mm:ss")), CDate(gActiveWorkflow.Interval)) > 0) _
                                        And _
                                        (gActiveWorkflow.Name <> bRunNowRestart) Then
                                        bWorkflowCanContinue = False
                                    End If
                                End If

                                If bWorkflowCanContinue Then

                                    ' UpdateStatistics is called with True and an empty trigger
                                    ' name before the supervisor check. Once a trigger has been
                                    ' chosen it is called again with the trigger name.
                                    UpdateStatistics(True, "", False)

                                    If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                                        LogMessage(gActiveWorkflow.Name & ":WorkflowCanContinue", LogMessageEnum.eDebugSystem, True)
                                    End If

                                    'Set logging enabled
                                    If gConfiguration.AutoLogInternal Or gActiveWorkflow.AutoLog Then
                                        ' Automatic logging is on for this run when it is enabled
                                        ' globally or for this workflow. The log calls inside the
                                        ' run pass gAutoLog as their third argument.
                                        gAutoLog = True
                                    Else
                                        gAutoLog = False
                                    End If
                                    'Start Supervisor
                                    SupervisorState = CheckSupervisorStart()
                                    If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                                        LogMessage(gActiveWorkflow.Name & ":SuperVisorStatus1:" & SupervisorState.ToString, LogMessageEnum.eDebugPooling, True)
                                    End If

                                    ' DontRun and Reschedule skip execution but still fall through
                                    ' to cSD, so CheckSupervisorEnd and the rescheduling still run
                                    ' for this workflow.
                                    If SupervisorState <> enumSupervisorStatus.DontRun And SupervisorState <> enumSupervisorStatus.Reschedule Then

                                        ' Stopping leaves the workflow loop at once. This skips
                                        ' cSD, so neither CheckSupervisorEnd nor the rescheduling
                                        ' runs for this workflow.
                                        If SupervisorState = enumSupervisorStatus.Stopping Then Exit For

                                        ' LastRun is stamped before it is known whether the
                                        ' trigger fires. The same dd-MMM-yyyy format is what the
                                        ' time-of-day check compares against today's date.
                                        gActiveWorkflow.LastRun = DateTime.Now.ToString("dd-MMM-yyyy")

                                        bRunWorkflow = False
                                        bRunExtraTriggers = False
                                        bMultiScanDir = False
                                        ' ReDim gives two slots, indices 0 and 1, so the
                                        ' scan-directory loop below has an upper bound even for
                                        ' single-directory workflows. In that case it leaves after
                                        ' its first iteration.
                                        ReDim sScanDirArr(1)

                                        'Check if default trigger is enabled
                                        If gActiveWorkflow.Trigger = enumTrigger.eScheduled Or
                                        gActiveWorkflow.Trigger = enumTrigger.eEventLog Then
                                            UpdateStatistics(True, gActiveWorkflow.Trigger.ToString, False)
                                            bRunWorkflow = True
                                        ElseIf gActiveWorkflow.Trigger = enumTrigger.eSyslog Then
                                            UpdateStatistics(True, gActiveWorkflow.Trigger.ToString, False)
                                            bRunWorkflow = ProcesSyslogMessage()
                                        ElseIf gActiveWorkflow.Trigger = enumTrigger.eProcess Then
                                            bRunWorkflow = Trigger_PROCESS()
                                        ElseIf gActiveWorkflow.Trigger = enumTrigger.eHotfolder Then
                                            ' For Default hotfolders ScanDirectoryOrg keeps its
                                            ' configured value. Recordset and Query hotfolders
                                            ' replace it with the directory list built from a
                                            ' recordset column or a query column.
                                            Select Case gActiveWorkflow.HotFolderType
                                                Case "Default"
                                                    'directory
                                                Case "Recordset"
                                                    gActiveWorkflow.ScanDirectoryOrg = Trigger_FILE_RECORDSET(gActiveWorkflow.RecordsetHandle, gActiveWorkflow.RecordsetHotfolderColumn)
                                                Case "Query"
                                                    gActiveWorkflow.ScanDirectoryOrg = Trigger_FILE_QUERY(gActiveWorkflow.QueryHandle, gActiveWorkflow.QueryHotfolderQuery, gActiveWorkflow.QueryHotfolderColumn)
                                            End Select

                                            ' A semicolon-separated list is split, and the first
                                            ' entry is scanned now. For example, "C:\in;D:\in;"
                                            ' becomes ["C:\in", "D:\in", ""]: C:\in is processed
                                            ' first, then D:\in, and the empty third entry ends
                                            ' the loop.
                                            If gActiveWorkflow.ScanDirectoryOrg.Contains(";") Then
                                                sScanDirArr = gActiveWorkflow.ScanDirectoryOrg.Split(";"c)
                                                gActiveWorkflow.ScanDirectory = sScanDirArr(0)

                                                bMultiScanDir = True
                                            Else
                                                gActiveWorkflow.ScanDirectory = gActiveWorkflow.ScanDirectoryOrg
                                            End If

                                            ' Trigger_FILE(False) scans the current ScanDirectory
                                            ' and returns whether there is work. The FileListCount
                                            ' and FileQueue read later come from this call.
                                            bRunWorkflow = Trigger_FILE(False)

                                        ElseIf gActiveWorkflow.Trigger = enumTrigger.eS3 Then
                                            bRunWorkflow = Trigger_S3(False)
                                        End If

                                        'New 1.4.2 Check if extra triggered are defined and correctly executed
                                        If bRunWorkflow = False Or (bRunWorkflow = True And HasExtraTriggers() And gActiveWorkflow.Trigger = enumTrigger.eScheduled) Then
                                            bRunExtraTriggers = CheckExtraTriggers(False)
                                            bRunWorkflow = bRunExtraTriggers
                                            'bug.no.257
                                            If gActiveWorkflow.Trigger = enumTrigger.eFTP Then
                                                ' eFTP has no default branch above, so its run
                                                ' decision comes from the extra triggers. Forcing
                                                ' bRunExtraTriggers to False sends it to the
                                                ' per-file branch below instead of a single
                                                ' RunCommands call.
                                                bRunExtraTriggers = False
                                            End If
                                        End If
                                        'New 1.4.0 AGLE
                                        If bRunWorkflow AndAlso gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierArchive Then
                                            ' An Amazon Glacier archive workflow runs only when
                                            ' the extra triggers have already said yes and
                                            ' Trigger_AMAZON_GLACIER also agrees. It is never
                                            ' treated as an extra-trigger run.
                                            bRunWorkflow = Trigger_AMAZON_GLACIER(False)
                                            bRunExtraTriggers = False 'a glacier trigger never needs catchup
                                        End If

                                        'Trigger runs
                                        If bRunWorkflow Then
                                            SupervisorState = SupervisorRun()
                                            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                                                LogMessage(gActiveWorkflow.Name & ":SuperVisorStatus2:" & SupervisorState.ToString, LogMessageEnum.eDebugPooling, True)
                                            End If
                                            ' When the supervisor refuses the run at this point,
                                            ' the jump to cSD skips the pairing check and all
                                            ' command execution. CheckSupervisorEnd and the
                                            ' rescheduling still run.
                                            If SupervisorState = enumSupervisorStatus.DontRun Or SupervisorState = enumSupervisorStatus.Reschedule Then GoTo cSD

                                            ' With pairing on, the file-based triggers (hotfolder,
                                            ' S3, Glacier inventory, FTP) keep their decision.
                                            ' Every other paired workflow asks P_CanWorkflowRun(1)
                                            ' whether this node may run it.
                                            If gActiveWorkflow.isPaired And gConfiguration.Pairing Then
                                                Select Case gActiveWorkflow.Trigger
                                                    Case enumTrigger.eHotfolder,
                                                     enumTrigger.eS3,
                                                     enumTrigger.eAmazonGlacierInventory,
                                                     enumTrigger.eFTP
                                                    Case Else
                                                        bRunWorkflow = P_CanWorkflowRun(1)
                                                End Select
                                            End If
                                        End If

                                        ' Runs once per scan directory. Single-directory workflows
                                        ' leave through the Exit For in the multi-scan test after
                                        ' the first iteration.
                                        For ii As Integer = 0 To sScanDirArr.Length - 1
                                            'Run commands
                                            If bRunWorkflow Then
                                                UpdateStatistics(False, "", False)

                                                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                                                    LogMessage(gActiveWorkflow.Name & ":START", LogMessageEnum.eDebugSystem, True)
                                                End If

                                                ' For file-based triggers the tracking START record
                                                ' carries RealFileListCount. Other triggers pass -1
                                                ' for both counts.
                                                If TrackingEnabled() Then
                                                    Select Case gActiveWorkflow.Trigger
                                                        Case enumTrigger.eHotfolder,
                                                        enumTrigger.eFTP,
                                                        enumTrigger.eS3,
                                                        enumTrigger.eAmazonGlacierInventory,
                                                        enumTrigger.eAmazonGlacierArchive
                                                            TrackingUpdateFlow(1, gActiveWorkflow.RealFileListCount, 0, "START")
                                                        Case Else
                                                            'REALCOUNT GROUP IN LOG
                                                            TrackingUpdateFlow(1, -1, -1, "START")
                                                    End Select
                                                End If

                                                ' Event-style and scheduled triggers run the script
                                                ' once. The file-based triggers below run it once
                                                ' per queued file, unless the run came from an extra
                                                ' trigger, in which case it is also run once.
                                                Select Case gActiveWorkflow.Trigger
                                                    Case enumTrigger.eScheduled, enumTrigger.eEventLog,
                                                    enumTrigger.eSyslog, enumTrigger.eProcess,
                                                    enumTrigger.eOnCondition, enumTrigger.eWorkflow,
                                                    enumTrigger.eAmazonGlacierArchive
                                                        ' The internal-trigger verbose line is written only
                                                        ' when the default trigger fired, not when an extra
                                                        ' trigger caused the run.
                                                        If Not bRunExtraTriggers Then
                                                            If gConfiguration.VerboseLogging Then
                                                                Select Case gActiveWorkflow.Trigger
                                                                    Case enumTrigger.eScheduled
                                                                        LogMessage("[Trigger.Internal.Scheduled]", LogMessageEnum.eNormal, gAutoLog)
                                                                    Case enumTrigger.eEventLog
                                                                        LogMessage("[Trigger.Internal.EventLog]", LogMessageEnum.eNormal, gAutoLog)
                                                                    Case enumTrigger.eSyslog
                                                                        LogMessage("[Trigger.Internal.Syslog]", LogMessageEnum.eNormal, gAutoLog)
                                                                    Case enumTrigger.eProcess
                                                                        LogMessage("[Trigger.Internal.Process]", LogMessageEnum.eNormal, gAutoLog)
                                                                    Case enumTrigger.eOnCondition
                                                                        LogMessage("[Trigger.Internal.OnCondition]", LogMessageEnum.eNormal, gAutoLog)
                                                                    Case enumTrigger.eWorkflow
                                                                        LogMessage("[Trigger.Internal.Workflow]", LogMessageEnum.eNormal, gAutoLog)
                                                                    Case Else
                                                                End Select
                                                            End If
                                                        End If

                                                        If (gConfiguration.VerboseLogging) Then
                                                            LogMessage("[Start.Workflow." & gActiveWorkflow.Name & "]", LogMessageEnum.eNormal, gAutoLog)
                                                        End If

                                                        ' Marks that commands were actually started, so the
                                                        ' end-of-workflow log line with the elapsed time is
                                                        ' written only for real runs.
                                                        bHasEnteredRunLoop = True

                                                        ' The global error state and the command position
                                                        ' are reset before every RunCommands call, so an
                                                        ' error from an earlier workflow or file does not
                                                        ' carry over.
                                                        gOnError = False
                                                        gErrorMessage = ""
                                                        gActiveWorkflow.CommandIndex = 0
                                                        bCommandsDone = RunCommands()
                                                        ' When gRunning is cleared during RunCommands, any
                                                        ' pending RunNow request is dropped and control goes
                                                        ' straight to cMC. This skips CheckSupervisorEnd and
                                                        ' the rescheduling.
                                                        If Not gRunning Then
                                                            bRunNowRestart = ""
                                                            bRunNowOption = ""
                                                            GoTo cMC
                                                        End If

                                                    Case enumTrigger.eHotfolder, enumTrigger.eS3,
                                                    enumTrigger.eAmazonGlacierInventory, enumTrigger.eFTP
                                                        If Not bRunExtraTriggers Then
                                                            If gConfiguration.VerboseLogging Then
                                                                LogMessage("[Start.Workflow." & gActiveWorkflow.Name & "]", LogMessageEnum.eNormal, gAutoLog)
                                                            End If
                                                            'number of files found
                                                            If gActiveWorkflow.FileListCount > 0 Then
                                                                If gActiveWorkflow.FileListCount = 1 Then
                                                                    If Not gActiveWorkflow.DirectoryTrigger Then
                                                                        Select Case gActiveWorkflow.Trigger
                                                                            Case enumTrigger.eAmazonGlacierInventory
                                                                                LogMessage("Found 1 archive", LogMessageEnum.eNormal, gAutoLog)
                                                                            Case Else
                                                                                LogMessage("Found 1 file", LogMessageEnum.eNormal, gAutoLog)
                                                                        End Select
                                                                    Else
                                                                        LogMessage("Found 1 directory", LogMessageEnum.eNormal, gAutoLog)
                                                                    End If
                                                                Else
                                                                    If Not gActiveWorkflow.DirectoryTrigger Then
                                                                        Select Case gActiveWorkflow.Trigger
                                                                            Case enumTrigger.eAmazonGlacierInventory
                                                                                LogMessage("Found " & gActiveWorkflow.FileListCount.ToString & " archives", LogMessageEnum.eNormal, gAutoLog)
                                                                            Case Else
                                                                                LogMessage("Found " & gActiveWorkflow.FileListCount.ToString & " files", LogMessageEnum.eNormal, gAutoLog)
                                                                        End Select
                                                                    Else
                                                                        LogMessage("Found " & gActiveWorkflow.FileListCount.ToString & " directories", LogMessageEnum.eNormal, gAutoLog)
                                                                    End If
                                                                End If
                                                            End If

                                                            bHasEnteredRunLoop = True

                                                            'Do i need to handle a single file in list with multiple files
                                                            'if yes, set the file-list total counter to '1'
                                                            If gActiveWorkflow.Trigger = enumTrigger.eHotfolder AndAlso gActiveWorkflow.SingleFileHandling Then
                                                                ' With single-file handling, the count is cut to 1,
                                                                ' so only the first queued file is processed in this
                                                                ' pass. The rest stay for later scans, since the
                                                                ' queue is replaced after the loop.
                                                                If gActiveWorkflow.FileListCount > 1 Then gActiveWorkflow.FileListCount = 1
                                                            End If

                                                            Dim bConnectedFtp As Boolean = False

                                                            ' Each queued entry is processed only if it passes
                                                            ' two checks. A hotfolder file must still exist (the
                                                            ' other file-based triggers and directory triggers
                                                            ' skip this existence test), and FileStatus must
                                                            ' accept it given its size, the directory flag and
                                                            ' the ProcessLockedFiles setting.
                                                            For x As Integer = 0 To gActiveWorkflow.FileListCount - 1
                                                                'Check if this file is online available
                                                                If (gActiveWorkflow.Trigger = enumTrigger.eHotfolder And FileExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)) Or
                                                                gActiveWorkflow.DirectoryTrigger Or
                                                                gActiveWorkflow.Trigger = enumTrigger.eS3 Or
                                                                gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierInventory Or
                                                                gActiveWorkflow.Trigger = enumTrigger.eFTP Then
                                                                    ' CurrentFile tells RunCommands which FileQueue row
                                                                    ' is being handled.
                                                                    gActiveWorkflow.CurrentFile = x

                                                                    ' The FTP connection is opened once, for the first
                                                                    ' file that gets this far, using that row's
                                                                    ' fldFtpQuickDownload value. FTPdata(5) is set to
                                                                    ' "1" or "0" depending on whether the
                                                                    ' PluginSecureFTP plugin is registered.
                                                                    If gActiveWorkflow.Trigger = enumTrigger.eFTP And bConnectedFtp = False Then
                                                                        FTPdata(1) = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFtpQuickDownload").ToString

                                                                        If gPlugins("PluginSecureFTP").Registered Then
                                                                            FTPdata(5) = "1"
                                                                        Else
                                                                            FTPdata(5) = "0"
                                                                        End If
                                                                        ' If the connection cannot be made, the file loop
                                                                        ' ends. bConnectedFtp stays False, so no disconnect
                                                                        ' is sent afterwards.
                                                                        If Not RunFTPquickDownload(FTPdata, "CONNECT", "") Then Exit For

                                                                        bConnectedFtp = True

                                                                    End If

                                                                    'Is the file locked or not?
                                                                    If FileStatus(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString,
                                                                                  CLng(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFileSize")),
                                                                                  gActiveWorkflow.DirectoryTrigger,
                                                                                  gActiveWorkflow.ProcessLockedFiles) Then

                                                                        If Not gActiveWorkflow.DirectoryTrigger Then
                                                                            Select Case gActiveWorkflow.Trigger
                                                                                Case enumTrigger.eAmazonGlacierInventory
                                                                                    LogMessage("Processing archive: [" & gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFileName").ToString & "] (" & gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFileSize").ToString & " Bytes)", LogMessageEnum.eNormal, gAutoLog)
                                                                                Case Else
                                                                                    LogMessage("Processing file: [" & gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString & "] (" & gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFileSize").ToString & " Bytes)", LogMessageEnum.eNormal, gAutoLog)
                                                                            End Select
                                                                        Else
                                                                            LogMessage("Processing directory: [" & gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString & "]", LogMessageEnum.eNormal, gAutoLog)
                                                                        End If

                                                                        ' Before the commands run, the archive attribute is
                                                                        ' set (ArchiveBitOn) or cleared (any other option)
                                                                        ' on the hotfolder file or directory. Failures are
                                                                        ' ignored so one bad path does not stop the run.
                                                                        If gActiveWorkflow.Trigger = enumTrigger.eHotfolder And gActiveWorkflow.UseArchiveBit Then
                                                                            Try
                                                                                If gActiveWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn Then
                                                                                    If Not gActiveWorkflow.DirectoryTrigger Then
                                                                                        Dim objFInfo As New System.IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                        If FileExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objFInfo.Attributes = objFInfo.Attributes Or FileAttributes.Archive
                                                                                    Else
                                                                                        Dim objDInfo As New System.IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                        If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objDInfo.Attributes = objDInfo.Attributes Or FileAttributes.Archive
                                                                                    End If
                                                                                Else
                                                                                    If Not gActiveWorkflow.DirectoryTrigger Then
                                                                                        Dim objFInfo As New System.IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                        If FileExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objFInfo.Attributes = objFInfo.Attributes And Not FileAttributes.Archive
                                                                                    Else
                                                                                        Dim objDInfo As New System.IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                        If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objDInfo.Attributes = objDInfo.Attributes And Not FileAttributes.Archive
                                                                                    End If
                                                                                End If
                                                                            Catch ex As Exception
                                                                            End Try
                                                                        End If

                                                                        ' Same reset as for the single-run case, repeated
                                                                        ' for every file, so gOnError afterwards reflects
                                                                        ' only this file's run.
                                                                        gOnError = False
                                                                        gErrorMessage = ""
                                                                        gActiveWorkflow.CommandIndex = 0
                                                                        bCommandsDone = RunCommands()

                                                                        'Meegeven met 3.4.4 als voorkeur in checkset stond [Do Not Touched After Commands]
                                                                        If gActiveWorkflow.Trigger = enumTrigger.eHotfolder And gActiveWorkflow.AutoTouch Then
                                                                            ' With AutoTouch, the hotfolder file's LastWriteTime
                                                                            ' is set to now after its commands have run. Errors
                                                                            ' here are ignored.
                                                                            Try
                                                                                Dim objFInfo As New System.IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                objFInfo.LastWriteTime = DateTime.Now
                                                                                If gConfiguration.VerboseLogging Then LogMessage("[Touched.File." & objFInfo.FullName & "]", LogMessageEnum.eNormal, gAutoLog)
                                                                            Catch ex As Exception
                                                                            End Try
                                                                        End If

                                                                        ' If this file's commands set gOnError, the archive
                                                                        ' attribute is flipped back to the opposite of what
                                                                        ' was applied before the run. For example, under
                                                                        ' ArchiveBitOn a failed file ends up with the
                                                                        ' attribute cleared.
                                                                        If gOnError Then
                                                                            If gActiveWorkflow.Trigger = enumTrigger.eHotfolder And gActiveWorkflow.UseArchiveBit Then
                                                                                Try
                                                                                    If gActiveWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn Then
                                                                                        If Not gActiveWorkflow.DirectoryTrigger Then
                                                                                            Dim objFInfo As New System.IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                            If FileExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objFInfo.Attributes = objFInfo.Attributes And Not FileAttributes.Archive
                                                                                        Else
                                                                                            Dim objDInfo As New System.IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                            If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objDInfo.Attributes = objDInfo.Attributes And Not FileAttributes.Archive
                                                                                        End If
                                                                                    Else
                                                                                        If Not gActiveWorkflow.DirectoryTrigger Then
                                                                                            Dim objFInfo As New System.IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                            If FileExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objFInfo.Attributes = objFInfo.Attributes Or FileAttributes.Archive
                                                                                        Else
                                                                                            Dim objDInfo As New System.IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString)
                                                                                            If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(x).Item("fldFilePathName").ToString) Then objDInfo.Attributes = objDInfo.Attributes Or FileAttributes.Archive
                                                                                        End If
                                                                                    End If
                                                                                Catch ex As Exception
                                                                                End Try
                                                                            End If
                                                                        End If

                                                                        ' A shutdown during a file run closes any open FTP
                                                                        ' session, drops a pending RunNow request and jumps
                                                                        ' to cMC. The processed counters are not incremented
                                                                        ' for this file.
                                                                        If Not gRunning Then
                                                                            If gActiveWorkflow.Trigger = enumTrigger.eFTP And bConnectedFtp Then
                                                                                RunFTPquickDownload(FTPdata, "DISCONNECT", "")
                                                                            End If
                                                                            bRunNowRestart = ""
                                                                            bRunNowOption = ""
                                                                            GoTo cMC
                                                                        End If

                                                                        ' The per-workflow and global processed counters
                                                                        ' count only files whose commands ran and after
                                                                        ' which the daemon was still running.
                                                                        gActiveWorkflow.Processed += 1
                                                                        gProcessedFilesCounter += 1
                                                                    End If
                                                                End If
                                                                'Check if there is an global abort flag
                                                                If gActiveWorkflow.AbortCommands Then
                                                                    Exit For
                                                                End If
                                                            Next

                                                            ' The FTP session opened for this pass is closed
                                                            ' once all files are done.
                                                            If gActiveWorkflow.Trigger = enumTrigger.eFTP And bConnectedFtp Then
                                                                RunFTPquickDownload(FTPdata, "DISCONNECT", "")
                                                            End If

                                                            'Cleanup
                                                            If Not (gActiveWorkflow.FileQueue Is Nothing) Then
                                                                If gActiveWorkflow.FileQueue.Rows.Count > 0 Then gActiveWorkflow.FileQueue = New DataTable
                                                            End If

                                                            ' The total uses gActiveWorkflow.Processed, which
                                                            ' this method only increments. Any reset happens
                                                            ' outside this method.
                                                            Select Case gActiveWorkflow.Trigger
                                                                Case enumTrigger.eAmazonGlacierInventory
                                                                    LogMessage("Total processed archives: " & gActiveWorkflow.Processed.ToString, LogMessageEnum.eNormal, gAutoLog)
                                                                Case Else
                                                                    LogMessage("Total processed files: " & gActiveWorkflow.Processed.ToString, LogMessageEnum.eNormal, gAutoLog)
                                                            End Select

                                                        ElseIf bRunExtraTriggers Then
                                                            ' When a file-based workflow was started by an extra
                                                            ' trigger, the file queue is ignored and the script
                                                            ' runs once, like the event-style triggers.
                                                            If gConfiguration.VerboseLogging Then LogMessage("[Start.Workflow." & gActiveWorkflow.Name & "]", LogMessageEnum.eNormal, gAutoLog)

                                                            bHasEnteredRunLoop = True

                                                            gOnError = False
                                                            gErrorMessage = ""
                                                            gActiveWorkflow.CommandIndex = 0
                                                            bCommandsDone = RunCommands()
                                                            If Not gRunning Then
                                                                bRunNowRestart = ""
                                                                bRunNowOption = ""
                                                                GoTo cMC
                                                            End If
                                                        End If
                                                End Select

                                                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                                                    LogMessage(gActiveWorkflow.Name & ":END", LogMessageEnum.eDebugSystem, True)
                                                End If
                                            End If

                                            ' For multi-directory hotfolders, the next non-empty
                                            ' entry becomes ScanDirectory and Trigger_FILE rescans
                                            ' before the next iteration. An empty entry, as left
                                            ' by a trailing ";", ends the loop early.
                                            If bMultiScanDir Then
                                                'run again for other scandirectories
                                                If ii + 1 < sScanDirArr.Length Then
                                                    If Len(sScanDirArr(ii + 1)) <> 0 Then
                                                        gActiveWorkflow.ScanDirectory = sScanDirArr(ii + 1)
                                                        bRunWorkflow = Trigger_FILE(False)
                                                    Else
                                                        Exit For
                                                    End If
                                                End If
                                            Else
                                                Exit For
                                            End If
                                        Next

                                        ' The elapsed-time end line needs commands to have
                                        ' completed, a real run, verbose logging and auto logging.
                                        ' A run without completed commands is reported only at
                                        ' debug level.
                                        If bCommandsDone Then
                                            If bHasEnteredRunLoop Then
                                                If gConfiguration.VerboseLogging And gAutoLog Then
                                                    LogMessage("[End.Workflow." & gActiveWorkflow.Name & "] (" & DateTime.Now.Subtract(gActiveWorkflow.StartTime).ToString & ")", LogMessageEnum.eNormal, gAutoLog)
                                                End If
                                            End If
                                        ElseIf gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.System Then
                                            LogMessage(gActiveWorkflow.Name & ":NO_COMMANDS_EXECUTED", LogMessageEnum.eDebugSystem, True)
                                        End If
                                    End If
' cSD is reached after every supervised attempt, whether it ran, was skipped by the supervisor, or
' had no trigger. The only exceptions are the Stopping exit and shutdown jumps to cMC.
cSD:
                                    ' CheckSupervisorEnd is told whether commands were completed
                                    ' for this workflow.
                                    CheckSupervisorEnd(bCommandsDone)

                                    Try
                                        ' The workflow named by RunNow gets its timer rebuilt with
                                        ' True and the request is cleared. Its normal rescheduling
                                        ' is skipped for this run.
                                        If bRunNowRestart <> "" And bRunNowRestart = gActiveWorkflow.Name Then
                                            'Interupt workflow running automatically.
                                            'Because of a requested RunNow.
                                            InitializeEventTimer(gActiveWorkflow, True)
                                            bRunNowRestart = ""
                                            bRunNowOption = ""
                                        ElseIf gActiveWorkflow.Trigger = enumTrigger.eEventLog Or gActiveWorkflow.Trigger = enumTrigger.eSyslog Then
                                            ' EventLog and Syslog workflows are not rescheduled.
                                            ' Clearing canRun makes them wait until their trigger
                                            ' sets it again, as the syslog queue check does at the
                                            ' top of the pass.
                                            gActiveWorkflow.canRun = False 'not enough experience with syslog yet ...
                                        ElseIf gActiveWorkflow.Reschedule.Length > 0 Then
                                            ' A non-empty Reschedule value takes priority over the
                                            ' normal interval. The value [RESET] restores the
                                            ' original timer, and any other value reschedules with
                                            ' the reschedule timer.
                                            If (gConfiguration.VerboseLogging) Then LogMessage("[Start.Reschedule." & gActiveWorkflow.RescheduleID.ToString & "]", LogMessageEnum.eNormal, gAutoLog)

                                            If gActiveWorkflow.Reschedule = "[RESET]" Then
                                                'Reset the reschedule to the orginal timer
                                                DoReschedule(True)
                                            Else
                                                'Reschedule workflow based on reschedule-timer
                                                DoReschedule(False)
                                                If (gConfiguration.VerboseLogging) Then LogMessage("[End.Reschedule]", LogMessageEnum.eNormal, gAutoLog)
                                            End If
                                        Else
                                            ' Intervals starting with SET_ are handed to
                                            ' InitializeEventTimer. Any other interval is first
                                            ' re-evaluated through CommandInterpreter from
                                            ' IntervalOrg, so a variable or plugin can yield a
                                            ' different interval each time.
                                            If Left(gActiveWorkflow.Interval, 4) = "SET_" Then
                                                InitializeEventTimer(gActiveWorkflow, False)
                                            Else
                                                'New 1.3.2: Check if a variable or plugin is used as interval
                                                gActiveWorkflow.Interval = CommandInterpreter(gActiveWorkflow.IntervalOrg)
                                                Select Case gActiveWorkflow.TriggerType
                                                    Case enumTriggerType.eTime
                                                        ' eTime moves the next run to tomorrow at the
                                                        ' interval time. For example, an Interval of
                                                        ' 08:30:00 run on any day is rescheduled for
                                                        ' 08:30:00 on the following day.
                                                        gActiveWorkflow.EventTimer = CDate(DateAdd(DateInterval.Day, 1, CDate(DateTime.Now.ToString("dd-MMM-yyyy " & gActiveWorkflow.Interval))).ToString("dd-MMM-yyyy HH:mm:ss"))
                                                    ' Startup, date and date-time workflows are marked
                                                    ' not Runnable after their run, so they never pass
                                                    ' the eligibility test again in this run of the
                                                    ' loop.
                                                    Case enumTriggerType.eStartup, enumTriggerType.eDate, enumTriggerType.eDateTime
                                                        'Can only be executed once.
                                                        gActiveWorkflow.Runnable = False
                                                    Case enumTriggerType.eNormal
                                                        ' A numeric eNormal interval is a number of seconds
                                                        ' from now, so "300" gives now plus five minutes. A
                                                        ' non-numeric result stops the workflow from running
                                                        ' again.
                                                        If IsNumeric(gActiveWorkflow.Interval) Then
                                                            gActiveWorkflow.EventTimer = Now.AddSeconds(Integer.Parse(gActiveWorkflow.Interval))
                                                        Else
                                                            gActiveWorkflow.Runnable = False
                                                        End If
                                                    Case enumTriggerType.eFixed
                                                        ' eFixed workflows take their next run time from
                                                        ' SetSpecialTimer, using the workflow's Fixed,
                                                        ' RunTime and RunDays settings.
                                                        gActiveWorkflow.EventTimer = SetSpecialTimer(gActiveWorkflow.Fixed, gActiveWorkflow.RunTime, gActiveWorkflow.RunDays)
                                                    Case Else

                                                End Select
                                            End If

                                            ' The "rescheduled for" message is written only after
                                            ' a successful run of an enabled, still runnable,
                                            ' non-shutdown workflow with verbose logging on.
                                            ' Calendar workflows get a generic message instead of
                                            ' a time.
                                            If bCommandsDone Then
                                                If gActiveWorkflow.Enabled = enumEnabled.eEnabled Then
                                                    If gActiveWorkflow.TriggerType <> enumTriggerType.eShutdown Then
                                                        If gActiveWorkflow.Runnable Then
                                                            If gConfiguration.VerboseLogging Then
                                                                If bCommandsDone Then
                                                                    If gActiveWorkflow.CalendarIndex > 0 Then
                                                                        LogMessage("[Workflow.Rescheduled.Calendar]", LogMessageEnum.eNormal, gAutoLog)
                                                                    Else
                                                                        LogMessage("[Workflow.Rescheduled.For." & gActiveWorkflow.EventTimer.ToString("dd-MMM-yyyy HH:mm:ss") & "]", LogMessageEnum.eNormal, gAutoLog)
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Catch ex As Exception
                                        ' Any rescheduling failure, such as an interval that CDate
                                        ' cannot parse, is logged here and the pass continues with
                                        ' the next workflow.
                                        LogMessage(">>> ERROR: Could not reschedule workflow! (" & ex.Message & ")", LogMessageEnum.eError, True)
                                    End Try

                                    ' With pairing on, a paired workflow's shared state is reset
                                    ' through its PairingHash after every supervised attempt,
                                    ' whether or not it ran.
                                    If gConfiguration.Pairing Then
                                        ' RESET SEMA
                                        If gActiveWorkflow.isPaired Then
                                            P_ResetWorkflow(gActiveWorkflow.PairingHash)
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If

                    ' A 25 ms pause follows every workflow, including ones that were not due. With
                    ' N workflows one pass therefore takes at least N × 25 ms.
                    MainSleep(25)
                    UpdateStatistics(False, "", True)
                Next

                ' Catchup ends after the first complete pass, even when that pass ran nothing.
                bCatchupMode = False

                ' bShutdown is True only while the OnShutdown workflows are running. After that
                ' one pass the loop leaves through cMC.
                If bShutdown Then
                    bRunNowRestart = ""
                    bRunNowOption = ""
                    GoTo cMC
                End If

                ' The monitor ping is refreshed once per completed pass.
                bMonitorPing = True

                ' CheckRunNow runs only when no request is pending. A new request leaves the loop
                ' at once so cMC can reload and restart from L0.
                If bRunNowRestart = "" Then
                    CheckRunNow()
                    If bRunNowRestart <> "" Then GoTo cMC
                End If


            End If

            ' The transaction count and the current time are written to this instance's registry
            ' key on every iteration, including the ones where _CATCHUP_ skips the workflows.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "Transactions", global_transactions.ToString)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "LastAction", Format(DateTime.Now, "dd-MM-yyyy HH:mm:ss"))

            ' A pairing member asks P_RestartDaemon whether to restart. If so, the Utilities tool
            ' is launched with -restart and this instance's service name, and the loop is left
            ' with gAbort and gRunning set.
            If gConfiguration.Pairing And gConfiguration.PairingType = "MEMBER" Then
                'MEMBER
                If P_RestartDaemon() Then
                    'Re-start this daemon instance
                    LogMessage(">>> PAIRING: RESTARTING MEMBER DAEMON ...", LogMessageEnum.eSystemNormal, True)
                    Process.Start(gInfo.StartupDir & "\Tools\Utilities.exe", "-restart " & gInfo.ServiceName & dInstance)
                    gAbort = True
                    gRunning = False
                    GoTo cMC
                End If
            End If

            Loop

cMC:
            ' cMC handles every exit from the loop. A pending RunNow request reloads with
            ' Reload(True) and starts again at L0; otherwise OnShutdown workflows get one last
            ' pass before cleanup.
            If bRunNowRestart <> "" Then
                Reload(True)
                GoTo L0
            Else
                If gWorkflows.Count > 0 Then
                    If HasShutdownWorkflows() Then
                        LogMessage(">>> Executing OnShutdown workflows.....", LogMessageEnum.eSystemNormal, True)
                        ' gWorkflows is indexed from 1 here. Shutdown workflows are turned into
                        ' startup workflows with their original enabled state, and every other
                        ' workflow is put on standby, so the pass at L2 runs only the former.
                        For i As Integer = 1 To gWorkflows.Count
                            If gWorkflows(i).TriggerType = enumTriggerType.eShutdown Then
                                gWorkflows(i).Interval = "*ON-STARTUP*"
                                gWorkflows(i).IntervalOrg = "*ON-STARTUP*"
                                gWorkflows(i).TriggerType = enumTriggerType.eStartup
                                gWorkflows(i).TriggerTypeOrg = enumTriggerType.eStartup
                                gWorkflows(i).Enabled = gWorkflows(i).EnabledOrg
                            Else
                                gWorkflows(i).Enabled = enumEnabled.eStandby
                            End If
                        Next
                        ' The timers are rebuilt for the changed workflows and gRunning is set
                        ' again so the Do While at L2 is re-entered. bShutdown makes that pass the
                        ' last.
                        InitializeEventTimers(False)
                        gRunning = True
                        bShutdown = True
                        GoTo L2
                    End If
                End If
            End If

' L9 is reached after the shutdown handling and directly from the empty-script check. The cleanup
' that follows runs on both paths before Exit Sub.
L9:
            ' The background logging flag is cleared before the log thread is stopped, so later
            ' log calls no longer expect the background thread.
            If gConfiguration.BackgroundLogging Then
                gConfiguration.BackgroundLogging = False
                LogThreadStop()
            End If

            UpdateStatistics(False, "", True)

            ' The daemon's own tracking step is marked STOPPED before the per-workflow updates.
            TrackingUpdateStatusSteps("0", -1, "STOPPED", Nothing, False, False)

            ' Enabled workflows with a tracking group and flow get their WEB_FLOWS row set to
            ' STOPPED. Otherwise, with automatic tracking, their step in this daemon's WEB_STEPS
            ' rows is set to STOPPED. Failures are logged and the remaining workflows are still
            ' updated.
            If gConfiguration.Tracking Then
                If OpenTrackingDatabase(False, False) Then
                    For Each gwork As clsWorkflow In gWorkflows
                        If gwork.Enabled = enumEnabled.eEnabled Then
                            If gwork.TrackingGroup <> "" And gwork.TrackingFlow <> "" Then
                                If Not gDatabase("WEB").Query("UPDATE WEB_FLOWS SET colStatus='STOPPED' WHERE colGroup='" & DR(gwork.TrackingGroup) & "' AND colName='" & DR(gwork.TrackingFlow) & "'") Then
                                    LogMessage(">>> ERROR in RunMainEventLoop[TRACKING-1]: " & gDatabase("WEB").ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            ElseIf gConfiguration.AutoTracking Then
                                If Not gDatabase("WEB").Query("UPDATE WEB_STEPS SET colStatus='STOPPED' WHERE colGroup='@System Tracking' AND colFlow='Daemon" & dInstance.PadLeft(2, "0"c) & "' AND colServer='" & My.Computer.Name & "' AND colWorkflow='" & DR(gwork.Name) & "'") Then
                                    LogMessage(">>> ERROR in RunMainEventLoop[TRACKING-2]: " & gDatabase("WEB").ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        End If
                    Next
                    ' Mirrors the BUSY update done before L0, closing this daemon's own WEB_FLOWS
                    ' row.
                    If gConfiguration.AutoTracking Then
                        If Not gDatabase("WEB").Query("UPDATE WEB_FLOWS SET colStatus='STOPPED' WHERE colGroup='@System Tracking' AND colName='Daemon" & dInstance.PadLeft(2, "0"c) & "' AND colServer='" & My.Computer.Name & "'") Then
                            LogMessage(">>> ERROR in RunMainEventLoop[TRACKING-3]: " & gDatabase("WEB").ErrorMessage, LogMessageEnum.eError, True)
                        End If
                    End If
                End If
            End If

            ' Pairing resources and open handles are released before the EventLog and Syslog
            ' sources are stopped and the calendar form is disposed.
            P_CloseAll()

            CloseAllHandles(False, True)

            Trigger_EVENTLOG_STOP()
            Trigger_SYSLOG_STOP()

            calForm.Dispose()

            LogMessage(">>> Daemon stopped", LogMessageEnum.eSystemNormal, True)

            Try
                ' When an expiration is registered, a value is written under the CurrentVersion
                ' key. Its name and data are produced by EncryptString128Bit with GetMachineID,
                ' and the data holds the two-digit instance and total runtime minutes
                ' (globalRuntime plus the minutes since tStart, truncated by Int). Any failure is
                ' ignored.
                If regExpiration <> "" Then My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion", "CommonInfo" & EncryptString128Bit(dInstance & regExpiration, GetMachineID), EncryptString128Bit(dInstance.PadLeft(2, "0"c) & Int(globalRuntime + DateTime.Now.Subtract(tStart).TotalMinutes).ToString, GetMachineID & "_" & dInstance))
            Catch ex As Exception

            End Try

            ' A normal stop exits here, and Finally still runs.
            Exit Sub
        Catch ex As Exception
            ' On this path the tracking updates at L9 are not run. gRunning is cleared, resources
            ' are released, and crash recovery is triggered when configured.
            LogMessage(">>> ERROR in RunMainEventLoop: " & ex.Message, LogMessageEnum.eSystemError, True)
            ' Clearing gRunning lets other code see the daemon as stopped. The cleanup below is
            ' wrapped in its own Try so that a second failure cannot prevent the crash recovery
            ' call.
            gRunning = False

            Try
                If gConfiguration.BackgroundLogging Then
                    gConfiguration.BackgroundLogging = False
                    LogThreadStop()
                End If
                ' Unlike L9, this path only closes the tracking database. No row is marked
                ' STOPPED.
                CloseTrackingDB(True)
                CloseAllHandles(False, True)
                Trigger_EVENTLOG_STOP()
                Trigger_SYSLOG_STOP()
                calForm.Dispose()
            Catch exCleanup As Exception
            End Try

            ' With automatic crash recovery configured, TriggerACR is called with a fixed message.
            If gConfiguration.AutomaticCrashRecovery Then
                TriggerACR("*** Critical MainEventLoop Error ***")
            End If
        Finally
            ' Finally runs on every exit that is not through End, but it acts only after the
            ' empty-script abort. It then stops the Windows service named by ServiceName followed
            ' by the instance suffix.
            If bErrorShutdown Then
                ' Stop this service
                Using service As ServiceController = New ServiceController(".")
                    service.ServiceName = gInfo.ServiceName & dInstance
                    service.Stop()
                End Using
            End If
        End Try

    End Sub

End Module
