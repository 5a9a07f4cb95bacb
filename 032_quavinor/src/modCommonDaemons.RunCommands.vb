' Runs the active workflow's commands one by one and reports progress to the tracking tables and
' the dashboard. RunCommands asks GetNextCommand for the next command tag, finds the matching
' position in gActiveWorkflow.Commands, and passes it to RunCommandsSub. RunCommandsSub skips
' muted or unconfigured entries, builds a raw and a tag-substituted parameter array, and
' dispatches through RunCommandsSubSub. Its result string ("FindNext", "ExitDo", "ERROR", "OK")
' steers the loop in RunCommands. Both functions share gActiveWorkflow, gOnError and
' bLastCondition, and the tracking rows are set to BUSY before the loop and to DONE or ERROR after
' it.
Imports nsoftware.IPWorks

Imports System.Management
Imports System.ServiceProcess

Imports System.Net.Sockets
Imports System.Data.SqlClient

Imports System.Security.Cryptography
Imports System.Threading

Partial Module modCommonDaemons

    ''' <summary>
    ''' Returns False when the workflow is empty or gRunning drops; otherwise the result is the
    ''' function's own value, which becomes True once any command has been dispatched.
    ''' </summary>
    Private Function RunCommands() As Boolean
        Try
            Dim iTmpCommandIndex As Integer
            Dim c As Integer
            Dim sTmpCommand As String
            Dim sTmpLabel As String
            ' Set only on the first error, so the error tracking record is written once per run;
            ' while set, the closing END tracking is also skipped.
            Dim bHasError As Boolean = False 'var monitors if the webFlow should end in Error or OK in webSteps

            ' Get first command of workflow
            gActiveWorkflow.CommandIndex = GetNextCommand(bLastCondition, gActiveWorkflow)

            ' GetNextCommand returns -1 when there is no command to run, so -1 on the first call
            ' means the script has nothing executable.
            If gActiveWorkflow.CommandIndex = -1 Then
                LogMessage(">>> WARNING: Empty workflow-script!", LogMessageEnum.eWarning, gAutoLog)
                Return False
            End If

            'Start.Workflow Tracking.
            'Save start time
            gActiveWorkflow.StartTime = Date.Now

            'Update local data
            UpdateStatistics(False, "")

            ' Add a new record to the tracking table or update the STEPS item
            ' status to BUSY (write execution start time)
            If TrackingEnabled() = True Then
                ' File-driven triggers report the queue size and a 1-based file position
                ' (CurrentFile + 1), and log the current file's name and path from the FileQueue
                ' view; other triggers pass -1 for both counts.
                Select Case gActiveWorkflow.Trigger
                    Case _
                        enumTrigger.eHotfolder, _
                        enumTrigger.eDirectory, _
                        enumTrigger.eFTPfolder, _
                        enumTrigger.eSecureFTPfolder, _
                        enumTrigger.eFTP
                        'Daemon
                        TrackingUpdateFlow(1, gActiveWorkflow.RealFileListCount, gActiveWorkflow.CurrentFile + 1, "START")
                        'Updating WEBlog
                        TrackingUpdateLog("Workflow running", _
                                          gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFileName").ToString, gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString, "running")
                    Case Else
                        'Daemon - END
                        TrackingUpdateFlow(1, -1, -1, "START")
                End Select
            End If

            'Always update Dashboard at the beginning of a workflow. This will run in production if flag is enabled
            If gConfiguration.AutoTracking And (gActiveWorkflow.Enabled = enumEnabled.eEnabled) AndAlso _
                (OpenTrackingDatabase(False) = True) Then

                ' The dashboard row is matched on flow "Daemon" plus the instance padded to two
                ' digits (instance "3" gives "Daemon03"), the workflow name with single quotes
                ' doubled for SQL, and this machine's name.
                Select Case gActiveWorkflow.Trigger
                    Case _
                        enumTrigger.eHotfolder, _
                        enumTrigger.eDirectory, _
                        enumTrigger.eFTPfolder, _
                        enumTrigger.eSecureFTPfolder, _
                        enumTrigger.eFTP
                        'With queue
                        If gDatabase("WEB").Query("UPDATE WEB_STEPS SET colStatus='BUSY',colQueue=" & gActiveWorkflow.RealFileListCount.ToString & _
                                              ",colQueueProgress=" & RoundToSignificance(gActiveWorkflow.RealFileListCount, gActiveWorkflow.CurrentFile + 1, 1).ToString & _
                                              " WHERE colGroup='@System Tracking' AND colFlow='Daemon" & dInstance.PadLeft(2, "0") & _
                                              "' AND colWorkflow='" & Replace(gActiveWorkflow.Name, "'", "''") & _
                                              "' AND colServer='" & My.Computer.Name & "'") = False Then
                            LogMessage(">>> ERROR in RunCommands[TRACKING-1]: " & gDatabase("WEB").ErrorMessage, _
                                             LogMessageEnum.eError, True)
                        End If
                    Case Else
                        If gDatabase("WEB").Query("UPDATE WEB_STEPS SET colStatus='BUSY'" & _
                                                  " WHERE colGroup='@System Tracking' AND colFlow='Daemon" & dInstance.PadLeft(2, "0") & _
                                                  "' AND colWorkflow='" & Replace(gActiveWorkflow.Name, "'", "''") & _
                                                  "' AND colServer='" & My.Computer.Name & "'") = False Then
                            LogMessage(">>> ERROR in RunCommands[TRACKING-2]: " & gDatabase("WEB").ErrorMessage, _
                                             LogMessageEnum.eError, True)
                        End If
                End Select


                ' The tracking connection is opened by the If condition above and closed again
                ' here, so it is only held for this update.
                CloseTrackingDB()
            End If

            ' Cleared before the loop so an abort left over from a previous run does not carry
            ' into this one.
            gActiveWorkflow.AbortCommands = False

            ' Each pass runs at most one command; the loop ends when GetNextCommand returns -1 or
            ' a break condition below is met.
            While gActiveWorkflow.CommandIndex <> -1
                ' Leaves at once when the daemon is no longer running; the closing tracking
                ' updates are skipped, but the Finally block still runs.
                If gRunning = False Then Return False

                'Tracking.Get id of first command in step
                iTmpCommandIndex = -1
                ' Commands is scanned from index 1 for the entry whose iTag equals the current
                ' tag. If none matches, nothing runs and the loop moves straight to the next tag.
                For c = 1 To gActiveWorkflow.CommandsCounter
                    If gActiveWorkflow.Commands(c).iTag = gActiveWorkflow.CommandIndex Then
                        iTmpCommandIndex = c
                        Exit For
                    End If
                Next c

                If iTmpCommandIndex <> -1 Then
                    ' Counts every command handed to RunCommandsSub, including ones that return
                    ' "FindNext".
                    global_transactions += 1
                    ' Marks that at least one command was attempted; this becomes the function's
                    ' return value if the loop finishes normally.
                    RunCommands = True
                    Dim res As String
                    res = RunCommandsSub(iTmpCommandIndex)
                    ' "FindNext" skips the error, threshold and stop handling entirely. "ExitDo"
                    ' (empty command name) and "ERROR" (exception) leave the loop, but the closing
                    ' tracking below still runs.
                    If res <> "FindNext" Then
                        If res = "ExitDo" OrElse res = "ERROR" Then
                            Exit While
                        End If

                        'Error tracking: Must be done before OnError-action or goto commands will trigger it. Only writes a record once during workflow, even if command triggers more than 1 error
                        If gOnError AndAlso bHasError = False AndAlso TrackingEnabled() = True Then
                            'signal the at-least-one onError action in this workflow
                            bHasError = True
                            ' Same trigger split as at the start, but the flow and log are marked
                            ' ERROR and the log text is gErrorMessage.
                            Select Case gActiveWorkflow.Trigger
                                Case _
                                    enumTrigger.eHotfolder, _
                                    enumTrigger.eDirectory, _
                                    enumTrigger.eFTPfolder, _
                                    enumTrigger.eSecureFTPfolder, _
                                    enumTrigger.eFTP
                                    'Daemon
                                    TrackingUpdateFlow(1, gActiveWorkflow.RealFileListCount, gActiveWorkflow.CurrentFile + 1, "ERROR")

                                    'Updating WEBlog
                                    TrackingUpdateLog(gErrorMessage, _
                                                      gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFileName").ToString, gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString, "ERROR")
                                Case Else
                                    'Daemon - END
                                    TrackingUpdateFlow(1, -1, -1, "ERROR")
                            End Select
                        End If

                        ' Check if command has an error action assigned
                        If (gActiveWorkflow.OnError And gOnError) Then
                            If gConfiguration.VerboseLogging = True Then LogMessage("[Start.ErrorAction]", LogMessageEnum.eNormal, gAutoLog)

                            ' The separator is put in front so that element 0 of the split is
                            ' empty and parameters start at index 1, the same layout
                            ' RunCommandsSub builds for normal commands.
                            sTmpLabel = MASTER_SEP_5 & gActiveWorkflow.Commands(gActiveWorkflow.OnErrorCommandIndex).Data

                            ' The unsubstituted text is kept in sTmpLabel so DoOnError receives
                            ' both the raw parameters and the ones with replacement tags resolved.
                            sTmpCommand = CommandInterpreter(sTmpLabel)  'substitute ReplacementTags

                            Dim sTmpErrorData() As String = Split(sTmpLabel, MASTER_SEP_5, , CompareMethod.Text)
                            Dim tmpErrorData() As String = Split(sTmpCommand, MASTER_SEP_5, , CompareMethod.Text)

                            ' Both arrays are padded to MAXDATA so DoOnError can index any
                            ' parameter slot; the added slots are Nothing.
                            ReDim Preserve sTmpErrorData(MAXDATA)
                            ReDim Preserve tmpErrorData(MAXDATA)

                            DoOnError(tmpErrorData, sTmpErrorData)

                            If gConfiguration.VerboseLogging = True Then LogMessage("[End.ErrorAction]", LogMessageEnum.eNormal, gAutoLog)
                        End If

                        ' A threshold of 0 disables the check. For example, StopOnError = 3 aborts
                        ' and disables the workflow when ErrorCounter reaches 3; once disabled,
                        ' the closing dashboard update is skipped because it needs eEnabled.
                        If gActiveWorkflow.StopOnError > 0 Then
                            If gActiveWorkflow.ErrorCounter >= gActiveWorkflow.StopOnError Then
                                LogMessage(">>> There have been " & gActiveWorkflow.ErrorCounter.ToString & " errors in this worklow!", LogMessageEnum.eWarning, True)
                                LogMessage(">>> Error-threshold has been reached, workfow disabled!", LogMessageEnum.eNormal, True)
                                gActiveWorkflow.AbortCommands = True
                                gActiveWorkflow.Enabled = enumEnabled.eDisabled
                            End If
                        End If

                        ' Checked after each executed command, so a daemon shutdown stops the
                        ' workflow between commands rather than in the middle of one.
                        If DaemonStopping() = True Then
                            LogMessage("ABORT: Workflow [" & gActiveWorkflow.Name & "] aborted", LogMessageEnum.eNormal, True)
                            Exit While
                        End If
                    End If
                End If

                'Start.Workflow Tracking
                'While workflow is running update Dashboard at every step
                'Get next command index
                gActiveWorkflow.CommandIndex = GetNextCommand(bLastCondition, gActiveWorkflow)

                ' Set after every step, including unmatched tags, so other code reading
                ' bMonitorPing sees the loop is still progressing.
                bMonitorPing = True
                CheckFlushBuffer()
            End While


            'Start.Workflow Tracking.
            'Update end of processing in Tracking table or update the status
            ' of the first step item
            'Only update Tracking if workflow has not errored
            If bHasError = False AndAlso TrackingEnabled() = True Then
                ' The END record for file triggers is written only for the last file in the queue:
                ' CurrentFile is 0-based, so with 5 files END is sent when CurrentFile is 4 (4 + 1
                ' = 5).
                Select Case gActiveWorkflow.Trigger
                    Case _
                        enumTrigger.eHotfolder, _
                        enumTrigger.eDirectory, _
                        enumTrigger.eFTPfolder, _
                        enumTrigger.eSecureFTPfolder, _
                        enumTrigger.eFTP
                        'Daemon
                        'End Of Queue
                        If gActiveWorkflow.CurrentFile + 1 = gActiveWorkflow.RealFileListCount Then
                            TrackingUpdateFlow(0, 0, 0, "END")
                        End If
                    Case Else
                        'Daemon - END
                        TrackingUpdateFlow(0, -1, 0, "END")

                        ' Reset the status of the first step item
                        ' to DONE
                        TrackingUpdateStatusSteps("0", -1, "DONE", gActiveWorkflow, True)
                End Select
            End If

            ' The final status follows gOnError as it stands after the last command, not
            ' bHasError, so an earlier error followed by a clean command can still end as DONE.
            ' The queue is cleared, and the finish time is written in a sortable datetime form and
            ' in a display form.
            If gConfiguration.AutoTracking And (gActiveWorkflow.Enabled = enumEnabled.eEnabled) AndAlso _
                    (OpenTrackingDatabase(False) = True) Then

                If gOnError Then
                    If gDatabase("WEB").Query("UPDATE WEB_STEPS SET colStatus='ERROR', colQueue=NULL, colQueueProgress=0," & _
                                          " colLastFinishedPurge=CAST('" & Now.ToString("yyyyMMdd HH:mm") & "' as datetime), colLastFinished='" & Now.ToString("dd-MMM-yyyy HH:mm:ss") & _
                                          "' WHERE colGroup='@System Tracking' AND colFlow='Daemon" & dInstance.PadLeft(2, "0") & _
                                          "' AND colWorkflow='" & Replace(gActiveWorkflow.Name, "'", "''") & _
                                          "' AND colServer='" & My.Computer.Name & "'") = False Then
                        LogMessage(">>> ERROR in RunCommands[TRACKING-3]: " & gDatabase("WEB").ErrorMessage, _
                                            LogMessageEnum.eError, True)
                    End If
                Else
                    If gDatabase("WEB").Query("UPDATE WEB_STEPS SET colStatus='DONE', colQueue=NULL, colQueueProgress=0," & _
                                          " colLastFinishedPurge=CAST('" & Now.ToString("yyyyMMdd HH:mm") & "' as datetime), colLastFinished='" & Now.ToString("dd-MMM-yyyy HH:mm:ss") & _
                                          "' WHERE colGroup='@System Tracking' AND colFlow='Daemon" & dInstance.PadLeft(2, "0") & _
                                          "' AND colWorkflow='" & Replace(gActiveWorkflow.Name, "'", "''") & _
                                          "' AND colServer='" & My.Computer.Name & "'") = False Then
                        LogMessage(">>> ERROR in RunCommands[TRACKING-3]: " & gDatabase("WEB").ErrorMessage, _
                                            LogMessageEnum.eError, True)
                    End If
                End If

                CloseTrackingDB()
            End If

        Catch ex As Exception
            ' Any exception in the loop or the tracking ends the run here; gCommandPlugin is
            ' cleared so no plugin name is left set.
            LogMessage(">>> ERROR in RunCommands[1]: " & ex.Message, LogMessageEnum.eError, True)
            gCommandPlugin = ""

            If gConfiguration.AutomaticCrashRecovery Then
                TriggerACR("*** Critical Error ***")
            End If
        Finally
            ' Runs on every exit path, including the early Return False results, so a paired
            ' workflow is always reset when this run ends.
            If gConfiguration.Pairing Then
                If gActiveWorkflow.isPaired = True Then P_ResetWorkflow()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns "FindNext" for entries to skip, "ExitDo" when the command name is empty, "ERROR" on
    ''' an exception and "OK" otherwise, even when no plugin handled the command.
    ''' </summary>
    Private Function RunCommandsSub(ByVal CurrentCommand As Integer) As String
        Try
            Dim sData() As String
            Dim tData() As String

            ' Remove PARAMETER and BRANCH from monitor view in case we are running from Workflow Editor
            If gActiveWorkflow.Commands(CurrentCommand).Command <> "" Then
                ' Labels starting with "!" are placeholders (muted commands or copies of them) and
                ' are skipped without running.
                Dim sCommand As String = gActiveWorkflow.Commands(CurrentCommand).Command

                '----- Check if ADD is an actual command or if it's a temporary label -----
                If gActiveWorkflow.Commands(CurrentCommand).Label.Substring(0, 1) = "!" Then
                    ' In this case, if this label is either ADD_3 (product of muted commands) or copied from a command that
                    ' if it were unmuted it would have a TAG, then we have to jump this label and find next one
                    Return "FindNext"
                End If

                '----- Check if command has not been configured: sCommand='ADD' and Data='' this are defaul empty values -----
                If gActiveWorkflow.Commands(CurrentCommand).Data = "" Then

                    'Exceptions. There are commands which are normal and only have a command
                    Select Case gActiveWorkflow.Commands(CurrentCommand).Command
                        ' AbortWorkflowTree needs no data, so it bypasses both the empty-data
                        ' warning and the IsValidCommand check.
                        Case "AbortWorkflowTree" : GoTo ValidExceptionCommand
                    End Select

                    ' An empty Data string is treated as an unconfigured command; it is logged and
                    ' skipped without breaking the loop.
                    LogMessage(">>> WARNING: Command [" & sCommand & "] has not been configured!", LogMessageEnum.eWarning, gAutoLog)
                    Return "FindNext"
                End If

                '----- Check if command is an actual command -----
                If Not IsValidCommand(sCommand) Then
                    LogMessage(">>> ERROR: Command [" & sCommand & "] is unknown!", LogMessageEnum.eError, True)
                    Return "FindNext"
                End If
' Jump target for commands that may run without data; execution continues with the normal
' parameter building.
ValidExceptionCommand:
                '---------------------------------------------------------------------------------


                '----- FOR NEXT Loop Optimization (part 1) -----
                Select Case gActiveWorkflow.Commands(CurrentCommand).Command
                    ' ForNext gets an extra DoForNext call with the True flag before the normal
                    ' dispatch, passing the same parameter array twice without replacement-tag
                    ' substitution.
                    Case "ForNext"
                        DoForNext(Split(Replace(MASTER_SEP_5 & gActiveWorkflow.Commands(CurrentCommand).Data, PWIDENT, ""), _
                                        MASTER_SEP_5, , CompareMethod.Text), _
                                    Split(Replace(MASTER_SEP_5 & gActiveWorkflow.Commands(CurrentCommand).Data, PWIDENT, ""), _
                                          MASTER_SEP_5, , CompareMethod.Text), True)
                End Select
                '---------------------------------------------------------------

                'Remove master separator from text
                'Convert commands from string format to table
                sData = Split(Replace(MASTER_SEP_5 & gActiveWorkflow.Commands(CurrentCommand).Data, PWIDENT, ""), MASTER_SEP_5, , CompareMethod.Text)

                'Substitute replacement tags "$$$" with correct data
                tData = Split(CommandInterpreter(Replace(MASTER_SEP_5 & gActiveWorkflow.Commands(CurrentCommand).Data, PWIDENT, "")), _
                              MASTER_SEP_5, , CompareMethod.Text)

                ' Zero out remaining parameters
                ReDim Preserve sData(MAXDATA)
                ' Both arrays are padded to MAXDATA so handlers can read any parameter slot; sData
                ' keeps the raw text and tData the substituted text.
                ReDim Preserve tData(MAXDATA)

                ' Reschedule is left out of the verbose start and end markers, and only those.
                If gConfiguration.VerboseLogging = True Then
                    If sCommand.ToUpper <> "RESCHEDULE" Then
                        LogMessage("[Start." & sCommand & "." & gActiveWorkflow.Commands(CurrentCommand).iTag.ToString & "]", LogMessageEnum.eNormal, gAutoLog)
                    End If
                End If
                ' A False result means no handler accepted the command; it is logged as a system
                ' error, but the function still returns "OK".
                If RunCommandsSubSub(CurrentCommand, sCommand, tData, sData) = False Then
                    'Not valid command
                    LogMessage(">>> ERROR: Plugin [" & sCommand & "] is unknown or not registered!", LogMessageEnum.eSystemError, True) 'Error in plugin registration
                End If

                If gConfiguration.VerboseLogging = True Then
                    If sCommand.ToUpper <> "RESCHEDULE" Then
                        LogMessage("[End." & sCommand & "." & gActiveWorkflow.Commands(CurrentCommand).iTag.ToString & "]", LogMessageEnum.eNormal, gAutoLog)
                    End If
                End If
            Else
                ' An empty command name ends the whole workflow loop in RunCommands, not just this
                ' step.
                Return "ExitDo"
            End If

            ' Reached for every command that was dispatched, whatever RunCommandsSubSub returned.
            Return "OK"
        Catch ex As Exception
            LogMessage(">>> ERROR in RunCommands[2]: " & ex.Message, LogMessageEnum.eError, True)
            ' "ERROR" makes RunCommands leave its loop; error tracking and the OnError action are
            ' not run for this exception.
            Return "ERROR"
        End Try
    End Function
End Module
