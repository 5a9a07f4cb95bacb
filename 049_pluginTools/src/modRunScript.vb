''' <summary>
''' Runs a C# or VB.Net script by handing its source to the external runScript.exe helper through a
''' registry value, then waiting for the helper to exit. Data(4) picks the language: "C" takes the
''' source from Data(1), "VB" takes it from Data(5). In both cases Data(3) is passed on the command
''' line and Data(2) = "1" echoes the source to the log. The registry value name ends with this
''' instance's number. It is written before the helper starts and reset to an empty string in
''' Finally, so the script text exists only while the helper runs.
''' </summary>
Module modRunScript
    Friend Sub RunScript(ByVal Data() As String,
                         ByVal DataOrg() As String)

        Try
            ' An empty Data(3) would leave a gap in the helper's command line, so "0" is used
            ' instead, giving e.g. "-RunCSharp 0 " followed by the instance number.
            If Data(3) = "" Then Data(3) = "0"

            ' A Data(4) other than "C" or "VB", including an empty one, matches no case, so
            ' nothing is logged or run.
            Select Case Data(4)
                Case "C"
                    LogMessage("-- Executing C# code...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Try
                        If Data(2) = "1" Then
                            LogMessage(Replace(Data(1), MASTER_SEP_9, vbCrLf), LogMessageEnum.eNormal, (gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If
                        LogMessage(" • compiling/executing code ...", LogMessageEnum.eNormal, (gSettingsRuntime.Rows(0).Item("AutoLog")))
                        ' MASTER_SEP_9 markers become CR/LF before storing, so the stored code is
                        ' multi-line; the instance suffix on the value name keeps parallel
                        ' instances from sharing one value.
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0).Item("Instance").ToString, Replace(Data(1), MASTER_SEP_9, vbCrLf))
                        My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\Tools").Flush() ' stored now: runScript.exe reads it from its own process
                        ' The last argument is the same instance number used as the suffix of the
                        ' ScriptData value written above.
                        Dim rProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(Application.StartupPath & "\Tools\runScript.exe", "-RunCSharp " & Data(3) & " " & gSettings.Rows(0).Item("Instance").ToString)
                        ' Blocking here means the Finally below clears the registry only after the
                        ' helper has finished with the code.
                        rProcess.WaitForExit()
                        ' Any non-zero exit code is logged as an error.
                        Select Case rProcess.ExitCode
                            Case 0
                            Case Else
                                LogMessage(">>> ERROR in runScript", LogMessageEnum.eError, True)
                        End Select
                        rProcess.Dispose()
                    Catch e As Exception
                        LogMessage(">>> ERROR in " & gCommandName & ": " & e.Message, LogMessageEnum.eError, True)
                    Finally
                        ' Being in Finally, the reset happens on a zero exit, a non-zero exit and
                        ' an exception alike, so no old code stays under this instance's value.
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0).Item("Instance").ToString, "")
                    End Try
                ' Same sequence as the C branch, except the source comes from Data(5) and the
                ' helper gets the -RunVB switch.
                Case "VB"
                    LogMessage("-- Executing VB.Net code...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Try
                        If Data(2) = "1" Then
                            LogMessage(Replace(Data(5), MASTER_SEP_9, vbCrLf), LogMessageEnum.eNormal, (gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If
                        LogMessage(" • compiling/executing code ...", LogMessageEnum.eNormal, (gSettingsRuntime.Rows(0).Item("AutoLog")))
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0).Item("Instance").ToString, Replace(Data(5), MASTER_SEP_9, vbCrLf))
                        My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\Tools").Flush() ' stored now: runScript.exe reads it from its own process
                        Dim rProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(Application.StartupPath & "\Tools\runScript.exe", "-RunVB " & Data(3) & " " & gSettings.Rows(0).Item("Instance").ToString)
                        rProcess.WaitForExit()
                        Select Case rProcess.ExitCode
                            Case 0
                            Case Else
                                LogMessage(">>> ERROR in runScript", LogMessageEnum.eError, True)
                        End Select
                        rProcess.Dispose()
                    Catch e As Exception
                        LogMessage(">>> ERROR in " & gCommandName & ": " & e.Message, LogMessageEnum.eError, True)
                    Finally
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0).Item("Instance").ToString, "")
                    End Try
            End Select
        Catch e As Exception
            ' Catches failures outside the branch handlers, such as a Data array too short to hold
            ' index 3 or 4.
            LogMessage(">>> ERROR in " & gCommandName & ": " & e.Message, LogMessageEnum.eError, True)
        End Try


    End Sub

End Module
