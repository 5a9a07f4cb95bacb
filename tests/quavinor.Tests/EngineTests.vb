Imports System.IO
Imports Xunit
Imports quavinor

''' <summary>
''' The engine's own routines, run as Initialize runs them once the licence has been checked.
''' </summary>
Public Class EngineTests

    Public Sub New()
        Host.Start()
    End Sub

    <Fact>
    Public Sub IniEncryptionRoundTrip()
        Dim ini As String = Path.Combine(Path.GetTempPath(), "quavinor1-" & Guid.NewGuid().ToString("N") & ".ini")
        Dim content As String = ";quavinor configuration" & vbCrLf & "[CONFIGURATION]" & vbCrLf & "TITLE=Daemon one" & vbCrLf
        File.WriteAllText(ini, content, System.Text.Encoding.Default)
        Try
            modCommonDaemons.EncryptFile(ini)
            Assert.True(isEncrypted(ini))
            Assert.DoesNotContain("Daemon one", File.ReadAllText(ini, System.Text.Encoding.Default))
            Assert.Equal(content, GetDecrypted(ini))
            ' A second pass leaves an encrypted file as it is.
            Dim once As String = File.ReadAllText(ini, System.Text.Encoding.Default)
            modCommonDaemons.EncryptFile(ini)
            Assert.Equal(once, File.ReadAllText(ini, System.Text.Encoding.Default))
        Finally
            File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub LogEventWritesToTheInstancesEventSource()
        Dim marker As String = "quavinor test " & Guid.NewGuid().ToString("N")
        LogEvent(marker, EventLogEntryType.Warning)
        Dim found = New EventLog("Application").Entries.Cast(Of EventLogEntry).FirstOrDefault(Function(e) e.Message.Contains(marker))
        Assert.NotNull(found)
        Assert.Equal("quavinor1", found.Source)
        Assert.Equal(EventLogEntryType.Warning, found.EntryType)
    End Sub

    ''' <summary>
    ''' Background logging switched on in the configuration while the daemon runs (a RunNow reloads it) has
    ''' no log worker; when the daemon stops, the main loop still ends.
    ''' </summary>
    <Fact>
    Public Sub MainLoopEndsWhenAReloadSwitchedBackgroundLoggingOn()
        Load(Workflow("Idle", 8, "TIME", "3600", "", Cmd("Write2File", Path.Combine(NewDir("idle"), "out.txt"), "x", "0", "0", "1", "")))
        Dim ini As String = Path.Combine(Work, "Config", gInfo.ConfigIni & "1.ini")
        File.WriteAllText(ini, File.ReadAllText(ini, System.Text.Encoding.Default).Replace("BACKGROUNDLOGGING=False", "BACKGROUNDLOGGING=True"), System.Text.Encoding.Default)
        Engine("Reload", True)
        Assert.True(gConfiguration.BackgroundLogging)
        Dim mainLoop As New Threading.Thread(Sub() RunMainEventLoop(True)) With {.IsBackground = True}
        mainLoop.SetApartmentState(Threading.ApartmentState.STA)
        mainLoop.Start()
        Threading.Thread.Sleep(1000)
        gRunning = False
        Dim ended As Boolean = mainLoop.Join(20000)
        TaskCheckTimer.Stop()
        Assert.True(ended)
    End Sub

    ''' <summary>A hot folder that takes files by their exact modification time (with a time of day) finds the file written at that second.</summary>
    <Fact>
    Public Sub HotFolderTakesAFileByItsExactModificationTime()
        Dim hot As String = NewDir("exact")
        Dim scan As String = Path.Combine(hot, "scan1.txt")
        File.WriteAllText(scan, "1")
        Dim stamp As String = File.GetLastWriteTime(scan).ToString("dd-MM-yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Load(Workflow("Exact", 9, "FILE", "60", "SCANDIRECTORY=" & hot & vbCrLf & "USETIMESTAMP=True" & vbCrLf & "TIMESTAMPTYPE=ModificationDate" & vbCrLf &
                      "TIMESTAMP=" & stamp & vbCrLf & "TIMESTAMPOPTION=Exact", Cmd("DeleteFile", "<SCANPATHFILENAME>", "0", "0")))
        gActiveWorkflow = gWorkflows.Cast(Of clsWorkflow).Single()
        Assert.True(CBool(Engine("Trigger_FILE", False)))
        Assert.Equal(1, gActiveWorkflow.FileListCount)
    End Sub

    ''' <summary>A pool line without a daemons field ahead of this instance's pool: the later pool is still loaded and pools this instance.</summary>
    <Fact>
    Public Sub APoolLineWithoutDaemonsKeepsTheLaterPools()
        Try
            Load("", "[POOLS]" & vbCrLf & "POOL=Old" & vbCrLf & "POOL=" & Opts("Pool1", "1:2:", "0", "", "", "", "1", "0") & vbCrLf)
            Assert.Equal(2, gPools.Count)
            Assert.True(gConfiguration.DaemonPooling)
            Assert.Equal("Pool1", gActivePool.varName)
        Finally
            ' The pool stays in the engine's module state; later tests log outside any pool.
            gActivePool = Nothing
            GetType(modCommonDaemons).GetField("gPool", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        End Try
    End Sub

End Class
