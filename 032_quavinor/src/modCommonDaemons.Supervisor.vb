' Runs a handshake between this daemon instance and a supervisor service through one registry
' value named "daemon" plus the instance number, under the pool's key. A workflow run goes through
' CheckSupervisorStart ("trystart"), then SupervisorRun ("start"), then CheckSupervisorEnd
' ("stop"). Each step writes a request joined with MASTER_SEP_7 and polls every 50 ms until the
' supervisor overwrites it with a reply, the daemon stops, or the service named ServiceName plus
' "sv" stops running. _Rescheduled carries state from the start check to the end report.
' CheckRunNow consumes a one-shot restart request through bRunNowRestart, and the remaining
' helpers map credentials, compute ISO weeks and look for shutdown-triggered workflows.
Imports System.Data
Imports System.Data.Odbc
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.Security.Cryptography
Imports nsoftware.IPWorks
Imports Oracle.DataAccess
Imports Oracle.DataAccess.Types
Imports System.Environment

Partial Module modCommonDaemons

    ''' <summary>
    ''' Returns Run, DontRun or Stopping from the supervisor's reply to a "trystart" request. With
    ''' pooling off it returns Run without touching the registry.
    ''' </summary>
    Private Function CheckSupervisorStart() As enumSupervisorStatus

        Try

            ' CheckSupervisorEnd reads this flag to pick its stop code, so it must be cleared on
            ' every cycle; a stale True would report a reschedule that did not happen.
            _Rescheduled = False    ' reset

            If Not gConfiguration.DaemonPooling Then
                Return enumSupervisorStatus.Run
            End If

            ' Publishes this instance's pooling-debug state as "1" or "0" in debug_daemon plus the
            ' instance number. The Finally of CheckSupervisorEnd sets it back to "0".
            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "debug_daemon" & dInstance, "1")
            Else
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "debug_daemon" & dInstance, "0")
            End If

            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_START:START:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

            ' The request holds the verb, the workflow name and the instance, joined with
            ' MASTER_SEP_7. While this value is still unchanged, its first field is "trystart",
            ' which the Select below treats as no reply yet.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, "trystart" & MASTER_SEP_7 & gActiveWorkflow.Name & MASTER_SEP_7 & dInstance)

            Do

                If gAbort Or Not gRunning Then
                    Return enumSupervisorStatus.DontRun
                End If

                ' A missing value yields the default MASTER_SEP_7, which splits into two empty
                ' fields and counts as no reply. Nothing comes back only when the key itself is
                ' absent, and Exit Function then returns the enum's default value.
                Dim gRegSupervisor = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, MASTER_SEP_7)
                If gRegSupervisor Is Nothing Then
                    Exit Function
                End If

                ' Field 0 is the reply verb, field 1 the workflow name, and for "oktry" field 2 is
                ' a time. A reply with fewer fields than are read throws on indexing, and the
                ' Catch turns that into DontRun.
                Dim arrParams As String() = Split(gRegSupervisor.ToString, MASTER_SEP_7, -1, CompareMethod.Text)

                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_START_ANSWER:" & arrParams(0) & ":" & arrParams(1) & ":" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

                Select Case arrParams(0)

                    Case "oktry"
                        If arrParams(1) = gActiveWorkflow.Name Then
                            ' bRunNowRestart is filled by CheckRunNow. A matching name skips the
                            ' time comparison, so the supervisor cannot postpone a requested
                            ' restart.
                            If gActiveWorkflow.Name = bRunNowRestart Then
                                ' workflow is requested to be restarted
                                ' run it immediatelly!
                                Return enumSupervisorStatus.Run
                            Else
                                ' A positive difference means the supervisor's time is later than
                                ' the planned one. For example, EventTimer 10:00:00 and a reply
                                ' time of 10:05:00 on the same day give 300 > 0, so the workflow
                                ' is moved to 10:05:00 and does not run now. An equal or earlier
                                ' time gives Run.
                                If DateDiff(DateInterval.Second, gActiveWorkflow.EventTimer, DateTime.ParseExact(arrParams(2), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)) > 0 Then
                                    ' supervisor wants us to start at a different time
                                    gActiveWorkflow.EventTimer = DateTime.ParseExact(arrParams(2), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    _Rescheduled = True
                                    Return enumSupervisorStatus.DontRun
                                Else
                                    Return enumSupervisorStatus.Run
                                End If
                            End If
                        Else
                            ' An "oktry" addressed to a different workflow name is refused rather
                            ' than acted on.
                            Return enumSupervisorStatus.DontRun
                        End If

                    Case "okstart"
                        If arrParams(1) = gActiveWorkflow.Name Then
                            Return enumSupervisorStatus.Run
                        Else
                            Return enumSupervisorStatus.DontRun
                        End If

                    Case "busy"
                        Return enumSupervisorStatus.DontRun

                    Case "hasrun"
                        ' Marks the in-memory workflow as disabled in addition to refusing the
                        ' run.
                        gActiveWorkflow.Enabled = enumEnabled.eDisabled
                        Return enumSupervisorStatus.DontRun

                    Case "stopping"
                        ' The only reply mapped to Stopping, which lets the caller tell a
                        ' supervisor shutdown apart from a plain refusal.
                        Return enumSupervisorStatus.Stopping

                    Case "missing"
                        LogMessage("ERROR: Supervisor reports this workflow as 'missing'. Workflow can not run!", LogMessageEnum.eSystemError, True)
                        Return enumSupervisorStatus.DontRun

                    ' Covers the still-pending "trystart", the empty default and any unknown verb:
                    ' it sleeps 50 ms and stops waiting once gRunning turns False.
                    Case Else
                        ' no reply, take wait
                        MainSleep(50)
                        If gRunning = False Then
                            Return enumSupervisorStatus.DontRun
                        End If
                End Select

            Loop While IsServiceRunning(gInfo.ServiceName & "sv", ".")

            ' Reached when the supervisor service is no longer running, so no reply can come.
            Return enumSupervisorStatus.DontRun

        Catch ex As Exception
            LogMessage(">>> ERROR in CheckSupervisorStart: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return enumSupervisorStatus.DontRun
        Finally
            ' Finally also runs after the early Return when pooling is off; this guard keeps the
            ' END debug line out of the log in that case.
            If gConfiguration.DaemonPooling Then
                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_START:END:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)
            End If
        End Try

    End Function

    ''' <summary>
    ''' Sends "start" and waits for the supervisor's confirmation. Only "okstart" with this
    ''' workflow's name returns Run; with pooling off it returns Run at once.
    ''' </summary>
    Private Function SupervisorRun() As enumSupervisorStatus

        ' We go here after CheckSupervisorStart has answered with 'start'
        ' Now 'start' workflow
        Try

            If Not gConfiguration.DaemonPooling Then
                Return enumSupervisorStatus.Run
            End If

            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_RUN:START:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)
            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_RUN_TRY_START_WORKFLOW:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, "start" & MASTER_SEP_7 & gActiveWorkflow.Name & MASTER_SEP_7 & dInstance)

            Do

                Dim gRegSupervisor = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, MASTER_SEP_7)
                If gRegSupervisor Is Nothing Then
                    Exit Function
                End If

                Dim arrParams As String() = Split(gRegSupervisor.ToString, MASTER_SEP_7, -1, CompareMethod.Text)

                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_RUN_ANSWER:" & arrParams(0) & ":" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

                ' Only three verbs are recognised here. Every other value, including this daemon's
                ' own pending "start", goes to Case Else and is polled again.
                Select Case arrParams(0)

                    Case "okstart"
                        If arrParams(1) = gActiveWorkflow.Name Then
                            Return enumSupervisorStatus.Run
                        Else
                            Return enumSupervisorStatus.DontRun
                        End If

                    Case "busy"
                        Return enumSupervisorStatus.DontRun

                    Case "hasrun"
                        gActiveWorkflow.Enabled = enumEnabled.eDisabled
                        Return enumSupervisorStatus.DontRun

                    Case Else
                        ' no reply, take wait
                        MainSleep(50)
                        If gRunning = False Then
                            Return enumSupervisorStatus.DontRun
                        End If

                End Select

            Loop While IsServiceRunning(gInfo.ServiceName & "sv", ".")

            Return enumSupervisorStatus.DontRun

        Catch ex As Exception
            LogMessage(">>> ERROR in SupervisorRun: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return enumSupervisorStatus.DontRun
        Finally
            If gConfiguration.DaemonPooling Then
                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_RUN:END:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reports the end of a workflow cycle with "stop", the workflow name, EventTimer, the instance
    ''' and a code. It then waits for "okstop" and clears the slot. It does nothing when pooling is
    ''' off.
    ''' </summary>
    Private Sub CheckSupervisorEnd(ByVal executedCommands As Boolean)

        Try

            If Not gConfiguration.DaemonPooling Then Exit Sub

            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_END:START:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

            ' Code 1 means commands were executed. Code 2 means nothing ran because
            ' CheckSupervisorStart moved EventTimer. Code 0 means nothing ran for any other
            ' reason.
            If executedCommands Then

                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_END_SEND_STOP_EXECUTED_COMMANDS:1:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

                ' EventTimer is written in the same dd-MM-yyyy HH:mm:ss layout that
                ' CheckSupervisorStart parses from "oktry" replies.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, "stop" & MASTER_SEP_7 & gActiveWorkflow.Name & MASTER_SEP_7 & Format(gActiveWorkflow.EventTimer, "dd-MM-yyyy HH:mm:ss") & MASTER_SEP_7 & dInstance & MASTER_SEP_7 & "1")

            Else

                If _Rescheduled Then    ' rescheduled is set in CheckSupervisorStart

                    If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_END_SEND_STOP_RESCHEDULED:2:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, "stop" & MASTER_SEP_7 & gActiveWorkflow.Name & MASTER_SEP_7 & Format(gActiveWorkflow.EventTimer, "dd-MM-yyyy HH:mm:ss") & MASTER_SEP_7 & dInstance & MASTER_SEP_7 & "2")

                Else

                    If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_END_SEND_STOP:0:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, "stop" & MASTER_SEP_7 & gActiveWorkflow.Name & MASTER_SEP_7 & Format(gActiveWorkflow.EventTimer, "dd-MM-yyyy HH:mm:ss") & MASTER_SEP_7 & dInstance & MASTER_SEP_7 & "0")

                End If

            End If

            ' Polls every 50 ms. It leaves early on abort or stop, or when the key is gone; in
            ' those cases the slot is not cleared here.
            Do

                If gAbort Or Not gRunning Then
                    Exit Sub
                End If

                Dim gRegSupervisor = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, MASTER_SEP_7)

                If gRegSupervisor Is Nothing Then
                    Exit Sub
                End If

                Dim arrParams As String() = Split(gRegSupervisor.ToString, MASTER_SEP_7, -1, CompareMethod.Text)

                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_END_ANSWER:" & arrParams(0) & ":" & arrParams(1) & ":" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)

                Select Case arrParams(0)

                    Case "okstop"

                        ' Only an "okstop" for this workflow clears the slot. An "okstop" naming
                        ' another workflow ends the wait and leaves the value as it is.
                        If arrParams(1) = gActiveWorkflow.Name Then
                            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_END_OKSTOP:ResetRegistry:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)
                            ' Writing MASTER_SEP_7 leaves the slot in the same state as an absent
                            ' value, which every reader here treats as no reply.
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, MASTER_SEP_7)
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    Case "missing"

                        LogMessage("ERROR: Supervisor reports this workflow as 'missing'.", LogMessageEnum.eSystemError, True)
                        Exit Sub

                    Case Else
                        MainSleep(50)

                End Select

            Loop While IsServiceRunning(gInfo.ServiceName & "sv", ".")

            ' The supervisor service stopped while this method waited, so the slot is cleared
            ' without an acknowledgement.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, MASTER_SEP_7)

        Catch ex As Exception
            LogMessage(">>> ERROR in CheckSupervisorEnd: " & ex.Message, LogMessageEnum.eSystemError, True)
        Finally
            If gConfiguration.DaemonPooling Then
                If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_END:END:" & gActiveWorkflow.Name, LogMessageEnum.eDebugPooling, True)
                ' Runs on every exit path when pooling is on, so the debug flag set in
                ' CheckSupervisorStart never stays at "1" after a cycle.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "debug_daemon" & dInstance, "0")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Consumes a one-shot RunNow request from the Daemon key of this instance, which is separate
    ''' from the pool key. Field 0 goes to bRunNowRestart and field 1 to bRunNowOption.
    ''' </summary>
    Private Sub CheckRunNow()

        Try

            ' Nothing comes back only when the key is absent, and then nothing is read or cleared.
            ' A missing value gives "".
            Dim gRegCheckRunNow = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "RunNow", "")

            If gRegCheckRunNow IsNot Nothing Then
                Dim gStrCheckRunNow As String = gRegCheckRunNow.ToString
                ' The value is cleared before it is parsed, so each request is taken once, even if
                ' parsing then fails.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "RunNow", "")
                ' An empty request leaves bRunNowRestart and bRunNowOption at their previous
                ' values.
                If gStrCheckRunNow.ToString <> "" Then
                    bRunNowRestart = Split(gStrCheckRunNow.ToString, MASTER_SEP_7, -1, CompareMethod.Text)(0)
                    ' A request without MASTER_SEP_7 has no field 1 and throws here, after
                    ' bRunNowRestart was already set; the Catch then blanks both.
                    bRunNowOption = Split(gStrCheckRunNow.ToString, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                End If
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in CheckRunNow: " & ex.Message, LogMessageEnum.eSystemError, True)
            bRunNowRestart = ""
            bRunNowOption = ""
        End Try

    End Sub

    ''' <summary>
    ''' Sets up each enabled credential whose daemon list includes this instance, logs each one and
    ''' reports the total. An empty collection returns before any logging.
    ''' </summary>
    Private Sub SetupCredentials()

        Try

            If gCredentials.Count = 0 Then Exit Sub

            LogMessage(">>> Setup credentials ...", LogMessageEnum.eSystemNormal, True)

            Dim intCredentials As Integer = 0

            ' read credentials
            For Each gCredential As clsCredential In gCredentials

                If gCredential.colEnabled Then
                    ' Both sides are wrapped in commas so that whole entries match. For instance
                    ' 1, "11,3" becomes ",11,3," and does not contain ",1,", while "1,11" does.
                    ' Entries with spaces such as "1, 2" do not match ",2,".
                    If ("," & gCredential.colDaemons & ",").Contains("," & dInstance & ",") Then
                        '  setup credentials
                        Dim msg As String = ""
                        ' "None" stands for no drive letter, so only the credential for the UNC
                        ' path is set up.
                        If gCredential.colDriveLetter = "None" Then
                            msg = " • " & "setup credential: " & "[" & gCredential.colUNCpath & "]" & " (" & gCredential.colUsername & ")"
                        Else
                            ' The log line shows the path, drive and user name, but the password
                            ' is not written.
                            msg = " • " & "map network drive: " & "[" & gCredential.colDriveLetter & "]" & "[" & gCredential.colUNCpath & "]" & " (" & gCredential.colUsername & ")"
                        End If
                        If gCredential.colDescription <> "" Then
                            msg &= " " & gCredential.colDescription
                        End If
                        LogMessage(msg, LogMessageEnum.eSystemNormal, True)
                        ' If CreateCredential throws, the loop ends there. Later credentials are
                        ' skipped, and the Catch logs the error.
                        CreateCredential(gCredential.colUNCpath, gCredential.colDriveLetter, gCredential.colUsername, gCredential.colPassword)
                        intCredentials += 1
                    End If
                End If

            Next

            If intCredentials > 0 Then
                LogMessage(">>> " & intCredentials.ToString & " credentials have been set", LogMessageEnum.eSystemNormal, True)
            Else
                LogMessage(">>> No credentials have been set", LogMessageEnum.eSystemNormal, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in SetupCredentials: " & ex.Message, LogMessageEnum.eSystemError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the ISO 8601 week number. Any exception is swallowed, and the function then returns
    ''' 0.
    ''' </summary>
    Private Function GetIso8601WeekOfYear(ByVal time As DateTime) As Integer
        Try
            Dim day As DayOfWeek = cal.GetDayOfWeek(time)
            ' Monday to Wednesday are moved to the Thursday of the same week, and that Thursday
            ' decides the ISO week's year. For example, a late-December Monday whose Thursday is 1
            ' January is moved to that Thursday and gets week 1, where the unshifted call would
            ' give the last week of the old year.
            If day >= DayOfWeek.Monday AndAlso day <= DayOfWeek.Wednesday Then
                time = time.AddDays(3)
            End If

            ' Weeks start on Monday, and the first week of a year is the first one with at least
            ' four days in it.
            Return cal.GetWeekOfYear(time, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' True when any loaded workflow has a shutdown trigger. It returns False for an empty
    ''' collection, and also when an exception is swallowed.
    ''' </summary>
    Private Function HasShutdownWorkflows() As Boolean
        Try
            ' The collection is indexed from 1, so the loop runs from 1 to Count inclusive. It
            ' stops at the first match.
            For j As Integer = 1 To gWorkflows.Count
                If gWorkflows.Item(j).TriggerType = enumTriggerType.eShutdown Then Return True
            Next
            Return False
        Catch ex As Exception
        End Try
    End Function

End Module
