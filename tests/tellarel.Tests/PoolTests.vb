Imports System.IO
Imports Xunit

''' <summary>
''' A pool "TestPool" of daemons 3 and 4 with the workflows Scan and Startup (run once), set up as the manager
''' writes it; the supervisor runs as the service quavinorsv and the daemons' pooling code talks to it through
''' the pool's registry values (PoolHost).
''' </summary>
Public Class PoolTests
    Implements IDisposable

    Private ReadOnly Bin As String = Path.GetDirectoryName(GetType(PoolTests).Assembly.Location)
    Private ReadOnly PoolLog As String = Path.Combine(Bin, "Logging", "TestPool.log")
    Private host As Process

    Public Sub New()
        Dim sep6 As String = "|-6-|"
        Directory.CreateDirectory(Path.Combine(Bin, "Config"))
        If Directory.Exists(Path.Combine(Bin, "Logging")) Then Directory.Delete(Path.Combine(Bin, "Logging"), True)
        Directory.CreateDirectory(Path.Combine(Bin, "Logging"))
        ' name, daemons, clean, root position, daemon positions, labels, initialized, autostart
        File.WriteAllText(Path.Combine(Bin, "Config", "obterel5shared.ini"), String.Join(vbCrLf, {
            ";", "; CFGV2", ";", "[CONFIGURATION]", "LOGDIRECTORY=" & Path.Combine(Bin, "Logging"), "[DATABASES]", "[POOLS]",
            "POOL=" & String.Join(sep6, {"TestPool", "3:4:", "False", "", "", "", "True", "False"})}) & vbCrLf)
        File.WriteAllText(Path.Combine(Bin, "Config", "quavinor3.ini"), String.Join(vbCrLf, {
            ";", "; CFGV2", ";",
            "[Scan]", "ID=1", "Interval=00:05:00", "RunOnce=0", "Enabled=1",
            "[Startup]", "ID=2", "Interval=*ON-STARTUP*", "RunOnce=1", "Enabled=1"}) & vbCrLf)
        StartHost()
    End Sub

    Private Sub StartHost()
        Dim lockFile As String = Path.Combine(Path.GetTempPath(), "quavinorsv-tests.lock")
        File.Delete(lockFile)
        Dim start As New ProcessStartInfo("mono-service", "--no-daemon -l:" & lockFile & " -m:quavinorsv """ & Path.Combine(Bin, "tellarel.PoolHost.exe") & """")
        start.UseShellExecute = False
        start.RedirectStandardInput = True
        start.RedirectStandardOutput = True
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        host = Process.Start(start)
        WaitFor(Function() File.Exists(PoolLog) AndAlso File.ReadAllText(PoolLog).Contains(">>> Startup"), "the pool thread to start")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not host.HasExited Then host.Kill()
        host.WaitForExit()
    End Sub

    Private Sub WaitFor(condition As Func(Of Boolean), what As String)
        Dim until As Date = Date.Now.AddSeconds(60)
        Do Until condition()
            If host.HasExited OrElse Date.Now > until Then Throw New TimeoutException("Waited in vain for " & what)
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>One command to the daemon side, its reply (Run/DontRun/Stopping, the workflow's state, its next run).</summary>
    Private Function Send(command As String) As String
        host.StandardInput.WriteLine(command)
        host.StandardInput.Flush()
        Dim reply = host.StandardOutput.ReadLineAsync()
        If Not reply.Wait(60000) Then Throw New TimeoutException("No reply to " & command)
        Do Until reply.Result Is Nothing OrElse reply.Result.StartsWith("> ")
            reply = host.StandardOutput.ReadLineAsync()
            If Not reply.Wait(60000) Then Throw New TimeoutException("No reply to " & command)
        Loop
        Assert.NotNull(reply.Result)
        Return reply.Result.Substring(2)
    End Function

    <Fact>
    Public Sub SupervisorAdmitsTheDaemonsAndRunsAWorkflowOnOneAtATime()
        Assert.Equal("True", Send("join 3"))
        Assert.Equal("True", Send("join 4"))
        Assert.Contains("[Daemon #03] has STARTED", File.ReadAllText(PoolLog))

        Assert.StartsWith("Run eEnabled", Send("try 3 Scan"))
        ' while daemon 3 has it, daemon 4 is told the workflow is busy
        Assert.StartsWith("DontRun eEnabled", Send("try 4 Scan"))
        Assert.StartsWith("Run eEnabled", Send("run 3 Scan"))
        ' daemon 3 ran it and moves it on ten minutes; daemon 4 is rescheduled to that time
        Dim next3 As String = Send("end 3 Scan 1 10").Substring("Ended eEnabled ".Length)
        Assert.Equal("DontRun eEnabled " & next3, Send("try 4 Scan"))
    End Sub

    <Fact>
    Public Sub RunOnceWorkflowThatRanOnOneDaemonIsDisabledOnTheOthers()
        Send("join 3")
        Send("join 4")
        Assert.StartsWith("Run", Send("try 3 Startup"))
        Assert.StartsWith("Run", Send("run 3 Startup"))
        Send("end 3 Startup 1")
        Assert.StartsWith("DontRun eDisabled", Send("try 4 Startup"))
    End Sub

    <Fact>
    Public Sub ReloadWaitsForTheRunningWorkflowAndTurnsNewOnesAwayMeanwhile()
        Send("join 3")
        Send("join 4")
        Assert.StartsWith("Run", Send("try 3 Scan"))
        Assert.StartsWith("Run", Send("run 3 Scan"))
        ' the manager asks the supervisor to reload the pool's workflows
        Send("set TestPool task reload")
        WaitFor(Function() File.ReadAllText(PoolLog).Contains("Waiting for pool to finish"), "the pool to drain")
        Assert.StartsWith("Stopping", Send("try 4 Scan"))
        Send("end 3 Scan 1")
        WaitFor(Function() File.ReadAllText(PoolLog).Contains(">>> Initialized, 2 workflows on 2 daemons"), "the reload")
        Assert.StartsWith("Run", Send("try 4 Scan"))
    End Sub

    ''' <summary>A workflow written without a RunOnce line leaves the workflow after it in place.</summary>
    <Fact>
    Public Sub ReloadKeepsTheWorkflowAfterOneWithoutRunOnce()
        File.WriteAllText(Path.Combine(Bin, "Config", "quavinor3.ini"), String.Join(vbCrLf, {
            ";", "; CFGV2", ";",
            "[Scan]", "ID=1", "Interval=00:05:00", "Enabled=1",
            "[Startup]", "ID=2", "Interval=*ON-STARTUP*", "RunOnce=1", "Enabled=1"}) & vbCrLf)
        Send("set TestPool task reload")
        WaitFor(Function() File.ReadAllText(PoolLog).Contains(">>> Initialized"), "the reload")
        Assert.Contains(">>> Initialized, 2 workflows on 2 daemons", File.ReadAllText(PoolLog))
    End Sub

    ''' <summary>
    ''' Settings that end without LOGPOOLACTIVITY right before the pools, and a pool line without daemons
    ''' ahead of TestPool: TestPool is still loaded and admits its daemons.
    ''' </summary>
    <Fact>
    Public Sub PoolsAfterSettingsWithoutLogPoolActivityAndAPoolWithoutDaemonsAreLoaded()
        Dispose()
        File.Delete(PoolLog)
        File.WriteAllText(Path.Combine(Bin, "Config", "obterel5shared.ini"), String.Join(vbCrLf, {
            ";", "; CFGV2", ";", "[CONFIGURATION]", "LOGDIRECTORY=" & Path.Combine(Bin, "Logging"), "[POOLS]",
            "POOL=" & String.Join("|-6-|", {"Empty", "", "False", "", "", "", "True", "False"}),
            "POOL=" & String.Join("|-6-|", {"TestPool", "3:4:", "False", "", "", "", "True", "False"})}) & vbCrLf)
        StartHost()
        Assert.Equal("True", Send("join 3"))
    End Sub

End Class
