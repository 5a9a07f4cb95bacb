Imports System.IO
Imports Xunit

''' <summary>
''' REXEC, RSH and RCP through their run modules against rexecd and rshd on 127.0.0.1
''' (.ci/services.d/pluginIPtools.sh): account ipt053, whose .rhosts trusts root on localhost.
''' </summary>
Public Class RemoteTests

    Private Const User As String = "ipt053", Password As String = "ipt053pw"

    <Fact>
    Public Sub RexecRunsTheCommandAndSavesBothOutputs()
        Using plugin As pluginIPtools.comClass = NewPlugin("REXEC")
            Dim args As String() = Data(RexecServer, "20", User, Password, "echo out-$(whoami); echo err-line 1>&2", "<Out>", "<Err>", "0", "fwNone", "", "", "", "", "1", "1")
            pluginIPtools.modREXEC.RunREXEC(args, args)
            ' each stderr line is logged as an error
            Assert.Equal(">>> ERROR: err-line", ErrorMessage(plugin))
            Assert.Equal("out-ipt053" & vbCrLf, Variable(plugin, "<Out>"))
            Assert.Equal("err-line" & vbCrLf, Variable(plugin, "<Err>"))
        End Using
    End Sub

    <Fact>
    Public Sub RexecWithAWrongPasswordIsAnError()
        Using plugin As pluginIPtools.comClass = NewPlugin("REXEC")
            Dim args As String() = Data(RexecServer, "20", User, "wrong", "echo x", "<Out>", "<Err>", "0", "fwNone", "", "", "", "", "1", "1")
            pluginIPtools.modREXEC.RunREXEC(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in REXEC", ErrorMessage(plugin))
            Assert.Null(Variable(plugin, "<Out>"))
        End Using
    End Sub

    <Fact>
    Public Sub RshRunsAsTheTrustedUserWithStderrOff()
        Using plugin As pluginIPtools.comClass = NewPlugin("RSH")
            Dim args As String() = Data(RshServer, "20", User, "", "whoami", "<Out>", "<Err>", "0", "fwNone", "", "", "", "", "1", "0")
            pluginIPtools.modRSH.RunRSH(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("ipt053" & vbCrLf, Variable(plugin, "<Out>"))
            Assert.Null(Variable(plugin, "<Err>"))
            ' a second run saves only its own output
            pluginIPtools.modRSH.RunRSH(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("ipt053" & vbCrLf, Variable(plugin, "<Out>"))
            Assert.Null(Variable(plugin, "<Err>"))
        End Using
    End Sub

    <Fact>
    Public Sub RshAsAnUntrustedUserIsRefused()
        Using plugin As pluginIPtools.comClass = NewPlugin("RSH")
            Dim args As String() = Data(RshServer, "20", "daemon", "", "whoami", "<Out>", "<Err>", "0", "fwNone", "", "", "", "", "1", "1")
            pluginIPtools.modRSH.RunRSH(args, args)
            Assert.True(plugin.RunError)
            Assert.Null(Variable(plugin, "<Out>"))
        End Using
    End Sub

    <Fact>
    Public Sub RcpGetsThroughRexecAndPutsThroughRsh()
        Dim dir As String = NewDir("rcp")
        Dim remoteDir As String = Path.Combine(Work, "rcp-remote")
        Directory.CreateDirectory(remoteDir)
        Dim chmod = Process.Start("chmod", "0777 " & remoteDir) : chmod.WaitForExit()
        File.WriteAllText(Path.Combine(remoteDir, "source.txt"), "remote content")
        Using plugin As pluginIPtools.comClass = NewPlugin("RCP")
            Dim getArgs As String() = Data(RexecServer, "20", User, Password, Path.Combine(dir, "got.txt"), Path.Combine(remoteDir, "source.txt"), "GET", "raHTTP", "0", "", "", "", "", "")
            pluginIPtools.modRCP.RunRCP(getArgs, getArgs)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("remote content", File.ReadAllText(Path.Combine(dir, "got.txt")))

            File.WriteAllText(Path.Combine(dir, "local.txt"), "local content")
            Dim putArgs As String() = Data(RshServer, "20", User, "", Path.Combine(dir, "local.txt"), Path.Combine(remoteDir, "put.txt"), "PUT", "raHTTPS", "0", "", "", "", "", "")
            pluginIPtools.modRCP.RunRCP(putArgs, putArgs)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("local content", File.ReadAllText(Path.Combine(remoteDir, "put.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub RcpOfAMissingRemoteFileIsAnError()
        Dim dir As String = NewDir("rcpmissing")
        Using plugin As pluginIPtools.comClass = NewPlugin("RCP")
            Dim args As String() = Data(RexecServer, "20", User, Password, Path.Combine(dir, "got.txt"), "/nonexistent/none.txt", "GET", "raHTTP", "0", "", "", "", "", "")
            pluginIPtools.modRCP.RunRCP(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("none.txt", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "got.txt")))
        End Using
    End Sub

End Class
