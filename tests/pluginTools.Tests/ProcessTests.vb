Imports System.IO
Imports Xunit

''' <summary>KillProcess, Curl and PsExec on processes and programs of this machine.</summary>
Public Class ProcessTests

    ''' <summary>
    ''' A sleeping process under a name of its own, so that no other process matches. A thread waits on it, so
    ''' that once killed it is reaped at once and no longer listed (the plugin waits for that).
    ''' </summary>
    Private Shared Function StartSleeper(dir As String, name As String) As Process
        Dim exe As String = Path.Combine(dir, name)
        File.Copy("/bin/sleep", exe, True)
        Run("chmod", "+x """ & exe & """")
        Dim p As Process = Process.Start(New ProcessStartInfo(exe, "120") With {.UseShellExecute = False})
        Dim t As New Threading.Thread(Sub() p.WaitForExit()) With {.IsBackground = True}
        t.Start()
        Return p
    End Function

    <Fact>
    Public Sub KillProcessByIdAndByNameHonouringTheAge()
        Dim dir As String = NewDir("kill")
        Dim byId As Process = StartSleeper(dir, "ptkillid"), byName As Process = StartSleeper(dir, "ptkillname")
        Try
            Using plugin As pluginTools.comClass = NewPlugin("KillProcess")
                ' younger than 5 minutes: left running
                pluginTools.modKillProcess.RunKillProcess(Data("^ptkillname$", "5"), Nothing)
                Assert.False(byName.HasExited)
                pluginTools.modKillProcess.RunKillProcess(Data("^ptkillname$", "0"), Nothing)
                Assert.True(byName.WaitForExit(5000))
                pluginTools.modKillProcess.RunKillProcess(Data(byId.Id.ToString(), "0"), Nothing)
                Assert.True(byId.WaitForExit(5000))
                Assert.False(plugin.RunError, ErrorMessage(plugin))
                Assert.Contains("Killed process ptkillid (" & byId.Id & ")", WorkflowLog())
                ' an age that is no number is an error
                pluginTools.modKillProcess.RunKillProcess(Data("^ptkill", "soon"), Nothing)
                Assert.True(plugin.RunError)
            End Using
        Finally
            If Not byId.HasExited Then byId.Kill()
            If Not byName.HasExited Then byName.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub CurlOutputThroughRegexToVariableAndFile()
        Dim dir As String = NewDir("curl")
        File.WriteAllText(Path.Combine(dir, "answer.txt"), "status=OK" & vbLf & "id=4711" & vbLf)
        Using plugin As pluginTools.comClass = NewPlugin("Curl")
            Dim args As String() = Data("/usr/bin/curl", "20", "1", "-s file://" & Path.Combine(dir, "answer.txt"), "0", "0",
                                        "^status=(\w+)id=(\d+)$", "$2", "<id>", "^status=([A-Z]+).*$", "$1", Path.Combine(dir, "status.txt"), "0", "0", "", "UTF8")
            pluginTools.modCurl.RunCurl(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("4711", Variable(plugin, "<id>"))
            Assert.Equal("OK", File.ReadAllText(Path.Combine(dir, "status.txt")))
            ' a failing transfer with the exit code checked: an error, and stderr kept in a variable
            args = Data("/usr/bin/curl", "20", "1", "-sS file://" & Path.Combine(dir, "missing.txt"), "0", "0", "", "", "", "", "", "", "0", "1", "<err>", "")
            pluginTools.modCurl.RunCurl(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("exitcode=37", ErrorMessage(plugin))
            Assert.Contains("missing.txt", Variable(plugin, "<err>"))
        End Using
    End Sub

    ''' <summary>PsExec's part is played by a script the test writes: it keeps its arguments and ends with exit code 3.</summary>
    <Fact>
    Public Sub PsExecBuildsTheCommandLineAndChecksTheExitCode()
        Dim dir As String = NewDir("psexec")
        Dim psexec As String = Path.Combine(dir, "psexec")
        File.WriteAllText(psexec, "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > """ & Path.Combine(dir, "args.txt") & """" & vbLf & "exit 3" & vbLf)
        Run("chmod", "+x """ & psexec & """")
        Using plugin As pluginTools.comClass = NewPlugin("PsExec")
            Dim args As String() = Data("srv1" & pluginTools.modEncryption.MASTER_SEP_9 & "srv2", "cmd", "/c dir", psexec, "admin", "pw", "C:\work", "", "0", "1", "",
                                        "ELEVATED", "High", "0", "1", "", "", "", "30")
            pluginTools.modPSEXEC.RunPSEXEC(args, args)
            ' the log shows the command line with the password masked; PsExec itself gets the password
            Assert.Contains("commandline: \\srv1,\\srv2 -u admin -p {password} -h -w C:\work -d -high cmd /c dir", WorkflowLog())
            Assert.Contains("-u admin -p pw -h", File.ReadAllText(Path.Combine(dir, "args.txt")))
            Assert.True(plugin.RunError)
            Assert.Contains("exitcode=3", ErrorMessage(plugin))
            ' no PsExec program: refused
            pluginTools.modCommon.gSettingsRuntime.Rows(0)("ErrorMessage") = ""
            pluginTools.modPSEXEC.RunPSEXEC(Data("srv1", "cmd", "", Path.Combine(dir, "none.exe"), "", "", "", "", "0", "0", "", "", "", "0", "0", "", "", "", ""), args)
            Assert.Contains("PsExec executable not found", ErrorMessage(plugin))
        End Using
    End Sub
End Class
