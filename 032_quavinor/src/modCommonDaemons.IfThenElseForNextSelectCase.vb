' Runs the workflow control-flow commands (If/Then/Else, For/Next, Select Case and the On-Error
' setting) and the small predicates that conditions and variable updates rely on. Each Do routine
' reads two parallel arrays: DoSetVarSub builds such a pair with orgData holding raw option
' strings and Data their CommandInterpreter results. A chosen branch is dispatched to
' DoForkWorkflow, DoSetVarSub or DoRunScript, and raw orgData values are handed to DoSetVarSub so
' it interprets them itself. Early exit is signalled through the shared
' gActiveWorkflow.AbortCommands flag, which DaemonStopping combines with gRunning, gAbort and
' bShutdown to end loops. User variables sit in two keyed stores, workflow-local gVariables and
' shared gVariablesShared, and the local store is searched first.
Option Strict Off

Imports System.Management
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Text
Imports System.IO
Imports System.DirectoryServices

Partial Module modCommonDaemons

    ' used across daemon library components

    ' sudden death

    Private Sub DoIfThenElse(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim data1 As String ' condition value
            Dim data3 As String ' compare value
            Dim bResult As Boolean = False

            data1 = Data(1)
            data3 = Data(3)
            ' Data(16) = "0" selects case-insensitive comparison: both operands are uppercased
            ' here, and the flag is also passed on to ExecuteOperator.
            If Data(16) = "0" Then
                data1 = data1.ToUpper
                data3 = data3.ToUpper
            End If
            bResult = ExecuteOperator(Data(2), data1, data3, Data(16))

            ' These operators test Data(1) alone, so the compare value is blanked and the log
            ' takes the short form below; any operator with an empty Data(3) takes that form too.
            Select Case Data(2)
                Case "DirectoryExists", "FileExists", "ProcesRunning", "IsEven", "IsOdd", "WindowExists", "ServiceRunning", "Ping", "RDPloginOK", "IsNumeric"
                    data3 = "" ' change compare value for clean output
            End Select

            If (data3 <> "") Then
                LogMessage("• IfThenElse result is " & bResult.ToString & " : " & Data(1) & " {" & Data(2) & "} " & Data(3), LogMessageEnum.eNormal, gAutoLog)
            Else
                Select Case Data(2)
                    Case "RDPloginOK"
                        ' Data(1) for RDPloginOK is split on "¦" and must have at least three
                        ' fields, or the exception lands in the Catch before any branch runs.
                        LogMessage("• IfThenElse result is " & bResult.ToString & " : {" & Data(2) & "} " & Data(1).Split("¦"c)(2) & "@" & Data(1).Split("¦"c)(1), LogMessageEnum.eNormal, gAutoLog)
                    Case "ADvalidUser"
                        ' With this pattern and "$1", a value of three or more characters loses
                        ' its last character ("abcd" logs as "abc"), and one of one or two
                        ' characters logs as empty.
                        LogMessage("• IfThenElse result is " & bResult.ToString & " : {" & Data(2) & "} " & RegularExpressions.Regex.Replace(Data(1), "(.+?.+)?.+", "$1"), LogMessageEnum.eNormal, gAutoLog)
                    Case Else
                        LogMessage("• IfThenElse result is " & bResult.ToString & " : {" & Data(2) & "} " & Data(1), LogMessageEnum.eNormal, gAutoLog)
                End Select
            End If

            ' Reset before dispatch so a previous command's abort request does not carry over;
            ' only ABORT or the abort flag below sets it again.
            gActiveWorkflow.AbortCommands = False ' default setting for command result success
            If bResult Then
                Select Case Data(4)
                    Case "WORKFLOW"
                        DoForkWorkflow(Data(5), Data(21))
                    Case "PLUGIN"
                        ' orgData(8) holds the plugin options and orgData(7) the plugin name, both
                        ' raw, because DoSetVarSub runs CommandInterpreter on them.
                        DoSetVarSub(orgData(8), orgData(7))
                    Case "SCRIPT"
                        DoRunScript(orgData(17))
                    ' Exit Sub here also skips the Data(9) abort-flag check below.
                    Case "CONTINUE"
                        Exit Sub
                    Case "ABORT"
                        gActiveWorkflow.AbortCommands = True
                End Select

                ' Data(9) = "1" requests abort after the true-branch action finishes, so a forked
                ' workflow or plugin still runs first.
                If Data(9) = "1" Then
                    gActiveWorkflow.AbortCommands = True
                End If
            Else
                ' The false branch mirrors the true one with its own fields: action Data(10),
                ' workflow Data(11)/Data(22), plugin options/name orgData(14)/orgData(13), script
                ' orgData(18), abort flag Data(15).
                Select Case Data(10)
                    Case "WORKFLOW"
                        DoForkWorkflow(Data(11), Data(22))
                    Case "PLUGIN"
                        DoSetVarSub(orgData(14), orgData(13))
                    Case "SCRIPT"
                        DoRunScript(orgData(18))
                    Case "CONTINUE"
                        Exit Sub
                    Case "ABORT"
                        gActiveWorkflow.AbortCommands = True
                End Select

                If Data(15) = "1" Then
                    gActiveWorkflow.AbortCommands = True
                End If
            End If

        Catch ex As Exception
            ' A short Data array or a failing operator ends here; no branch runs and AbortCommands
            ' keeps its last value.
            LogMessage(">>> ERROR in IfThenElse: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Function WindowExists(ByVal Window As String) As Boolean
        Try
            Dim lp As String

            lp = Nothing

            ' With a Nothing class name FindWindow matches on the window title only; IsWindow then
            ' confirms the returned handle is a live window.
            If (IsWindow(FindWindow(lp, Window)) = False) Then
                WindowExists = False
                Exit Function
            Else
                WindowExists = True
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in WindowExists " & ex.Message, LogMessageEnum.eError, True)
            WindowExists = False
        End Try
    End Function

    'F 0026
    Friend Function IsServiceRunning(ByVal strName As String, Optional strServer As String = ".") As Boolean
        Dim service As System.ServiceProcess.ServiceController
        Dim temp As System.ServiceProcess.ServiceControllerStatus

        Try
            ' "." addresses the local machine; an unknown service or a denied query throws and
            ' yields False without logging.
            service = New System.ServiceProcess.ServiceController(strName, strServer)
            temp = service.Status

            ' Only Running counts; pending states such as StartPending give False.
            If temp = ServiceProcess.ServiceControllerStatus.Running Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function FileContainsString(ByVal FileName As String, ByVal FindString As String, ByVal CaseSense As String) As Boolean
        Try
            Dim strTemp As String

            If Not FileExists(FileName) Then
                Return False
            End If

            ' The file is streamed line by line with Encoding.Default and the first matching line
            ' returns, so a match cannot span a line break; an empty file returns False.
            For Each strTemp In System.IO.File.ReadLines(FileName, Text.Encoding.Default)
                ' "1" uses ordinal case-sensitive Contains; any other value uses a culture-aware
                ' ignore-case search. An empty FindString matches the first line of any non-empty
                ' file.
                If CaseSense = "1" Then
                    If (strTemp.Contains(FindString) = True) Then
                        Return True
                    End If
                Else
                    If (strTemp.IndexOf(FindString, StringComparison.CurrentCultureIgnoreCase) >= 0) Then
                        Return True
                    End If
                End If
            Next

            Return False

        Catch ex As Exception
            LogMessage(">>> ERROR in FileContainsString: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    Private Function IsProcesRunning(ByVal strProcesName As String) As Boolean
        Dim runingInstanceCount As Integer

        Try
            ' Counts processes on the local machine by name; GetProcessesByName expects the name
            ' without an ".exe" extension.
            runingInstanceCount = Process.GetProcessesByName(strProcesName).Count

            If runingInstanceCount > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in IsProcesRunning: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function

    Friend Function DaemonStopping() As Boolean
        ' VB And/Or evaluate every operand. While bShutdown is set this returns False whatever the
        ' abort flags say.
        If Not bShutdown And (gActiveWorkflow.AbortCommands Or Not gRunning Or gAbort) Then Return True
        Return False

    End Function

    Private Sub DoForNext(ByVal Data() As String, ByVal orgData() As String, Optional ByVal bInit As Boolean = False)

        Try
            Dim strIndex As String = ""
            Dim lngStart As Integer
            Dim lngEnd As Integer
            Dim lngStep As Integer

            Dim k As Integer

            'F090225
            If bInit Then
                ' The literal "<ForNextValue>" targets the built-in gForNextValue; any other name
                ' goes to SetUserVar, which expects it wrapped in one leading and one trailing
                ' character.
                If orgData(9) = "<ForNextValue>" Then
                    gForNextValue = CommandInterpreter(Data(1))
                Else
                    SetUserVar(orgData(9), CommandInterpreter(Data(1)))
                End If

                ' Init mode only seeds the loop variable with the interpreted start value; no
                ' iteration runs.
                Exit Sub
            End If


            ' A non-numeric bound or step throws in Integer.Parse and is logged by the Catch
            ' without running the body.
            lngStart = Integer.Parse(Data(1))
            lngEnd = Integer.Parse(Data(2))
            If Data(3).Length = 0 Then lngStep = 1 Else lngStep = Integer.Parse(Data(3))
            k = lngStart
            ' The step's sign picks the direction: start 1, end 5, step 2 gives 1, 3, 5 and stops
            ' at 7; start 5, end 1, step -2 gives 5, 3, 1.
            Do While (lngStep >= 0 AndAlso k <= lngEnd) OrElse (lngStep < 0 AndAlso k >= lngEnd)
                LogMessage("ForNext from:" & lngStart.ToString & " to:" & lngEnd.ToString & " step:" & lngStep.ToString & ", current:" & k.ToString & " .....", LogMessageEnum.eNormal, gAutoLog)
                strIndex = k.ToString
                'F090225
                If orgData(9) = "<ForNextValue>" Then
                    gForNextValue = strIndex
                Else
                    SetUserVar(orgData(9), strIndex)
                End If

                'run plugin...
                Select Case Data(4)
                    Case "WORKFLOW"
                        DoForkWorkflow(Data(5), Data(6))
                    Case "PLUGIN"
                        DoSetVarSub(orgData(8), orgData(7))
                    Case "SCRIPT"
                        DoRunScript(orgData(10))
                End Select

                ' Bounds and step are re-interpreted from the raw options after each pass, so the
                ' body can move the end or step through variables; k is not reset, so the new
                ' start only shows in the log.
                lngStart = Integer.Parse(CommandInterpreter(orgData(1)))
                lngEnd = Integer.Parse(CommandInterpreter(orgData(2)))
                ' The emptiness test still uses the Data(3) from entry, so an empty step stays 1
                ' even if its expression would now give a value.
                If Data(3).Length = 0 Then lngStep = 1 Else lngStep = Integer.Parse(CommandInterpreter(orgData(3)))
                ' Checked before advancing k, so an abort raised by the body ends the loop without
                ' another pass; the buffer is flushed once per pass.
                If DaemonStopping() Then Exit Do
                CheckFlushBuffer()
                k += lngStep
            Loop


        Catch ex As Exception
            LogMessage(">>> ERROR in ForNext: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Sub DoOnErrorSetting(ByVal Data() As String)

        Try
            ' The flag is cleared on every call, including when logging is off and the routine
            ' returns early.
            gOnError = False ' reset

            If Not gAutoLog Then Exit Sub ' no log setting

            gOnError = False

            Select Case Data(1)
                Case "WORKFLOW"
                    LogMessage("Action: Run Workflow [" & Data(2) & "]", LogMessageEnum.eNormal, gAutoLog)
                Case "PLUGIN"
                    LogMessage("Action: Run Plugin [" & Data(4) & "]", LogMessageEnum.eNormal, gAutoLog)
                Case "SCRIPT"
                    LogMessage("Action: Run Script", LogMessageEnum.eNormal, gAutoLog)

                Case "ABORT"
                    LogMessage("Action: Abort", LogMessageEnum.eNormal, gAutoLog)

                Case "ABORTTREE"
                    LogMessage("Action: Abort-Tree", LogMessageEnum.eNormal, gAutoLog)

                Case "STOP"
                    LogMessage("Action: Stop Daemon", LogMessageEnum.eNormal, gAutoLog)

                Case "STOPWORKFLOW"
                    LogMessage("Action: Stop Workflow", LogMessageEnum.eNormal, gAutoLog)

                Case "CONTINUE"
                    LogMessage("Action: Continue On Error", LogMessageEnum.eNormal, gAutoLog)
            End Select

            ' ABORT, ABORTTREE and CONTINUE log no post-action; every other action, including
            ' values not listed above, logs the post-action from Data(6).
            If (Data(1) <> "ABORT") And (Data(1) <> "ABORTTREE") And (Data(1) <> "CONTINUE") Then
                Select Case Data(6)
                    Case "RESUME"
                        LogMessage("Post-action: Resume", LogMessageEnum.eNormal, gAutoLog)
                    Case "ABORT"
                        LogMessage("Post-action: Abort", LogMessageEnum.eNormal, gAutoLog)
                    Case "ABORTALL"
                        LogMessage("Post-action: Abort-Tree", LogMessageEnum.eNormal, gAutoLog)
                    Case "DISABLE"
                        LogMessage("Post-action: Disable", LogMessageEnum.eNormal, gAutoLog)
                End Select
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in ErrorActionSetting: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    Friend Function SetUserVar(ByVal VarName As String, ByVal varData As String) As Boolean
        Try
            ' Strips one wrapping character from each end, e.g. "<Count>" becomes "Count"; a name
            ' under two characters throws and is reported through LogEvent.
            VarName = VarName.Substring(1, VarName.Length - 2)

            ' Local variables shadow shared ones: if the name exists locally, the shared entry of
            ' the same name is never updated.
            If IsLocalUserVar(VarName) Then ' workflow-only variable
                If (gVariables.Item(VarName).varReadOnly) Then
                    LogMessage(">>> ERROR: update of read-only variable <" & VarName & "> blocked!", LogMessageEnum.eError, True)
                    ' Exit Try jumps past the undefined-variable message straight to Return False.
                    Exit Try ' set to read only in itinerary...blocking ops
                Else
                    ' Concatenating "" turns a Nothing value into an empty string before storing.
                    gVariables.Item(VarName).varValue = varData & ""
                    Return True
                End If
            End If

            If IsSharedUserVar(VarName) Then ' universal variable
                If (gVariablesShared.Item(VarName).varReadOnly) Then
                    LogMessage(">>> ERROR: update of read-only variable <" & VarName & "> blocked!", LogMessageEnum.eError, True)
                    Exit Try ' set to read only in itinerary...blocking ops
                Else
                    gVariablesShared.Item(VarName).varValue = varData & ""
                    Return True
                End If
            End If

            LogMessage(">>> ERROR_SetUserVar: undefined variable: <" & VarName & ">", LogMessageEnum.eError, True)

        Catch ex As Exception
            LogEvent(">>> ERROR in SetUserVar: " & ex.Message, EventLogEntryType.Error)
        End Try

        Return False
    End Function

    Private Function IsValidCommand(ByVal strCommand As String) As Boolean
        Try
            Dim temp As String

            ' Existence is tested by lookup: any exception from Item, such as a missing key, means
            ' the command is not registered.
            temp = gPlugins.Item(strCommand).Command
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    Friend Function IsLocalUserVar(ByVal VarName As String) As Boolean
        Try
            Dim temp As String

            ' Same exception-based test as IsValidCommand, against the workflow-local variable
            ' store.
            temp = gVariables.Item(VarName).varValue
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    Friend Function IsSharedUserVar(ByVal VarName As String) As Boolean
        Try
            Dim temp As String

            ' Same test against the shared variable store, which SetUserVar consults only after
            ' the local one.
            temp = gVariablesShared.Item(VarName).varValue
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function


    Private Sub DoSelectCase(ByVal Data() As String, ByVal orgData() As String)
        Dim i As Integer
        Dim strData As String
        Dim bSelected As Boolean
        Dim bCase As Boolean

        Try
            ' Data(30) = "0" turns off case sensitivity; Data(1) is the selector value compared
            ' against every case.
            If Data(30) = "0" Then
                LogMessage("Case-sensitive match is OFF", LogMessageEnum.eNormal, gAutoLog)
            Else
                LogMessage("Case-sensitive match is ON", LogMessageEnum.eNormal, gAutoLog)
            End If

            ' Seven case slots at a stride of four from index 2: value, action, then two targets.
            ' For Case3 (i = 2) these are Data(10), Data(11), Data(12) and Data(13), with its
            ' script in orgData(36). Each matching slot runs, not just the first; empty values are
            ' skipped.
            For i = 0 To 6
                If Data(i * 4 + 2).Length > 0 Then
                    If Data(30) = "0" Then
                        strData = Data(1).ToUpper
                        bCase = (strData = Data(i * 4 + 2).ToUpper)
                    Else
                        strData = Data(1)
                        bCase = (strData = Data(i * 4 + 2))
                    End If

                    If bCase Then
                        LogMessage("SelectCase [" & Data(1) & "] [" & Data(i * 4 + 2) & "]", LogMessageEnum.eNormal, gAutoLog)
                        LogMessage("  -> Execute    : [Case" & (i + 1).ToString & "]", LogMessageEnum.eNormal, gAutoLog)
                        bSelected = True

                        ' The action field is "PLUGIN" or "SCRIPT" plus one optional abort-flag
                        ' character (length 7), or a 9-character workflow form; the flag is
                        ' applied before the action runs.
                        If Left(Data(i * 4 + 3), 6) = "PLUGIN" Then ' plugin
                            If Data(i * 4 + 3).Length = 7 Then
                                If Right(Data(i * 4 + 3), 1) = "1" Then
                                    gActiveWorkflow.AbortCommands = True
                                End If
                            End If
                            ' Unlike DoIfThenElse, options come first at orgData(i*4+4) and the
                            ' plugin name at orgData(i*4+5).
                            DoSetVarSub(orgData(i * 4 + 4), orgData(i * 4 + 5))
                        ElseIf Left(Data(i * 4 + 3), 6) = "SCRIPT" Then ' script
                            If Data(i * 4 + 3).Length = 7 Then
                                If Right(Data(i * 4 + 3), 1) = "1" Then
                                    gActiveWorkflow.AbortCommands = True
                                End If
                            End If
                            DoRunScript(orgData(34 + i))
                        Else  ' workflow
                            If Data(i * 4 + 3).Length = 9 Then
                                If Right(Data(i * 4 + 3), 1) = "1" Then
                                    gActiveWorkflow.AbortCommands = True
                                End If
                            End If
                            DoForkWorkflow(Data(i * 4 + 4), Data(i * 4 + 5))
                        End If
                    End If
                End If

                ' Tested after each slot, matched or not, so an abort raised by one case stops the
                ' later ones.
                If DaemonStopping() Then Exit For
            Next

            ' Case Else uses Data(31) for its action, Data(32)/Data(33) for its targets and
            ' orgData(41) for its script; it runs only when no slot matched and it is not
            ' "DISABLED".
            If Not bSelected AndAlso Data(31) <> "DISABLED" Then

                LogMessage("SelectCase [" & Data(1) & "]", LogMessageEnum.eNormal, gAutoLog)
                LogMessage("  -> Execute    : Case Else", LogMessageEnum.eNormal, gAutoLog)
                bSelected = True

                If Left(Data(31), 6) = "PLUGIN" Then
                    If Data(31).Length = 7 Then
                        If Right(Data(31), 1) = "1" Then
                            gActiveWorkflow.AbortCommands = True
                        End If
                    End If

                    DoSetVarSub(orgData(32), orgData(33))
                ElseIf Left(Data(31), 6) = "SCRIPT" Then
                    If Data(31).Length = 7 Then
                        If Right(Data(31), 1) = "1" Then
                            gActiveWorkflow.AbortCommands = True
                        End If
                    End If

                    DoRunScript(orgData(41))
                Else
                    If Data(31).Length = 9 Then
                        If Right(Data(31), 1) = "1" Then
                            gActiveWorkflow.AbortCommands = True
                        End If
                    End If

                    DoForkWorkflow(Data(32), Data(33))
                End If
            End If

            ' Reached only when nothing matched and Case Else is disabled.
            If Not bSelected Then
                LogMessage("SelectCase did not find a match for [" & Data(1) & "]", LogMessageEnum.eNormal, gAutoLog)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in SelectCase: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    Private Sub DoSetVarSub(ByVal strOptionsData As String, ByVal strPlugin As String)
        Try
            Dim Data(MAXDATA) As String
            Dim orgData(MAXDATA) As String
            Dim arrTemp() As String
            Dim i As Integer

            LogMessage("  -> Subroutine : " & strPlugin, LogMessageEnum.eNormal, gAutoLog)
            If gConfiguration.VerboseLogging Then LogMessage("...[Start." & strPlugin & "]", LogMessageEnum.eNormal, gAutoLog)

            ' Options are split on MASTER_SEP_6 with text (case-insensitive) comparison; each part
            ' loses its PWIDENT markers and is stored from index 1, leaving index 0 unused. More
            ' parts than MAXDATA throw into the Catch.
            arrTemp = Split(strOptionsData, MASTER_SEP_6, -1, CompareMethod.Text)
            For i = 0 To arrTemp.Length - 1
                orgData(i + 1) = Replace(arrTemp(i), PWIDENT, "")
                Data(i + 1) = CommandInterpreter(orgData(i + 1))
            Next

            ' The -1 first argument and both arrays go to RunCommandsSubSub; a False result is
            ' reported as an unknown or unregistered plugin.
            If RunCommandsSubSub(-1, strPlugin, Data, orgData) = False Then
                LogMessage(">>> ERROR: Plugin [" & strPlugin & "] is unknown or not registered!", LogMessageEnum.eSystemError, True)
            End If

            If gConfiguration.VerboseLogging Then LogMessage("...[End." & strPlugin & "]", LogMessageEnum.eNormal, gAutoLog)

        Catch ex As Exception
            LogMessage(">>> ERROR in DoSetVarSub [" & strPlugin & "]: " & ex.Message, LogMessageEnum.eError, True)
            ' On failure the current plugin name is cleared so later code does not see a stale
            ' value.
            gCommandPlugin = ""
        End Try
    End Sub


End Module
