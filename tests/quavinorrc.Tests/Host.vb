Imports System.IO
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports Microsoft.Win32
Imports wcfRemoteControl
Imports Xunit

''' <summary>
''' Starts the quavinorrc service as the tests start it: the process TestHost (this folder as its program
''' folder) runs what modMain.Main runs once the licence check holds. Before, it leaves the program folder
''' and the registry as an installation does: Config\ with the shared configuration, Logging\, the port and
''' the admin password. Then it connects and logs on as the manager does.
''' </summary>
Public Class ServiceFixture
    Implements IDisposable

    Friend Const AdminPassword As String = "rc012-admin"
    Friend ReadOnly Bin As String = Path.GetDirectoryName(GetType(ServiceFixture).Assembly.Location)
    Friend ReadOnly Port As String = If(Environment.GetEnvironmentVariable("RC043_PORT"), "18012")
    Friend ReadOnly Info As New ProductInfo
    Friend ReadOnly SharedIni As String
    ''' <summary>The machine key as the engine and the manager make it (032/003 GetComputerID): the board's serial number, if any, and the host's name in upper case.</summary>
    Friend ReadOnly MachineKey As String = Windows.Forms.SystemInformation.ComputerName.ToUpper
    Friend Server As IwcfRemoteControl
    Friend SessionID As String
    Friend ServerKey As String

    Private ReadOnly host As Process
    Private ReadOnly savedPort As Object
    Private ReadOnly savedAdmin As Object

    Public Sub New()
        Me.New("")
    End Sub

    ''' <summary>strConfiguration: lines of [CONFIGURATION] before LOGDIRECTORY, which ends the service's reading of it.</summary>
    Friend Sub New(ByVal strConfiguration As String)
        SET_MASTER_SEPARATORS()
        SharedIni = ";" & vbCrLf & "[CONFIGURATION]" & vbCrLf & strConfiguration & "LOGDIRECTORY=" & Path.Combine(Bin, "Logging") & vbCrLf
        Directory.CreateDirectory(Path.Combine(Bin, "Config"))
        Directory.CreateDirectory(Path.Combine(Bin, "Logging"))
        File.WriteAllText(Path.Combine(Bin, "Config", Info.SharedIni), SharedIni, Text.Encoding.Default)
        savedPort = SetRegistry("RemoteControl", "Port", Port)
        For Each board As Management.ManagementObject In New Management.ManagementObjectSearcher("Select SerialNumber FROM Win32_BaseBoard").Get
            MachineKey = board("SerialNumber").ToString & MachineKey
            Exit For
        Next
        ' The admin password as the manager sets it (003 frmMain.TrackingEditAndExport).
        savedAdmin = SetRegistry("Manager", "AdminPassword", EncryptString128Bit(AdminPassword, "AdminPassword" & MachineKey))

        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(Bin, "quavinorrc.TestHost.exe") & """")
        start.UseShellExecute = False
        start.RedirectStandardInput = True
        start.EnvironmentVariables("WINDIR") = Bin
        Dim log As String = Path.Combine(Bin, "Logging", "quavinorrc.log")
        Dim before As Integer = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        host = Process.Start(start)
        Try
            Dim until As Date = Date.Now.AddSeconds(90)
            ' The service first calls itself (012 ListenerStart) and only then runs its loop; a call of ours
            ' at that moment may take its reply on Mono and hold it up, so the first call waits for its start.
            Do Until (File.Exists(log) AndAlso File.ReadAllText(log).Substring(before).Contains("[LISTENER_START] === STARTED ===")) OrElse Date.Now > until OrElse host.HasExited
                Threading.Thread.Sleep(200)
            Loop
            Do
                Try
                    Server = Connect()
                    ' Mono's service may lose the reply to a call that comes while it opens its
                    ' instance: the try then ends after a while instead of the binding's 30 minutes.
                    CType(Server, IContextChannel).OperationTimeout = TimeSpan.FromSeconds(10)
                    If Server.Started() Then Exit Do
                    ' Not started yet: this session is closed before the next try (the service takes
                    ' only so many open sessions), and the wait below applies.
                    CType(Server, ICommunicationObject).Abort()
                    Throw New TimeoutException("not started yet")
                Catch ex As Exception
                    If Date.Now > until OrElse host.HasExited Then Throw New Exception("quavinorrc did not start: " & ex.Message, ex)
                    Threading.Thread.Sleep(500)
                End Try
            Loop
            CType(Server, IContextChannel).OperationTimeout = New TimeSpan(0, 30, 0)
            Dim logon As String = Server.Task("", "requestlogon", Environment.MachineName.ToUpper, "admin", AdminPassword)
            Assert.StartsWith("OK:", logon)
            SessionID = logon.Substring(3)
            ServerKey = Server.Task(SessionID, "ekey")
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' A client as the manager builds it (003 frmMain.RemoteControlInit): binary messages over TCP,
    ''' buffered; "fs" gives the file-transfer endpoint the engine uses (032 modCommonDaemons.ControlCenterCommands). On Mono the
    ''' service runs without the SSL stream and client certificate (012 modMain), and so does this client.
    ''' </summary>
    Friend Function Connect(Optional ByVal strEndpoint As String = "") As IwcfRemoteControl
        Dim binding As New CustomBinding()
        binding.OpenTimeout = New TimeSpan(0, 1, 0)
        binding.CloseTimeout = New TimeSpan(0, 1, 0)
        binding.SendTimeout = New TimeSpan(0, 30, 0)
        binding.ReceiveTimeout = New TimeSpan(0, 30, 0)
        Dim bindingEncoding As New BinaryMessageEncodingBindingElement()
        bindingEncoding.ReaderQuotas.MaxStringContentLength = 262144000
        binding.Elements.Add(bindingEncoding)
        Dim bindingTransport As New TcpTransportBindingElement()
        bindingTransport.MaxReceivedMessageSize = 262144000
        bindingTransport.MaxBufferSize = 262144000
        bindingTransport.TransferMode = TransferMode.Buffered
        binding.Elements.Add(bindingTransport)
        Dim factory As New ChannelFactory(Of IwcfRemoteControl)(New CustomBinding(binding), New EndpointAddress("net.tcp://127.0.0.1:" & Port & "/" & Info.RemoteControlService & strEndpoint))
        Return factory.CreateChannel()
    End Function

    Private Function SetRegistry(ByVal strKey As String, ByVal strName As String, ByVal value As String) As Object
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\" & Info.Company & "\" & Info.ProductNameShort & "\" & strKey)
            Dim previous As Object = key.GetValue(strName)
            If value Is Nothing Then key.DeleteValue(strName, False) Else key.SetValue(strName, value)
            key.Flush()
            Return previous
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If SessionID IsNot Nothing Then Server.Task(SessionID, "requestlogoff")
            CType(Server, ICommunicationObject).Abort()
        Catch
        End Try
        If Not host.HasExited Then host.StandardInput.Close()
        If Not host.WaitForExit(30000) Then host.Kill()
        SetRegistry("RemoteControl", "Port", If(savedPort Is Nothing, Nothing, savedPort.ToString))
        SetRegistry("Manager", "AdminPassword", If(savedAdmin Is Nothing, Nothing, savedAdmin.ToString))
    End Sub
End Class
