''' <summary>
''' Runs VB.Net source from Data(1) through runScript.exe, using the same registry handoff as the VB
''' branch of RunScript. It also accepts MASTER_SEP_6 as a line separator, and its Try and Finally
''' wrap the whole routine.
''' </summary>
Module modRunVBDotNetCode
    Friend Sub RunRunVBDotNetCode(ByVal Data() As String,
                                  ByVal DataOrg() As String)

        Try
            If Data(3) = "" Then Data(3) = "0"
            ' MASTER_SEP_6 is first mapped to MASTER_SEP_9, so the single Replace used for logging
            ' and storing turns either separator into CR/LF.
            If Data(1).Contains(MASTER_SEP_6) Then Data(1) = Replace(Data(1), MASTER_SEP_6, MASTER_SEP_9)

            LogMessage("-- Executing VB.Net code...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(2) = "1" Then
                LogMessage(Replace(Data(1), MASTER_SEP_9, vbCrLf), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If
            LogMessage(" • compiling/executing code ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0).Item("Instance").ToString, Replace(Data(1), MASTER_SEP_9, vbCrLf))
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\Tools").Flush() ' stored now: runScript.exe reads it from its own process
            Dim rProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(Application.StartupPath & "\Tools\runScript.exe", "-RunVB " & Data(3) & " " & gSettings.Rows(0).Item("Instance").ToString)
            rProcess.WaitForExit()
            ' A zero exit code is taken as success; any other value only logs an error and does
            ' not raise one.
            Select Case rProcess.ExitCode
                Case 0
                Case Else
                    LogMessage(">>> ERROR in runScript", LogMessageEnum.eError, True)
            End Select
            rProcess.Dispose()

        Catch e As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & e.Message, LogMessageEnum.eError, True)
        Finally
            ' Because this Finally covers the whole routine, the value is reset even when a
            ' failure happens before the helper is started.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0).Item("Instance").ToString, "")
        End Try

    End Sub


End Module
