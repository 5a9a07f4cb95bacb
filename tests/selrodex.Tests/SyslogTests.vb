Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports Xunit
Imports quavinor

''' <summary>
''' The syslog receiver (017) runs as the service it is, under mono-service from this folder, on the port of
''' its shared configuration; the engine's Syslog trigger (032) reads the entries it queues, as each pass of
''' the engine's main loop does (Trigger_SYSLOG_START once, then ReadSyslogMessageQueue and, for a Syslog
''' workflow with an entry, ProcesSyslogMessage).
''' </summary>
Public Class SyslogTests
    Implements IDisposable

    Private ReadOnly Bin As String = Path.GetDirectoryName(GetType(SyslogTests).Assembly.Location)
    Private ReadOnly Port As Integer = CInt(If(Environment.GetEnvironmentVariable("SELRODEX_PORT"), "18017"))
    Private ReadOnly LogFile As String = Path.Combine(Bin, "Logging", "quavinorsyslog.log")
    Private ReadOnly service As Process

    Public Sub New()
        quavinor.SET_MASTER_SEPARATORS()
        If modCommonAll.gInfo Is Nothing Then modCommonAll.gInfo = New quavinor.ProductInfo
        Directory.CreateDirectory(Path.Combine(Bin, "Config"))
        Directory.CreateDirectory(Path.Combine(Bin, "Logging"))
        File.Delete(LogFile)
        File.WriteAllText(Path.Combine(Bin, "Config", "obterel5shared.ini"), String.Join(vbCrLf, {
            ";", "; CFGV2", ";", "[CONFIGURATION]", "LOGDIRECTORY=" & Path.Combine(Bin, "Logging"), "SYSLOGDAEMONPORT=" & Port}) & vbCrLf)
        service = StartReceiver()
        WaitFor(Function() Logged("Syslog Daemon started (port:" & Port & ")"), "the receiver to start")
    End Sub

    Private Function StartReceiver() As Process
        Dim lockFile As String = Path.Combine(Path.GetTempPath(), "quavinorsyslog-tests.lock")
        File.Delete(lockFile)
        Dim start As New ProcessStartInfo("mono-service", "--no-daemon -l:" & lockFile & " """ & Path.Combine(Bin, "quavinorsyslog.exe") & """")
        start.UseShellExecute = False
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(start)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not service.HasExited Then service.Kill()
        service.WaitForExit()
    End Sub

    Private Function Logged(text As String) As Boolean
        Return File.Exists(LogFile) AndAlso File.ReadAllText(LogFile).Contains(text)
    End Function

    Private Sub WaitFor(condition As Func(Of Boolean), what As String)
        Dim until As Date = Date.Now.AddSeconds(60)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("Waited in vain for " & what)
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Private Shared Function Engine(name As String) As Object
        Return GetType(modCommonDaemons).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
    End Function

    Private Shared Function EngineField(name As String) As Object
        Return GetType(modCommonDaemons).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ''' <summary>
    ''' A workflow with one Syslog trigger as the manager saves it: accept all senders (or only <paramref name="source"/>),
    ''' match the message against <paramref name="messagePattern"/>, put source, host and message into variables.
    ''' </summary>
    Private Shared Function SyslogWorkflow(source As String, messagePattern As String) As clsWorkflow
        Dim data As String = String.Join(MASTER_SEP_5, {If(source = "", "1", "0"), source, "", "", messagePattern,
                                                         "<SYSLOGSOURCE>", "<SYSLOGHOST>", "<SYSLOGMESSAGE>", "<SYSLOGFACILITY>", "<SYSLOGSEVERITY>", "", "", "", "", "", ""})
        ' the engine shuts the trigger down at the end of each run (Trigger_SYSLOG_STOP)
        Engine("Trigger_SYSLOG_STOP")
        Dim wf As New clsWorkflow With {.Name = "OnSyslog", .ID = "7"}
        wf.Triggers = {New TriggerType With {.Trigger = "Syslog", .Enabled = 1, .Data = data, .orgData = data}}
        modCommonAll.gWorkflows = New Collection
        modCommonAll.gWorkflows.Add(wf)
        modCommonAll.gVariables = New Collection
        For Each name As String In {"SYSLOGSOURCE", "SYSLOGHOST", "SYSLOGMESSAGE", "SYSLOGFACILITY", "SYSLOGSEVERITY"}
            modCommonAll.gVariables.Add(New clsVariable With {.varName = name}, name)
        Next
        Return wf
    End Function

    Private Sub SendUdp(message As String)
        Using udp As New UdpClient()
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(message)
            udp.Send(bytes, bytes.Length, "127.0.0.1", Port)
        End Using
    End Sub

    Private Sub SendTcp(message As String)
        Using tcp As New TcpClient("127.0.0.1", Port)
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(message & vbLf)
            tcp.GetStream().Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    ''' <summary>The entry the engine took from the queue on its pass, or Nothing.</summary>
    Private Function NextEntry() As quavinor.SyslogEntry
        Engine("ReadSyslogMessageQueue")
        Dim entry As quavinor.SyslogEntry = CType(EngineField("mQueueEntry"), quavinor.SyslogEntry)
        Return If(entry.hasdata, entry, Nothing)
    End Function

    <Fact>
    Public Sub ValidMessageReachesTheSyslogTriggerAndMalformedOneDoesNot()
        Dim wf As clsWorkflow = SyslogWorkflow("", "disk")
        Engine("Trigger_SYSLOG_START")
        Assert.True(CBool(EngineField("gSyslogEnabled")))
        Assert.Equal(enumTrigger.eSyslog, wf.Trigger)

        SendUdp("no priority, no header")
        WaitFor(Function() Logged(">>> ERROR in Syslog trigger: Malformed syslog packet"), "the malformed packet to be refused")
        SendTcp("<134>Dec 14 10:00:00 web01 backup: disk full on /srv")

        Dim entry As quavinor.SyslogEntry = Nothing
        WaitFor(Function()
                    entry = NextEntry()
                    Return entry IsNot Nothing
                End Function, "the entry in the engine's queue")
        modCommonDaemons.gActiveWorkflow = wf
        Assert.True(CBool(Engine("ProcesSyslogMessage")))
        Assert.Equal("127.0.0.1", modCommonAll.gVariables("SYSLOGSOURCE").varValue)
        Assert.Equal("web01", modCommonAll.gVariables("SYSLOGHOST").varValue)
        Assert.Equal("backup: disk full on /srv", modCommonAll.gVariables("SYSLOGMESSAGE").varValue)
        Assert.Equal("local0", modCommonAll.gVariables("SYSLOGFACILITY").varValue)
        Assert.Equal("info", modCommonAll.gVariables("SYSLOGSEVERITY").varValue)
        ' the malformed packet never reached the queue
        Assert.Null(NextEntry())
    End Sub

    <Fact>
    Public Sub EntryFromAnotherSenderOrWithoutTheTextDoesNotTrigger()
        Dim wf As clsWorkflow = SyslogWorkflow("db02", "disk")
        Engine("Trigger_SYSLOG_START")
        modCommonDaemons.gActiveWorkflow = wf
        SendUdp("<11>Dec 14 10:00:01 web01 app: disk full")
        Dim entry As quavinor.SyslogEntry = Nothing
        WaitFor(Function()
                    entry = NextEntry()
                    Return entry IsNot Nothing
                End Function, "the entry in the engine's queue")
        Assert.False(CBool(Engine("ProcesSyslogMessage")))

        SendUdp("<11>Dec 14 10:00:02 db02 app: all well")
        WaitFor(Function()
                    entry = NextEntry()
                    Return entry IsNot Nothing
                End Function, "the entry in the engine's queue")
        Assert.False(CBool(Engine("ProcesSyslogMessage")))
        Assert.Equal("", modCommonAll.gVariables("SYSLOGHOST").varValue)
    End Sub

    <Fact>
    Public Sub StoppedReceiverTakesItsQueueAndTheTriggerIsOff()
        SyslogWorkflow("", "")
        Process.Start("kill", "-TERM " & service.Id).WaitForExit()
        Assert.True(service.WaitForExit(60000))
        Assert.True(Logged("Syslog Daemon stopped"))
        Engine("Trigger_SYSLOG_START")
        Assert.False(CBool(EngineField("gSyslogEnabled")))
    End Sub

    ''' <summary>SIGTERM, as mono-service takes a stop; sent at once, with no kill process to start.</summary>
    <Runtime.InteropServices.DllImport("libc")>
    Private Shared Function kill(pid As Integer, sig As Integer) As Integer
    End Function

    <Fact>
    Public Sub ReceiverStoppedWhileItStartsEnds()
        Process.Start("kill", "-TERM " & service.Id).WaitForExit()
        Assert.True(service.WaitForExit(60000))
        File.Delete(LogFile)
        ' stopped as soon as it has made its queue, before its server loop runs
        Dim starting As Process = StartReceiver()
        Try
            Assert.True(Threading.SpinWait.SpinUntil(Function() Messaging.MessageQueue.Exists(".\Private$\" & modCommonAll.gInfo.ProductNameShort & ".syslog"), 60000))
            kill(starting.Id, 15)
            Assert.True(starting.WaitForExit(60000))
            Assert.True(Logged("Syslog Daemon stopped"))
        Finally
            If Not starting.HasExited Then starting.Kill()
        End Try
    End Sub

End Class
