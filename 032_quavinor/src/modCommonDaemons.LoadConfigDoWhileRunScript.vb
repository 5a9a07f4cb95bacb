' Handles four workflow commands: reloading the configuration, looping while a condition holds,
' running a packed script, and testing one condition. DoLoadConfig clears gRunning, waits for
' gStopped, reloads through ConfigurationLoad and restarts the main event loop. DoDoWhile re-tests
' its condition through CommandInterpreter and ExecuteOperator on every pass and, while it holds,
' forks a workflow, sets a variable or passes a packed script to DoRunScript. DoRunScript unpacks
' that script into its own clsWorkflow and steps through it with GetNextCommand, handing each
' command to RunCommandsSubSub. DoDoWhile and DoRunScript both stop once the shared gRunning flag
' turns false.
Imports System.Text.RegularExpressions

Partial Module modCommonDaemons

    ' Added 22 Oct 2020

#Region "Execute Commands"

    ''' <summary>
    ''' A missing file only logs a warning, and gInifile keeps its old value; gInifile changes only
    ''' once the file is found.
    ''' </summary>
    Private Sub DoLoadConfig(ByVal ConfigFile As String)
        Try
            If Not FileExists((ConfigFile)) Then
                LogMessage(">>> WARNING in LoadConfig: Configuration-file [" & ConfigFile & "] not found!", LogMessageEnum.eWarning, gAutoLog)
            Else
                gInifile = ConfigFile
                LogMessage("Loading configuration-file [" & ConfigFile & "]", LogMessageEnum.eNormal, gAutoLog)

                ' Added 22 Oct 2020
                gRunning = False
                ' The wait has no timeout, so the reload goes ahead only after gStopped turns
                ' true; it checks every 250 ms.
                Do While Not gStopped
                    MainSleep(250)
                Loop

                LogMessage(">>> Loading configuration.....", LogMessageEnum.eSystemNormal, gAutoLog)
                Call ConfigurationLoad(gInifile, False, dInstance)

                ' Restart EventLoop
                RunMainEventLoop(True)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in LoadConfig: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Besides the fields listed below, Data(3) is passed as ExecuteOperator's fourth argument,
    ''' Data(4) is the right operand and Data(5) the workflow to fork; Data(6) = "0" uppercases both
    ''' operands.
    ''' </summary>
    Private Sub DoDoWhile(ByVal Data() As String)
        '   Data(1) = what
        '   Data(2) = operator

        '   Data(6) = try lower 
        '   Data(7) = negate
        '   Data(8) = true_what
        '   Data(9) = true_var
        '   Data(10) = true_rsEOF
        '   Data(11) = true_pluginname
        '   Data(12) = true_data

        Dim result As Boolean
        Dim what As String
        Dim operator2 As String
        Dim sMessage As String

        Dim bIsTrue As Boolean ' added 22 Aug 2020
        Dim ThisWorkflow As clsWorkflow ' added 22 Aug 2020

        Try
            result = False
            what = ""
            operator2 = ""

            ThisWorkflow = gActiveWorkflow ' added 22 Aug 2020
            result = True
            ' result starts as True, so the condition is always tested at least once, even though
            ' the test sits inside the loop.
            Do While result And gRunning

                ' Operands are run through CommandInterpreter again on each pass, so a variable
                ' changed by the loop body is seen by the next test.
                what = CommandInterpreter(Data(1))
                operator2 = CommandInterpreter(Data(4))

                If Data(6) = "0" Then
                    what = what.ToUpper
                    operator2 = operator2.ToUpper
                End If

                Dim sLhs_value As String = Data(2)
                Select Case sLhs_value
                    ' These operators use only the left operand; clearing operator2 also makes the
                    ' log messages below use the format without a right operand.
                    Case "FileExists", "DirectoryExists", "ProcesRunning",
                        "IsEven", "IsOdd", "WindowExists", "ServiceRunning",
                        "Ping", "RDPloginOK", "IsNumeric"
                        operator2 = ""
                End Select

                result = ExecuteOperator(Data(2), what, operator2, Data(3))
                ' Data(7) = "1" negates the test, turning the loop into a loop-until.
                If Data(7) = "1" Then result = Not result
                If result Then
                    ' bIsTrue records that the body ran at least once, so the "Result is False"
                    ' message after the loop is written only when the first test failed.
                    bIsTrue = True ' added 22 Aug 2020
                    If Data(8) = "WORKFLOW" Then
                        sMessage = "Running Workflow (" & Data(5) & ") while "
                        If Data(7) = "1" Then sMessage = sMessage & "NOT "
                        If operator2 <> "" Then
                            sMessage = sMessage & "[" & what & "] {" & Data(2) & "} [" & operator2 & "]"
                        Else
                            Select Case Data(2)
                                Case "RDPloginOK"
                                    ' what must hold at least three ¦-separated fields; the log
                                    ' shows field 2 @ field 1, and fewer fields raise an index
                                    ' error that ends the loop through the Catch.
                                    sMessage = sMessage & "{" & Data(2) & "} [" & what.Split("¦")(2) & "@" & what.Split("¦")(1) & "]"
                                Case "ADvalidUser"
                                    ' The pattern keeps everything but the last character: for
                                    ' "abcd" the group captures "abc" and the final .+ takes "d",
                                    ' giving "abc"; inputs shorter than three characters become
                                    ' empty.
                                    sMessage = sMessage & "{" & Data(2) & "} " & Regex.Replace(what, "(.+?.+)?.+", "$1")
                                Case Else
                                    sMessage = sMessage & "{" & Data(2) & "} [" & what & "]"
                            End Select
                        End If
                        LogMessage(sMessage, LogMessageEnum.eNormal, gAutoLog)

                        ' Data(6) is passed on unchanged, the same field that controls uppercasing
                        ' above.
                        Call DoForkWorkflow(Data(5), Data(6))

                    ElseIf Data(8) = "PLUGIN" Then
                        sMessage = "Running Plugin (" & Data(11) & ") while "
                        If Data(7) = "1" Then sMessage = sMessage & "NOT "
                        If operator2 <> "" Then
                            sMessage = sMessage & "[" & what & "] {" & Data(2) & "} [" & operator2 & "]"
                        Else
                            Select Case Data(2)
                                Case "RDPloginOK"
                                    sMessage = sMessage & "{" & Data(2) & "} [" & what.Split("¦")(2) & "@" & what.Split("¦")(1) & "]"
                                Case Else
                                    sMessage = sMessage & "{" & Data(2) & "} [" & what & "]"
                            End Select
                        End If
                        LogMessage(sMessage, LogMessageEnum.eNormal, gAutoLog)
                        ' This branch does not call the plugin here; it stores the plugin name
                        ' from Data(11) into the variable named by Data(9).
                        DoSetVarSub(Data(9), Data(11))

                    ElseIf Data(8) = "SCRIPT" Then ' Changed from SUBROUTINE to SCRIPT
                        sMessage = "Running Script while "
                        If Data(7) = "1" Then sMessage = sMessage & "NOT "
                        If operator2 <> "" Then
                            sMessage = sMessage & "[" & what & "] {" & Data(2) & "} [" & operator2 & "]"
                        Else
                            Select Case Data(2)
                                Case "RDPloginOK"
                                    sMessage = sMessage & "{" & Data(2) & "} [" & what.Split("¦")(2) & "@" & what.Split("¦")(1) & "]"
                                Case Else
                                    sMessage = sMessage & "{" & Data(2) & "} [" & what & "]"
                            End Select
                        End If

                        LogMessage(sMessage, LogMessageEnum.eNormal, gAutoLog)
                        ' Data(12) carries the whole packed script in the layout that DoRunScript
                        ' unpacks.
                        DoRunScript(Data(12))

                    End If
                End If
                ' ThisWorkflow was captured before the loop, so the abort check looks at the
                ' workflow that started the loop even if the body changes gActiveWorkflow.
                If ThisWorkflow.AbortCommands Or Not gRunning Or gAbort Then Exit Do

                ' With rsEOF and Data(10) = "1", the recordset named by what moves one row per
                ' pass, so the loop walks the records until the test ends it; what may be
                ' uppercased first when Data(6) = "0".
                If Data(2) = "rsEOF" And Data(10) = "1" Then
                    gDatabase(what).MoveNext
                End If

                CheckFlushBuffer()
            Loop

            ' This is also reached when the first test failed or gRunning was already false, since
            ' bIsTrue is set only inside a passing iteration.
            If bIsTrue = False Then
                sMessage = "Result is False: "
                If Data(7) = "1" Then sMessage = sMessage & "NOT "
                If operator2 <> "" Then
                    sMessage = sMessage & "[" & what & "] {" & Data(2) & "} [" & operator2 & "]"
                Else
                    Select Case Data(2)
                        Case "RDPloginOK"
                            sMessage = sMessage & "{" & Data(2) & "} [" & what.Split("¦")(2) & "@" & what.Split("¦")(1) & "]"
                        Case Else
                            sMessage = sMessage & "{" & Data(2) & "} [" & what & "]"
                    End Select
                End If
                LogMessage(sMessage, LogMessageEnum.eNormal, gAutoLog)

            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in DoWhile: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' setupData is split on MASTER_SEP_L: field 1 holds the connections, field 3 the commands
    ''' split on MASTER_SEP_H, and field 4 the comments split on MASTER_SEP_I. Each command is split
    ''' again on MASTER_SEP_G into command, data, label, tooltip and iTag.
    ''' </summary>
    Private Sub DoRunScript(ByVal setupData As String)
        ' Build array starting from CommandIndex
        Dim ActualLine As Integer
        Dim Command As String
        Dim aData() As String
        Dim Dta() As String

        Try
            ' A fresh clsWorkflow keeps the script's command list and position apart from
            ' gActiveWorkflow.
            Dim dummyWorkflow As New clsWorkflow
            Dim ThisWorkflow As clsWorkflow = dummyWorkflow

            ' Copied from DoForkWorkflow

            Command = ""

            ThisWorkflow.WorkflowConnections = Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(1)
            ' The arrays get one slot more than the upper bound, because commands are stored from
            ' index 1 and slot 0 stays unused.
            ReDim ThisWorkflow.Commands(UBound(Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)) + 1)
            ReDim ThisWorkflow.Comments(UBound(Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(4), MASTER_SEP_I, -1, CompareMethod.Text)) + 1)

            ' Load the Connections and Commands
            For CommandIndex = 0 To Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text).Count - 2
                ' Empty segments are skipped without being counted, but the next command still
                ' lands at its own CommandIndex + 1 slot.
                If Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(CommandIndex) <> "" Then
                    ThisWorkflow.Commands(CommandIndex + 1).Command = Split(Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(CommandIndex), MASTER_SEP_G, -1, CompareMethod.Text)(0)
                    ' MASTER_SEP_J is turned into MASTER_SEP_5, the separator used later to split
                    ' a command's data into fields.
                    ThisWorkflow.Commands(CommandIndex + 1).Data = Replace(Split(Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(CommandIndex), MASTER_SEP_G, -1, CompareMethod.Text)(1), MASTER_SEP_J, MASTER_SEP_5)
                    ThisWorkflow.Commands(CommandIndex + 1).Label = Split(Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(CommandIndex), MASTER_SEP_G, -1, CompareMethod.Text)(2)
                    ThisWorkflow.Commands(CommandIndex + 1).Tooltip = Split(Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(CommandIndex), MASTER_SEP_G, -1, CompareMethod.Text)(3)
                    ' A non-numeric iTag makes Short.Parse throw, which ends the whole script
                    ' through the Catch.
                    ThisWorkflow.Commands(CommandIndex + 1).iTag = Short.Parse(Split(Split(Split(setupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(CommandIndex), MASTER_SEP_G, -1, CompareMethod.Text)(4))
                    ' UpperIndex keeps the largest iTag seen.
                    If ThisWorkflow.Commands(CommandIndex + 1).iTag > ThisWorkflow.UpperIndex Then
                        ThisWorkflow.UpperIndex = ThisWorkflow.Commands(CommandIndex + 1).iTag
                    End If
                    ThisWorkflow.CommandsCounter += 1
                End If
            Next

            ' Added 6 May 2023
            ThisWorkflow.CommandIndex = GetNextCommand(bLastCondition, ThisWorkflow)
            If ThisWorkflow.CommandIndex = -1 Then
                LogMessage(">>> WARNING: script!", LogMessageEnum.eWarning, gAutoLog)
                Exit Sub
            End If


            Do While ThisWorkflow.CommandIndex <> -1
                ActualLine = -1
                ' Commands are found by iTag, not by array position, with a linear search; an iTag
                ' with no match leaves ActualLine at -1 and the step is skipped.
                For t = 1 To ThisWorkflow.CommandsCounter
                    If ThisWorkflow.Commands(t).iTag = ThisWorkflow.CommandIndex Then
                        ActualLine = t
                        Exit For
                    End If
                Next

                If ActualLine <> -1 Then
                    Command = ThisWorkflow.Commands(ActualLine).Command
                    ' A label starting with "!" skips the command. An empty label makes Substring
                    ' throw, which ends the script through the Catch.
                    If Not (ThisWorkflow.Commands(ActualLine).Label.Substring(0, 1) = "!") Then
                        If ThisWorkflow.Commands(ActualLine).Data = "" Then
                            LogMessage(">>> WARNING: Command [" & Command & "] has not been configured!", LogMessageEnum.eWarning, gAutoLog)
                        ElseIf Not IsValidCommand(Command) Then
                            LogMessage(">>> ERROR: Command [" & Command & "] is unknown!", LogMessageEnum.eError, True)
                        Else
                            ' The leading separator makes element 0 empty, so fields start at
                            ' index 1 as in the Data(1)… layout the handlers expect. PWIDENT is
                            ' removed before splitting.
                            Dim tmpData As String = MASTER_SEP_5 & ThisWorkflow.Commands(ActualLine).Data
                            aData = Split(Replace(tmpData, PWIDENT, ""), MASTER_SEP_5, -1, CompareMethod.Text)
                            ' aData keeps the raw fields, while Dta holds the same fields after
                            ' CommandInterpreter has expanded them.
                            Dta = Split(CommandInterpreter(Replace(tmpData, PWIDENT, "")), MASTER_SEP_5, -1, CompareMethod.Text)

                            ' Both arrays grow to MAXDATA so a handler can read any field up to
                            ' MAXDATA without a range error. Added slots are Nothing.
                            ReDim Preserve aData(MAXDATA)
                            ReDim Preserve Dta(MAXDATA)

                            Dim Lbl As String = "]"
                            If gConfiguration.ShowCommandIdentifier Then Lbl = "." & ThisWorkflow.Commands(ActualLine).iTag.ToString & "]"

                            LogMessage("  -> Subroutine : " & Command, LogMessageEnum.eNormal, gAutoLog)
                            If gConfiguration.VerboseLogging Then LogMessage("...[Start." & Command & Lbl, LogMessageEnum.eNormal, gAutoLog)
                            ' The first argument is -1 here; a False return is logged as an
                            ' unknown or unregistered plugin.
                            If Not RunCommandsSubSub(-1, Command, Dta, aData) Then LogMessage(">>> ERROR: Plugin [" & Command & "] is unknown or not registered!", LogMessageEnum.eSystemError, True)
                            If gConfiguration.VerboseLogging Then LogMessage("...[End." & Command & Lbl, LogMessageEnum.eNormal, gAutoLog)

                            ' The error action runs only when both the script's OnError and the
                            ' global gOnError are set.
                            If ThisWorkflow.OnError And gOnError Then
                                If gConfiguration.VerboseLogging Then
                                    LogMessage("[Start.ErrorAction]", LogMessageEnum.eNormal, gAutoLog)
                                End If

                                ' The error command's data is built the same way, but PWIDENT is
                                ' not removed here.
                                tmpData = MASTER_SEP_5 & ThisWorkflow.Commands(ThisWorkflow.OnErrorCommandIndex).Data

                                aData = Split(tmpData, MASTER_SEP_5, -1, CompareMethod.Text)
                                Dta = Split(CommandInterpreter(tmpData), MASTER_SEP_5, -1, CompareMethod.Text)
                                ReDim Preserve aData(MAXDATA)
                                ReDim Preserve Dta(MAXDATA)

                                Call DoOnError(Dta, aData)
                                If gConfiguration.VerboseLogging Then LogMessage("[End.ErrorAction]", LogMessageEnum.eNormal, gAutoLog)
                            End If

                            ' bMonitorPing is set after every command that actually ran.
                            bMonitorPing = True
                            ' This is checked after each executed command, so a stop takes effect
                            ' before the next one is chosen.
                            If Not gRunning Then Exit Do
                        End If
                    End If
                End If
                ThisWorkflow.CommandIndex = GetNextCommand(bLastCondition, ThisWorkflow)
            Loop

        Catch ex As Exception
            LogMessage(">>> ERROR in DoRunScript: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Data(1) is the left operand, Data(2) the operator, Data(3) the right operand, Data(4) is
    ''' passed to ExecuteOperator ("0" uppercases), and Data(5) = "1" shortens the log. Unlike
    ''' DoDoWhile, operands are not run through CommandInterpreter here, and any exception returns
    ''' False.
    ''' </summary>
    Private Function DoOnCondition(ByVal Data() As String, Optional ByVal bSilent As Boolean = False) As Boolean
        Dim result As Boolean
        Dim what As String
        Dim operator2 As String
        Try
            result = False
            what = Data(1)
            operator2 = Data(3)
            Dim sLhs_value As String = Data(2)
            Select Case sLhs_value
                Case "FileExists", "DirectoryExists", "ProcesRunning",
                    "IsEven", "IsOdd", "WindowExists", "ServiceRunning",
                    "Ping", "IsNumeric", "WebUrlExists",
                    "DatabaseReachable", "AwsGlacierJobCompleted"
                    ' This list differs from DoDoWhile's: it adds WebUrlExists, DatabaseReachable
                    ' and AwsGlacierJobCompleted and leaves out RDPloginOK.
                    operator2 = ""
            End Select


            Select Case Data(2)
                Case "DatabaseReachable", "AwsGlacierJobCompleted"
                    ' Forcing "1" stops these operands from being uppercased. Because arrays are
                    ' passed by reference, the caller's Data(4) changes too.
                    Data(4) = "1"
            End Select

            If Data(4) = "0" Then
                what = what.ToUpper
                operator2 = operator2.ToUpper
            End If

            result = ExecuteOperator(Data(2), what, operator2, Data(4))

            ' A non-empty operator2 means a two-operand test, so the log shows both sides.
            ' Otherwise the format depends on the operator.
            If operator2 <> "" Then
                If Not bSilent Then
                    If Data(5) = "1" Then
                        LogMessage("• OnCondition result is " & result.ToString, LogMessageEnum.eNormal, gAutoLog)
                    Else
                        LogMessage("• OnCondition result is " & result.ToString & " : " & Data(1) & " {" & Data(2) & "} " & Data(3), LogMessageEnum.eNormal, gAutoLog)
                    End If
                End If
            Else
                Select Case Data(2)
                    Case "RDPloginOK"
                        If Not bSilent Then
                            If Data(5) = "1" Then
                                LogMessage("• OnCondition result is " & result.ToString, LogMessageEnum.eNormal, gAutoLog)
                            Else
                                ' The same ¦ layout as in DoDoWhile: field 2 @ field 1 is logged,
                                ' and fewer than three fields lead to the Catch and a False
                                ' result.
                                LogMessage("• OnCondition result is " & result.ToString & " : {" & Data(2) & "} " & Data(1).Split("¦")(2) & "@" & Data(1).Split("¦")(1), LogMessageEnum.eNormal, gAutoLog)
                            End If
                        End If
                    Case "ADvalidUser"
                        If Not bSilent Then
                            If Data(5) = "1" Then
                                LogMessage("• OnCondition result is " & result.ToString, LogMessageEnum.eNormal, gAutoLog)
                            Else
                                ' The same regex as in DoDoWhile: the logged operand loses its
                                ' last character.
                                If Not bSilent Then LogMessage("• OnCondition result is " & result.ToString & " : {" & Data(2) & "} " & Regex.Replace(Data(1), "(.+?.+)?.+", "$1"), LogMessageEnum.eNormal, gAutoLog)
                            End If
                        End If
                    Case Else
                        If Not bSilent Then
                            If Data(5) = "1" Then
                                LogMessage("• OnCondition result is " & result.ToString, LogMessageEnum.eNormal, gAutoLog)
                            Else
                                LogMessage("• OnCondition result is " & result.ToString & " : {" & Data(2) & "} " & Data(1), LogMessageEnum.eNormal, gAutoLog)
                            End If
                        End If
                End Select
            End If
            DoOnCondition = result
        Catch ex As Exception
            LogMessage(">>> ERROR in OnCondition: " & ex.Message, LogMessageEnum.eError, True)
            DoOnCondition = False
        End Try
    End Function

#End Region


End Module
