Imports System.IO
Imports Xunit

''' <summary>
''' One run per command through the module function Execute calls once the licence check has passed, on
''' real files, processes, the local event log and the web server on 127.0.0.1 (.ci/services.d/pluginCore.sh).
''' </summary>
Public Class CommandTests

    <Fact>
    Public Sub CopyFileCopiesAndCreatesTheTargetDirectory()
        Dim dir As String = NewDir("copy")
        File.WriteAllText(Path.Combine(dir, "a.txt"), "alpha")
        Dim target As String = Path.Combine(dir, "sub", "b.txt")
        Using plugin As pluginCore.comClass = NewPlugin("CopyFile")
            pluginCore.modCopyFile.RunCopyFile(Data(Path.Combine(dir, "a.txt"), target, "0", "1", "0", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("alpha", File.ReadAllText(target))
            Assert.True(File.Exists(Path.Combine(dir, "a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub CopyFileOntoAnExistingTarget()
        Dim dir As String = NewDir("copyexists")
        Dim source As String = Path.Combine(dir, "a.txt"), target As String = Path.Combine(dir, "b.txt")
        File.WriteAllText(source, "alpha")
        File.WriteAllText(target, "bravo")
        Using plugin As pluginCore.comClass = NewPlugin("CopyFile")
            ' overwrite off: refused as an error, the target stays
            pluginCore.modCopyFile.RunCopyFile(Data(source, target, "0", "0", "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Equal("bravo", File.ReadAllText(target))
            ' overwrite on, but same size and "don't overwrite if same filesize": skipped
            pluginCore.modCommon.gError = False
            pluginCore.modCopyFile.RunCopyFile(Data(source, target, "1", "0", "1", "0"), Nothing)
            Assert.Equal("bravo", File.ReadAllText(target))
            ' numbering: b_1.txt, then b_2.txt
            pluginCore.modCopyFile.RunCopyFile(Data(source, target, "0", "0", "0", "1"), Nothing)
            pluginCore.modCopyFile.RunCopyFile(Data(source, target, "0", "0", "0", "1"), Nothing)
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(dir, "b_1.txt")))
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(dir, "b_2.txt")))
            ' overwrite on, sizes differ: replaced
            File.WriteAllText(target, "longer text")
            pluginCore.modCopyFile.RunCopyFile(Data(source, target, "1", "0", "1", "0"), Nothing)
            Assert.Equal("alpha", File.ReadAllText(target))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub CopyFileWithWildcardsCopiesIntoADirectory()
        Dim dir As String = NewDir("copymask")
        File.WriteAllText(Path.Combine(dir, "a.csv"), "1")
        File.WriteAllText(Path.Combine(dir, "b.csv"), "2")
        File.WriteAllText(Path.Combine(dir, "c.txt"), "3")
        Using plugin As pluginCore.comClass = NewPlugin("CopyFile")
            pluginCore.modCopyFile.RunCopyFile(Data(Path.Combine(dir, "*.csv"), Path.Combine(dir, "out"), "0", "1", "0", "0"), Nothing)
            Assert.Equal({"a.csv", "b.csv"}, Directory.GetFiles(Path.Combine(dir, "out")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteFileWithAMaskAndOnlyEmptyFiles()
        Dim dir As String = NewDir("delete")
        File.WriteAllText(Path.Combine(dir, "empty.tmp"), "")
        File.WriteAllText(Path.Combine(dir, "full.tmp"), "x")
        File.WriteAllText(Path.Combine(dir, "keep.txt"), "")
        Using plugin As pluginCore.comClass = NewPlugin("DeleteFile")
            pluginCore.modDeleteFile.RunDeleteFile(Data(Path.Combine(dir, "*.tmp"), "1", "0"), Nothing)
            Assert.Equal({"full.tmp", "keep.txt"}, Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
            pluginCore.modDeleteFile.RunDeleteFile(Data(Path.Combine(dir, "full.tmp"), "0", "1"), Nothing)
            Assert.False(File.Exists(Path.Combine(dir, "full.tmp")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub LogMessageToWorkflowLogFileAndEventLog()
        Dim dir As String = NewDir("logmessage")
        Dim outFile As String = Path.Combine(dir, "out.log")
        Dim text As String = "log message " & Guid.NewGuid().ToString()
        Using plugin As pluginCore.comClass = NewPlugin("LogMessage")
            pluginCore.modLogMessage.RunLogMessage(Data(text, "1", outFile, "0", "1", "Warning", "pluginCoreTests", "0", ""), Nothing)
            pluginCore.modLogMessage.RunLogMessage(Data(text & " again", "1", outFile, "0", "0", "", "", "0", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Contains(text, WorkflowLog())
            Assert.Equal(2, File.ReadAllLines(outFile).Length)
            ' "Create New File" starts the file anew
            pluginCore.modLogMessage.RunLogMessage(Data(text, "1", outFile, "1", "0", "", "", "0", ""), Nothing)
            Assert.Single(File.ReadAllLines(outFile))
            Using evLog As New EventLog("Application")
                Assert.Contains(evLog.Entries.Cast(Of EventLogEntry)(), Function(en) en.Message = text AndAlso en.EntryType = EventLogEntryType.Warning)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub BackupEventLogSavesTheLogToAFile()
        Dim dir As String = NewDir("backupeventlog")
        Dim text As String = "backup entry " & Guid.NewGuid().ToString()
        EventLog.WriteEntry("pluginCoreTests", text, EventLogEntryType.Information)
        Using plugin As pluginCore.comClass = NewPlugin("BackupEventLog")
            pluginCore.modBackupEventLog.RunBackupEventLog(Data("LOCAL", "", "Application", Path.Combine(dir, "app.txt")), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Contains(File.ReadAllLines(Path.Combine(dir, "app.txt")), Function(l) l.Contains("pluginCoreTests") AndAlso l.EndsWith(text))
        End Using
    End Sub

    <Fact>
    Public Sub WebDownloadFetchesAFileFromTheServer()
        Dim dir As String = NewDir("download")
        Dim name As String = "dl-" & Guid.NewGuid().ToString() & ".txt"
        File.WriteAllText(Path.Combine(WebRoot, name), "served content")
        Using plugin As pluginCore.comClass = NewPlugin("WebDownload")
            pluginCore.modWebDownload.RunWebDownload(Data(WebUrl & "/" & name, dir, "0", "", "", "", "10"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("served content", File.ReadAllText(Path.Combine(dir, name)))
            ' a given file name, and no overwrite of an existing file
            pluginCore.modWebDownload.RunWebDownload(Data(WebUrl & "/" & name, dir, "0", "user", "secret", "named.txt", "10"), Nothing)
            Assert.Equal("served content", File.ReadAllText(Path.Combine(dir, "named.txt")))
            File.WriteAllText(Path.Combine(dir, "named.txt"), "local")
            pluginCore.modWebDownload.RunWebDownload(Data(WebUrl & "/" & name, dir, "0", "", "", "named.txt", "10"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Equal("local", File.ReadAllText(Path.Combine(dir, "named.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub WebDownloadOfAMissingUrlIsAnError()
        Dim dir As String = NewDir("download404")
        Using plugin As pluginCore.comClass = NewPlugin("WebDownload")
            pluginCore.modWebDownload.RunWebDownload(Data(WebUrl & "/missing-" & Guid.NewGuid().ToString(), dir, "1", "", "", "", "10"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in WebDownload", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub WebUploadSendsAFileToTheServer()
        Dim dir As String = NewDir("upload")
        Dim name As String = "up-" & Guid.NewGuid().ToString() & ".txt"
        File.WriteAllText(Path.Combine(dir, name), "uploaded content")
        Using plugin As pluginCore.comClass = NewPlugin("WebUpload")
            pluginCore.modWebUpload.RunWebUpload(Data(Path.Combine(dir, name), WebUrl & "/uploads/" & name, "user", "secret", "10"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("uploaded content", File.ReadAllText(Path.Combine(WebRoot, "uploads", name)))
        End Using
    End Sub

    ''' <summary>
    ''' Mono opens no URL through the shell here, so the run goes as far as handing the URL to the system and
    ''' reports what the system answers as the command's error.
    ''' </summary>
    <Fact>
    Public Sub OpenURLHandsTheUrlToTheSystem()
        Dim url As String = WebUrl & "/open-" & Guid.NewGuid().ToString() & ".html"
        Using plugin As pluginCore.comClass = NewPlugin("OpenURL")
            pluginCore.modOpenURL.RunOpenURL(Data(url), Nothing)
            Assert.Contains("Opening URL [" & url & "]", WorkflowLog())
            If plugin.RunError Then Assert.StartsWith(">>> ERROR in OpenURL: ", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub SleepWaitsCountTimesUnit()
        Using plugin As pluginCore.comClass = NewPlugin("Sleep")
            Dim watch As Stopwatch = Stopwatch.StartNew()
            pluginCore.modSleep.RunSleep(Data("3", "100"), Nothing)
            Assert.InRange(watch.ElapsedMilliseconds, 300, 5000)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>
    ''' Runs as far as the code goes without rebooting: the comment reaches the event log, and the shutdown
    ''' request through WMI, which this machine lacks, ends as the command's error.
    ''' </summary>
    <Fact>
    Public Sub RebootLogsItsCommentAndAsksWmi()
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then Return
        Dim comment As String = "reboot comment " & Guid.NewGuid().ToString()
        Using plugin As pluginCore.comClass = NewPlugin("Reboot")
            pluginCore.modReboot.RunReboot(Data("Reboot", comment), Nothing)
            Assert.Contains("Comment: " & comment, WorkflowLog())
            Using evLog As New EventLog("Application")
                Assert.Contains(evLog.Entries.Cast(Of EventLogEntry)(), Function(en) en.Message.Contains(comment))
            End Using
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in MyShutdown", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub RunProgramSavesItsOutputToAVariable()
        Using plugin As pluginCore.comClass = NewPlugin("RunProgram")
            Dim args As String() = Data("/usr/bin/seq", "Hidden", "10", "0", "1", "1", "1", "1", "1 40", "1", "<Out>")
            pluginCore.modRunProgram.RunRunProgram(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim row As DataRow = plugin.UpdatedVariables.Rows.Cast(Of DataRow)().Single()
            Assert.Equal("<Out>", row("varName"))
            Assert.Equal(String.Join(vbNewLine, Enumerable.Range(1, 40)), row("varValue").ToString().Trim())
        End Using
    End Sub

    <Fact>
    Public Sub RunProgramExitCodeAboveZeroIsAnErrorWhenAsked()
        Using plugin As pluginCore.comClass = NewPlugin("RunProgram")
            pluginCore.modRunProgram.RunRunProgram(Data("/bin/sh", "Hidden", "10", "0", "1", "1", "0", "0", "-c ""exit 3""", "0", ""), Nothing)
            Assert.False(plugin.RunError)
            pluginCore.modRunProgram.RunRunProgram(Data("/bin/sh", "Hidden", "10", "0", "1", "1", "0", "1", "-c ""exit 3""", "0", ""), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("exitcode=3", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub RunProgramKillsItOnTimeout()
        Using plugin As pluginCore.comClass = NewPlugin("RunProgram")
            Dim watch As Stopwatch = Stopwatch.StartNew()
            pluginCore.modRunProgram.RunRunProgram(Data("/bin/sleep", "Hidden", "1", "1", "1", "1", "0", "0", "30", "0", ""), Nothing)
            Assert.InRange(watch.ElapsedMilliseconds, 500, 10000)
            Assert.True(plugin.RunError)
            Assert.Contains("timeout: terminating process", ErrorMessage(plugin))
            ' without kill on timeout it is left running: no exit code is read, and that is no error
            pluginCore.modCommon.gError = False
            pluginCore.modRunProgram.RunRunProgram(Data("/bin/sleep", "Hidden", "1", "0", "1", "0", "0", "0", "3", "0", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>%COMSPEC% is cmd.exe on Windows; here it points at the stand-in stubs/cmd/cmd.</summary>
    <Fact>
    Public Sub ShellRunsTheCommandLineThroughComspec()
        Dim dir As String = NewDir("shell")
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "stubs", "cmd", "cmd"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Environment.SetEnvironmentVariable("COMSPEC", Path.Combine(root, "stubs", "cmd", "cmd"))
        Using plugin As pluginCore.comClass = NewPlugin("Shell")
            pluginCore.modShell.RunShell(Data("echo shell output > " & Path.Combine(dir, "out.txt"), "Hidden", "10", "0", "1", "1", "0", "0", "0", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("shell output", File.ReadAllText(Path.Combine(dir, "out.txt")).Trim())
            ' the shell exits at once; its output comes later from a child still writing to it
            Dim args As String() = Data("(sleep 0.3; seq 1 40) &", "Hidden", "10", "0", "1", "1", "1", "0", "1", "<ShellOut>")
            pluginCore.modShell.RunShell(args, args)
            Assert.Equal(String.Join(vbNewLine, Enumerable.Range(1, 40)), plugin.UpdatedVariables.Rows(0)("varValue").ToString().Trim())
            ' left running past its timeout without kill: no exit code is read, and that is no error
            pluginCore.modCommon.gError = False
            pluginCore.modShell.RunShell(Data("sleep 3", "Hidden", "1", "0", "1", "0", "0", "0", "0", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>The engine's variable tables hold a name twice: the first is kept, and none after it is lost.</summary>
    <Fact>
    Public Sub AVariableNameGivenTwiceLosesNoLaterVariable()
        Using plugin As pluginCore.comClass = NewPlugin("")
            plugin.SetVariables(Variables("A", "one", "A", "two", "B", "three"))
            plugin.SetVariablesShared(Variables("S", "four", "S", "five", "T", "six"))
            Assert.Equal("one/three/four/six", pluginCore.modCommon.CommandInterpreter("<A>/<B>/<S>/<T>"))
        End Using
    End Sub

    Private Shared Function Variables(ParamArray nameValue() As String) As DataTable
        Dim t As New DataTable
        For Each c As String In {"varName", "varGroup", "varValue"}
            t.Columns.Add(c, GetType(String))
        Next
        t.Columns.Add("varReadOnly", GetType(Boolean)) : t.Columns.Add("varHidden", GetType(Boolean))
        For i As Integer = 0 To nameValue.Length - 1 Step 2
            t.Rows.Add(nameValue(i), "", nameValue(i + 1), False, False)
        Next
        Return t
    End Function

    <Fact>
    Public Sub Write2FileWritesAndAppendsText()
        Dim dir As String = NewDir("write2file")
        Dim target As String = Path.Combine(dir, "new", "out.txt")
        Using plugin As pluginCore.comClass = NewPlugin("Write2File")
            pluginCore.modWrite2File.RunWrite2File(Data(target, "line 1}={line 2", "0", "0", "1", "UTF8 NoBOM"), Nothing)
            pluginCore.modWrite2File.RunWrite2File(Data(target, "}={line 3", "1", "0", "1", "UTF8 NoBOM"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"line 1", "line 2", "line 3"}, File.ReadAllLines(target))
            pluginCore.modWrite2File.RunWrite2File(Data(target, "", "0", "1", "1", "UTF8 NoBOM"), Nothing)
            Assert.Equal(0L, New FileInfo(target).Length)
        End Using
    End Sub

End Class
