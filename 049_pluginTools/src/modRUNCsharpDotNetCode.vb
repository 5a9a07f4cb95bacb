Module modRUNCsharpDotNetCode

    Friend Sub RunRunCSharpDotNetCode(ByVal Data() As String, ByVal DataOrg() As String)
        '--------------------------------------------------------------------------------
        '   Modified:   3/2/2011
        '--------------------------------------------------------------------------------
    
        Try
            '*** Icon
            If Data(3) = "" Then Data(3) = "0"

			'*** Cleanup: if '|' exists, then assume that we must replace it with '¿'
			If Data(1).Contains(MASTER_SEP_6) = True Then Data(1) = Replace(Data(1), MASTER_SEP_6, MASTER_SEP_9)

            LogMessage("-- Executing CSharp.Net code...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            '*** Only show code when running in debug mode
            If Data(2) = "1" Then LogMessage(Replace(Data(1), MASTER_SEP_9, vbNewLine), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            '*** Execute code
            LogMessage(" • compiling/executing code ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' The script text reaches runScript.exe through the registry, in a value named per
            ' instance so concurrent instances keep separate values; writing under HKLM needs
            ' administrative rights.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0)("Instance").ToString(), Replace(Data(1), MASTER_SEP_9, vbNewLine))
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\Tools").Flush() ' stored now: runScript.exe reads it from its own process
            ' Data(3) is the icon argument, "0" when left blank.
            Dim prc = Process.Start(Application.StartupPath & "\Tools\runScript.exe", "-RunCSharp " & Data(3) & " " & gSettings.Rows(0)("Instance").ToString())
            ' Waits with no timeout, so the step blocks until runScript.exe exits.
            prc.WaitForExit()
            Dim lRes As Integer = prc.ExitCode
            ' Any non-zero exit code is logged as an error.
            If lRes = 0 Then
                '*** OK, do nothing
            Else
                LogMessage(">>> ERROR in runScript", LogMessageEnum.eError, True)
            End If
            prc.Dispose()

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Runs even after a failure, so the script text does not stay in the registry.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ScriptData" & gSettings.Rows(0)("Instance").ToString(), "")
        End Try

	End Sub

End Module
