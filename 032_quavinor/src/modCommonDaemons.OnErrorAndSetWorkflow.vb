' Handles a workflow's configured error reaction and runtime changes to workflow settings, working
' on the shared gActiveWorkflow and the gWorkflows collection. The error handler receives a parsed
' field array (Data) plus the raw array (orgData). It runs one command from Data(1), then, unless
' that command was an abort, one post-error action from Data(6), and finally clears gOnError.
' Abort and disable of a "tree" climb from the active workflow through each ParentScanner key
' until "-2" or a key WorkflowExists rejects. Other routines stop this or another daemon's Windows
' service, apply flagged setting changes to a workflow, and wait for Outlook to exit before
' killing what remains.
Imports System.IO
Imports System.Threading
Imports System.Data.SqlClient

Imports System.Security.Cryptography
Imports pluginCore
Imports Microsoft.Win32
Imports System.ServiceProcess

Imports System.Xml.Serialization

Partial Module modCommonDaemons

    ''' <summary>
    ''' Data needs at least seven elements because Data(6) is always read; a missing field throws
    ''' into the Catch, and then gOnError is not reset at the end.
    ''' </summary>
    Private Sub DoOnError(Data() As String, orgData() As String)
        Try
            'Handle Command
            If Data(1) = "WORKFLOW" Then
                LogMessage("Executing [OnError] Command <Run Workflow>", LogMessageEnum.eNormal, gAutoLog)
                ' Forks the workflow named in Data(2) with the value in Data(3); control then
                ' falls through to the post-error action below.
                DoForkWorkflow(Data(2), Data(3)) 'Workflow, WorkflowValue

            ElseIf Data(1) = "PLUGIN" Then
                ' Plugin and script commands take their arguments from orgData, the unparsed
                ' fields, not from Data.
                DoSetVarSub(orgData(5), orgData(4))

            ElseIf Data(1) = "SCRIPT" Then
                DoRunScript(orgData(5))

            ElseIf Data(1) = "ABORT" Then
                LogMessage("Executing [OnError] Command <Abort Workflow>", LogMessageEnum.eNormal, gAutoLog)
                ' Setting and logging happen only on the first abort, so a workflow that is
                ' already aborting produces no second message.
                If gActiveWorkflow.AbortCommands = False Then
                    gActiveWorkflow.AbortCommands = True
                    LogMessage("  -> Aborting workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                End If

            ElseIf Data(1) = "ABORTTREE" Then
                LogMessage("Executing [OnError] Command <Abort Workflow-Tree>", LogMessageEnum.eNormal, gAutoLog)
                If gActiveWorkflow.AbortCommands = False Then
                    gActiveWorkflow.AbortCommands = True
                    LogMessage("  -> Aborting workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                End If
                ' Each ParentScanner value is a key into gWorkflows. For example, if the active
                ' workflow's parent is "3" and workflow "3" has parent "-2", workflow "3" is
                ' flagged and the loop stops. VB's Or does not short-circuit, so
                ' WorkflowExists("-2") is also evaluated; it returns False rather than throwing.
                Dim iTree As String = gActiveWorkflow.ParentScanner
                Do Until iTree = "-2" Or WorkflowExists(iTree) = False
                    If gWorkflows(iTree).AbortCommands <> True Then
                        gWorkflows(iTree).AbortCommands = True
                        LogMessage("  -> Aborting workflow (" & gWorkflows(iTree).Name & ")", LogMessageEnum.eNormal, gAutoLog)
                    End If
                    iTree = gWorkflows(iTree).ParentScanner
                Loop

            ElseIf Data(1) = "STOP" Then
                LogMessage("Executing [OnError] Command <Stop Daemon>", LogMessageEnum.eNormal, gAutoLog)
                ' The abort flag is set before the service stop, because DoStopDaemon for
                ' dInstance also clears gRunning and sleeps.
                gActiveWorkflow.AbortCommands = True
                DoStopDaemon(dInstance)

            ElseIf Data(1) = "STOPWORKFLOW" Then
                LogMessage("Executing [OnError] Command <Disable Workflow>", LogMessageEnum.eNormal, gAutoLog)
                ' The workflow is disabled even if it was already aborting; only the log line
                ' depends on the abort flag changing.
                gActiveWorkflow.Enabled = enumEnabled.eDisabled
                If gActiveWorkflow.AbortCommands = False Then
                    gActiveWorkflow.AbortCommands = True
                    LogMessage("  -> Disabled workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                End If

            ElseIf Data(1) = "STOPALL" Then
                ' Unlike ABORTTREE, every workflow in the parent chain is disabled and logged
                ' whether or not it was already aborting.
                LogMessage("Executing [OnError] Command <Disable Workflow-Tree>", LogMessageEnum.eNormal, gAutoLog)
                gActiveWorkflow.Enabled = enumEnabled.eDisabled
                gActiveWorkflow.AbortCommands = True
                LogMessage("  -> Disabled workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                gActiveWorkflow.AbortCommands = True
                gActiveWorkflow.Enabled = enumEnabled.eDisabled
                LogMessage("  -> Disabled workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                Dim iTree As String = gActiveWorkflow.ParentScanner
                Do Until iTree = "-2" Or WorkflowExists(iTree) = False
                    gWorkflows(iTree).AbortCommands = True
                    gWorkflows(iTree).Enabled = enumEnabled.eDisabled
                    LogMessage("  -> Disabled workflow (" & gWorkflows(iTree).Name & ")", LogMessageEnum.eNormal, gAutoLog)
                    iTree = gWorkflows(iTree).ParentScanner
                Loop
            End If

            ' Every command except the two aborts reaches this post-error action, including an
            ' unrecognised Data(1). An unrecognised Data(6) matches no Case and changes nothing.
            If Data(1) <> "ABORT" And Data(1) <> "ABORTTREE" Then
                'Execute ActionAfter
                Select Case Data(6)
                    Case "RESUME"
                        LogMessage("Post-ErrorAction: Resuming Workflow", LogMessageEnum.eNormal, gAutoLog)
                        ' This clears any abort flag set by the command above, for example after
                        ' STOP or STOPWORKFLOW, but it leaves Enabled as the command set it.
                        gActiveWorkflow.AbortCommands = False

                    Case "ABORT"
                        LogMessage("Post-ErrorAction: Abort Workflow", LogMessageEnum.eNormal, gAutoLog)
                        ' Leaving early when the workflow is already aborting avoids a duplicate
                        ' "Aborting" line.
                        If gActiveWorkflow.AbortCommands = True Then Exit Select
                        gActiveWorkflow.AbortCommands = True
                        LogMessage("  -> Aborting workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)

                    Case "ABORTALL"
                        LogMessage("Post-ErrorAction: Abort Workflow-Tree", LogMessageEnum.eNormal, gAutoLog)
                        If gActiveWorkflow.AbortCommands = False Then
                            gActiveWorkflow.AbortCommands = True
                            LogMessage("  -> Aborting workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                        End If
                        Dim iTree As String = gActiveWorkflow.ParentScanner
                        Do Until iTree = "-2" Or WorkflowExists(iTree) = False
                            If gWorkflows(iTree).AbortCommands <> True Then
                                gWorkflows(iTree).AbortCommands = True
                                LogMessage("  -> Aborting workflow (" & gWorkflows(iTree).Name & ")", LogMessageEnum.eNormal, gAutoLog)
                            End If
                            iTree = gWorkflows(iTree).ParentScanner
                        Loop

                    ' Disabling also sets AbortCommands, so the current run stops as well as
                    ' future runs.
                    Case "DISABLE"
                        LogMessage("Post-ErrorAction: Disable Workflow", LogMessageEnum.eNormal, gAutoLog)
                        gActiveWorkflow.Enabled = enumEnabled.eDisabled
                        LogMessage("  -> Disabled workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                        gActiveWorkflow.AbortCommands = True

                    Case "DISABLEALL"
                        LogMessage("Post-ErrorAction: Disable Workflow-Tree", LogMessageEnum.eNormal, gAutoLog)
                        gActiveWorkflow.Enabled = enumEnabled.eDisabled
                        LogMessage("  -> Disabled workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                        gActiveWorkflow.AbortCommands = True
                        gActiveWorkflow.Enabled = enumEnabled.eDisabled
                        LogMessage("  -> Disabled workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
                        Dim iTree As String = gActiveWorkflow.ParentScanner
                        Do Until iTree = "-2" Or WorkflowExists(iTree) = False
                            gWorkflows(iTree).AbortCommands = True
                            gWorkflows(iTree).Enabled = enumEnabled.eDisabled
                            LogMessage("  -> Disabled workflow (" & gWorkflows(iTree).Name & ")", LogMessageEnum.eNormal, gAutoLog)
                            iTree = gWorkflows(iTree).ParentScanner
                        Loop

                End Select
            End If

            ' This is reached only when nothing above threw.
            gOnError = False

        Catch ex As Exception
            LogMessage(">>> ERROR in ErrorAction: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same climb as the ABORTTREE command, without any Data fields. The Finally block
    ''' logs "Done" even when the walk fails partway.
    ''' </summary>
    Private Sub DoAbortWorkflowTree()
        Try
            Dim iTree As String = ""

            LogMessage("--> Aborting Workflow-Tree ...", LogMessageEnum.eNormal, gAutoLog)

            If gActiveWorkflow.AbortCommands = False Then
                gActiveWorkflow.AbortCommands = True
                LogMessage("  -> Aborting workflow (" & gActiveWorkflow.Name & ")", LogMessageEnum.eNormal, gAutoLog)
            End If
            iTree = gActiveWorkflow.ParentScanner
            Do Until iTree = "-2" Or WorkflowExists(iTree) = False
                If gWorkflows(iTree).AbortCommands <> True Then
                    gWorkflows(iTree).AbortCommands = True
                    LogMessage("  -> Aborting workflow (" & gWorkflows(iTree).Name & ")", LogMessageEnum.eNormal, gAutoLog)
                End If
                iTree = gWorkflows(iTree).ParentScanner
            Loop

        Catch ex As Exception
            LogMessage(">>> ERROR in AbortWorkflowTree: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            LogMessage("--> Done", LogMessageEnum.eNormal, gAutoLog)
        End Try
    End Sub

    ''' <summary>
    ''' Existence is probed by reading a property through the string key. Any exception from the
    ''' lookup or the read yields False, which is what ends the tree walks.
    ''' </summary>
    Private Function WorkflowExists(wID As String) As Boolean
        Try
            Dim test As Boolean = gWorkflows(wID).AbortCommands
            WorkflowExists = True
        Catch ex As Exception
            WorkflowExists = False
        End Try
    End Function
    ''' <summary>
    ''' DaemonIndex is appended to gInfo.ServiceName to name the local service ("." is the local
    ''' machine). Stopping this process's own instance also sets gAbort, clears gRunning and pauses
    ''' two seconds. Errors such as an unknown service name are logged, not rethrown.
    ''' </summary>
    Friend Sub DoStopDaemon(DaemonIndex As String)
        Try
            If DaemonIndex = dInstance Then
                LogMessage("Stopping daemon.....", LogMessageEnum.eNormal, gAutoLog)
            Else
                LogMessage("Stopping daemon#" & DaemonIndex & ".....", LogMessageEnum.eNormal, gAutoLog)
            End If
            Using mscService As ServiceController = New ServiceController()
            mscService.MachineName = "."
            If DaemonIndex <> dInstance Then  'Workflow Daemon
                mscService.ServiceName = gInfo.ServiceName & DaemonIndex
                mscService.Stop()
            Else
                mscService.ServiceName = gInfo.ServiceName & dInstance
                mscService.Stop()
                gAbort = True
                gRunning = False
                Thread.Sleep(2000)
            End If
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in StopDaemon: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Data(1) = "THIS" targets the active workflow; otherwise the workflow named in Data(2) is
    ''' used. Each later setting group applies only when its flag field is "1": 3/4 state, 5/6
    ''' interval, 7/8 stable timer, 9/10 days, 11/12 hours, 13/14 fixed schedule, 15/16 hotfolder,
    ''' 17/18–21 scan options, 22/23 filter, 24/25 sort, 26/27–28 value and trigger. An exception
    ''' stops the remaining groups, but groups already applied stay applied.
    ''' </summary>
    Private Sub DoSetWorkflow(Data() As String, orgData() As String)
        Try
            Dim iWorkflow As New clsWorkflow
            Dim sValue As String = ""

            If Data(1) = "THIS" Then
                iWorkflow = gActiveWorkflow
            Else
                ' The loop reuses iWorkflow, so if no workflow matches it is left on the last
                ' element. The name check after the loop catches that case.
                For Each iWorkflow In gWorkflows
                    If iWorkflow.Name = Data(2) Then
                        Exit For
                    End If
                Next
                If iWorkflow.Name <> Data(2) Then Throw New Exception("Workflow [" & Data(2) & "] not found")
            End If

            '------------------------
            If Data(3) = "1" Then
                ' A code other than "0", "1" or "2" leaves Enabled unchanged and logs an empty
                ' value.
                Select Case Data(4)
                    Case "0"
                        iWorkflow.Enabled = enumEnabled.eDisabled
                        sValue = "Disabled"
                    Case "1"
                        iWorkflow.Enabled = enumEnabled.eEnabled
                        sValue = "Enabled"
                    Case "2"
                        iWorkflow.Enabled = enumEnabled.eStandby
                        sValue = "Standby"
                End Select
                LogMessage("Workflow [" & iWorkflow.Name & "] set to (" & sValue & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(5) = "1" Then
                ' The parsed interval and its raw orgData form are stored together.
                ' InitializeEventTimer is called only after both are set.
                iWorkflow.Interval = Data(6)
                iWorkflow.IntervalOrg = orgData(6)
                InitializeEventTimer(iWorkflow, False)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Interval) set to (" & Data(6) & ") (" & orgData(6) & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(7) = "1" Then
                ' Integer.Parse throws on a non-numeric value such as "abc", which skips every
                ' later group.
                iWorkflow.StableTimer = Integer.Parse(Data(8))
                LogMessage("Workflow [" & iWorkflow.Name & "] (Stabletimer) set to (" & Data(8) & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(9) = "1" Then
                iWorkflow.RunDays = Data(10)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Valid Run Days) set to (" & Data(10) & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(11) = "1" Then
                iWorkflow.RunTime = Data(12)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Valid Run Hours) set to (" & Data(12) & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(13) = "1" Then
                ' The fixed time is stored in Interval with a ":FIXED" suffix, so "08:00" becomes
                ' "08:00:FIXED". Because this group runs after the interval group, it wins when
                ' both flags are "1".
                iWorkflow.Interval = Data(14) & ":FIXED"
                InitializeEventTimer(iWorkflow, False)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Fixed Scheduling) set to (" & Data(14) & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(15) = "1" Then
                iWorkflow.ScanDirectory = Data(16)
                iWorkflow.ScanDirectoryOrg = orgData(16)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Hotfolder) set to (" & Data(16) & ") (" & orgData(16) & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(17) = "1" Then
                ' Four scan options share the single flag Data(17) and are assigned straight from
                ' their string fields.
                iWorkflow.IncludeSubdir = Data(18)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Include Subdirectories) set to (" & iWorkflow.IncludeSubdir.ToString & ")", LogMessageEnum.eNormal, gAutoLog)
                iWorkflow.ProcessLockedFiles = Data(19)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Allow Locked Files) set to (" & iWorkflow.ProcessLockedFiles.ToString & ")", LogMessageEnum.eNormal, gAutoLog)
                iWorkflow.IncludeHiddenFiles = Data(20)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Include Hidden Files) set to (" & iWorkflow.IncludeHiddenFiles.ToString & ")", LogMessageEnum.eNormal, gAutoLog)
                iWorkflow.SingleFileHandling = Data(21)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Single File Handling) set to (" & iWorkflow.SingleFileHandling.ToString & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(22) = "1" Then
                iWorkflow.InputFilter = Data(23)
                iWorkflow.InputFilterOrg = orgData(23)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Filter) set to (" & Data(23) & ") (" & orgData(23) & ")", LogMessageEnum.eNormal, gAutoLog)
            End If

            '------------------------
            If Data(24) = "1" Then
                ' A code outside the six listed leaves FileSortOrder unchanged.
                Select Case Data(25)
                    Case "OLDEST"
                        iWorkflow.FileSortOrder = enumFileOrder.OldestFirst
                        sValue = "Oldest First"
                    Case "NEWEST"
                        iWorkflow.FileSortOrder = enumFileOrder.NewestFirst
                        sValue = "Newest First"
                    Case "SMALLEST"
                        iWorkflow.FileSortOrder = enumFileOrder.SmallestFirst
                        sValue = "Smallest First"
                    Case "BIGGEST"
                        iWorkflow.FileSortOrder = enumFileOrder.BiggestFirst
                        sValue = "Biggest First"
                    Case "AZ"
                        iWorkflow.FileSortOrder = enumFileOrder.FilenameAZ
                        sValue = "A-Z"
                    Case "ZA"
                        iWorkflow.FileSortOrder = enumFileOrder.FilenameZA
                        sValue = "Z-A"
                End Select
                LogMessage("Workflow [" & iWorkflow.Name & "] (File Sort Order) set to (" & sValue & ")", LogMessageEnum.eNormal, gAutoLog)
            End If


            '------------------------
            If Data(26) = "1" Then
                iWorkflow.FunctionValue = Data(27)
                LogMessage("Workflow [" & iWorkflow.Name & "] (Workflow Value) set to (" & Data(27) & ")", LogMessageEnum.eNormal, gAutoLog)

                ' The trigger is changed only for exactly "TRUE" or "FALSE"; any other text leaves
                ' it as it was.
                Select Case Data(28)
                    Case "TRUE"
                        iWorkflow.TriggerStatus = True
                        LogMessage("Workflow [" & iWorkflow.Name & "] (Trigger=True)", LogMessageEnum.eNormal, gAutoLog)
                    Case "FALSE"
                        iWorkflow.TriggerStatus = False
                        LogMessage("Workflow [" & iWorkflow.Name & "] (Trigger=False)", LogMessageEnum.eNormal, gAutoLog)
                End Select
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in SetWorkflow: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' strTimeout is in seconds and is re-parsed as a Short on every pass, so a non-numeric value
    ''' or one above 32767 throws and ends in the Catch. The loop polls once per second. With "30",
    ''' Outlook gets about 30 seconds to exit on its own before the remaining processes are killed.
    ''' </summary>
    Private Sub WaitForOutlook(strTimeout As String)
        Try
            Dim eTimeG As Date = Date.Now
            Dim bFlagOL As Boolean = False

            ' Returns silently when no process named "outlook" is running, so nothing is logged.
            If System.Diagnostics.Process.GetProcessesByName("outlook").Length = 0 Then Exit Sub


            LogMessage("> Waiting for Outlook to shutdown (timeout in " & strTimeout & " sec).....", LogMessageEnum.eNormal, gAutoLog)

            Do While (DateDiff(DateInterval.Second, eTimeG, Date.Now) < Short.Parse(strTimeout)) And (System.Diagnostics.Process.GetProcessesByName("outlook").Length > 0)
                MainSleep(1000)
            Loop

            For Each foundProcess As Process In System.Diagnostics.Process.GetProcessesByName("outlook")
                foundProcess.Kill()
                LogMessage("Killed Outlook [PID:" & foundProcess.Id.ToString & "]", LogMessageEnum.eNormal, gAutoLog)
                bFlagOL = True
            Next
            ' "Session stopped" is logged only when Outlook closed by itself before the timeout
            ' and nothing had to be killed.
            If bFlagOL = False Then LogMessage("> Session stopped", LogMessageEnum.eNormal, gAutoLog)

        Catch ex As Exception
            LogMessage(">>> ERROR in WaitForOutlook: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub



End Module
