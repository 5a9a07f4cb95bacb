Imports System.ServiceProcess
Imports System.IO
Imports System.Configuration

Imports System.Linq
Imports System.ServiceModel.Channels
Imports Microsoft
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Authentication
Imports System.Text.RegularExpressions
Imports System.Management
Imports System.ServiceModel.Description
Imports System.Net.Sockets
Imports System.Globalization
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.DateAndTime

''' <summary>
''' gInfo is set in Main before any other routine runs. It supplies the service name, port,
''' certificate thumbprint, registry path parts and online-check settings used throughout the
''' module.
''' </summary>
Module modMain
    Friend gInfo As ProductInfo

    ''' <summary>
    ''' The main loop in RunRemoteControl runs while this is True. It is set True only after the
    ''' listener has started, so clearing it ends the loop, stops the listener and sets gStopped.
    ''' </summary>
    Friend gRunning As Boolean = False
    ''' <summary>
    ''' Set True when the license check in Main fails and when RunRemoteControl returns, whether
    ''' after a normal shutdown or after a failed listener restart or reset.
    ''' </summary>
    Friend gStopped As Boolean = False
    ''' <summary>
    ''' Port for every net.tcp address. It starts as gInfo.RemoteControlPort and is replaced by the
    ''' registry value RemoteControl\Port when that is non-empty. The hosts and the client factories
    ''' both build their URIs from it, so it must not change between ListenerStart and
    ''' ConnectServer.
    ''' </summary>
    Private lPort As String = ""

    ''' <summary>
    ''' Holds the clsConfiguration defaults until LoadConfiguration overrides them from the
    ''' [CONFIGURATION] section of the shared ini.
    ''' </summary>
    Private gConfiguration As clsConfiguration = New clsConfiguration()
    ''' <summary>
    ''' Empty until RunRemoteControl sets it to &lt;Logdir&gt;\&lt;ServiceName&gt;rc.log after the
    ''' configuration is loaded. Log appends to this path.
    ''' </summary>
    Private gLogfile As String = ""

    ''' <summary>
    ''' Filled as a side effect of DongleCode.CheckLicense from the decrypted registry license
    ''' values. Later sent to the license server inside the encrypted CheckLicense payload.
    ''' </summary>
    Private regName As String = ""
    Private regCompany As String = ""
    ''' <summary>
    ''' Decrypted license end date in dd-MM-yyyy form, or empty for no end date; visible to the rest
    ''' of the assembly.
    ''' </summary>
    Friend regExpiration As String

    ''' <summary>
    ''' Built once by GetServiceInfo, one entry per daemon, and appended as the last field of the
    ''' online license payload.
    ''' </summary>
    Private serviceInfo As String = ""
    Private paInfo As String = ""

    ''' <summary>
    ''' Client-side bindings: a buffered one for the main endpoint and a streamed one for the file
    ''' endpoint. RunRemoteControl rebuilds them and ConnectServer and ConnectServer2 use them, so
    ''' their elements must stay in step with the local bindings that ListenerStart gives the hosts.
    ''' </summary>
    Private myCustomBinding As CustomBinding = New CustomBinding()
    Private myCustomBinding2 As CustomBinding = New CustomBinding()

    ''' <summary>
    ''' Host of the buffered endpoint and the in-process proxy to it. The main loop drives the
    ''' service only through server, via Task, Reset and Started.
    ''' </summary>
    Private wcfRemoteControlHost As ServiceHost
    Private server As wcfRemoteControl.IwcfRemoteControl
    ''' <summary>
    ''' Certificates in LocalMachine\My matching gInfo.CertificateKEY, loaded once in
    ''' RunRemoteControl. ListenerStart requires exactly one of them on .NET, and the connect
    ''' routines use the first as the expected service identity.
    ''' </summary>
    Private certCollection As X509Certificate2Collection

    ''' <summary>
    ''' Second host and proxy, for the streamed endpoint whose path ends in "fs".
    ''' </summary>
    Private wcfRemoteControlHost2 As ServiceHost
    Private server2 As wcfRemoteControl.IwcfRemoteControl

    ''' <summary>
    ''' Kept so that DisconnectServer and the error paths can abort them; each is replaced on every
    ''' connect call.
    ''' </summary>
    Private serverFactory As ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl)
    Private serverFactory2 As ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl)

    ' Mono's WCF lacks the SSL stream security (SslStreamSecurityBindingElement, SslProtocols) and the
    ' CompressionFormat setting, and opens one listener per net.tcp port: there the channels go without the
    ' SSL stream and its certificates, with the default compression, and the file-transfer endpoint ("fs")
    ' shares the first host's listener and buffered binding.
    Private gMonoWcf As Boolean = (Type.GetType("Mono.Runtime") IsNot Nothing)

    ''' <summary>
    ''' Shuts the service down through each proxy, then aborts and clears both factories in Finally.
    ''' An exception from the first Shutdown is swallowed and skips the second Shutdown, but the
    ''' factories are still aborted and cleared.
    ''' </summary>
    Private Sub DisconnectServer()
        Try
            If Not server Is Nothing Then
                server.Shutdown()
                server = Nothing
            End If

            If Not server2 Is Nothing Then
                server2.Shutdown()
                server2 = Nothing
            End If
        Catch ex As Exception

        Finally
            If Not serverFactory Is Nothing Then serverFactory.Abort()
            serverFactory = Nothing
            If Not serverFactory2 Is Nothing Then serverFactory2.Abort()
            serverFactory2 = Nothing
        End Try
    End Sub

    Private Function ConnectServer() As Boolean
        Try
            ' The expected service identity is the certificate found by thumbprint. On Mono no
            ' identity is set, because there the channel carries no SSL stream.
            Dim identity As System.ServiceModel.EndpointIdentity = If(gMonoWcf, Nothing, System.ServiceModel.EndpointIdentity.CreateX509CertificateIdentity(certCollection.Item(0)))
            Dim ch = New ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl)(myCustomBinding, New EndpointAddress(New Uri("net.tcp://localhost:" & lPort & "/" & gInfo.RemoteControlService), identity))
            serverFactory = ch

            ' The service certificate is neither chain-validated nor checked for revocation on
            ' this client side.
            ch.Credentials.ServiceCertificate.Authentication.CertificateValidationMode = ServiceModel.Security.X509CertificateValidationMode.None
            ch.Credentials.ServiceCertificate.Authentication.RevocationMode = X509RevocationMode.NoCheck

            ' The client presents the certificate with thumbprint gInfo.CertificateKEY, the same
            ' one clsClientCertificateValidator demands on the host side. Host and client
            ' therefore share one certificate.
            If Not gMonoWcf Then ch.Credentials.ClientCertificate.SetCertificate(StoreLocation.LocalMachine, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)

            server = ch.CreateChannel()
            Return True
        Catch ex As Exception
            If Not serverFactory Is Nothing Then serverFactory.Abort()
            serverFactory = Nothing
            Log("[CONNECTSERVER] ERROR: " & ex.Message, LogMessageEnum.eError)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Counterpart of ConnectServer for the streamed "fs" endpoint, using myCustomBinding2 and
    ''' filling server2 and serverFactory2. Unlike ConnectServer, it always sets the certificate
    ''' identity and the client certificate, so certCollection must hold at least one entry.
    ''' </summary>
    Private Function ConnectServer2() As Boolean
        Try
            Dim identity As System.ServiceModel.EndpointIdentity = System.ServiceModel.EndpointIdentity.CreateX509CertificateIdentity(certCollection.Item(0))
            Dim ch = New ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl)(myCustomBinding2, New EndpointAddress(New Uri("net.tcp://localhost:" & lPort & "/" & gInfo.RemoteControlService & "fs"), identity))
            serverFactory2 = ch

            ch.Credentials.ServiceCertificate.Authentication.CertificateValidationMode = ServiceModel.Security.X509CertificateValidationMode.None
            ch.Credentials.ServiceCertificate.Authentication.RevocationMode = X509RevocationMode.NoCheck

            ch.Credentials.ClientCertificate.SetCertificate(StoreLocation.LocalMachine, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)

            server2 = ch.CreateChannel()
            Return True
        Catch ex As Exception
            If Not serverFactory2 Is Nothing Then serverFactory2.Abort()
            serverFactory2 = Nothing
            Log("[CONNECTSERVER2] ERROR: " & ex.Message, LogMessageEnum.eError)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Settings read from the shared ini. Logdir defaults to a Logging folder under the
    ''' executable's directory and AutoStartServices to False.
    ''' </summary>
    Private Class clsConfiguration
        Public Logdir As String
        Public AutoStartServices As Boolean

        Public Sub New()
            Logdir = Application.StartupPath & "\Logging"
            AutoStartServices = False
        End Sub
    End Class

    ''' <summary>
    ''' Both hosts use this validator in Custom mode. A client is accepted only when its certificate
    ''' thumbprint equals gInfo.CertificateKEY with spaces removed, compared ignoring case, so a
    ''' thumbprint configured with spaces still matches.
    ''' </summary>
    Private Class clsClientCertificateValidator
        Inherits System.IdentityModel.Selectors.X509CertificateValidator

        Public Overrides Sub Validate(ByVal certificate As X509Certificate2)
            If (certificate Is Nothing) OrElse (Not String.Equals(certificate.Thumbprint, gInfo.CertificateKEY.Replace(" ", ""), StringComparison.OrdinalIgnoreCase)) Then
                Throw New System.IdentityModel.Tokens.SecurityTokenValidationException("Client certificate is not accepted.")
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Sets up separators and product info, loads the two embedded keys, checks the local license
    ''' and hands over to RunRemoteControl. A failed license stops the &lt;ServiceName&gt;rc service
    ''' and returns; any exception is logged and ends the process.
    ''' </summary>
    Public Sub Main()
        Try
            ' Must run before anything uses the MASTER_SEP_* separators, such as GetServiceInfo
            ' and the parsing of unlock requests in the main loop.
            SET_MASTER_SEPARATORS()
            gInfo = New ProductInfo
            lPort = gInfo.RemoteControlPort

            ' Keys are chosen by the daemon count: with NumDaemons 3, the embedded lines
            ' MainKeyDaemons3 and DbKey3 are read, and a missing line yields an empty key. MAINKEY
            ' must be set before DongleCode decrypts the registry license.
            MAINKEY = ReadSerial("MainKeyDaemons" & gInfo.NumDaemons.ToString)
            DBKEY = ReadSerial("DbKey" & gInfo.NumDaemons.ToString)

            Dim regCode As New DongleCode
            If (Not regCode.CheckLicense) Then
                LogEvent("ERROR: No valid license found!", EventLogEntryType.Error)

                gStopped = True
                ' gStopped is already True before the service controller is asked to stop
                ' <ServiceName>rc.
                Using sc As New ServiceController(gInfo.ServiceName & "rc")
                    sc.Stop()
                End Using

                Exit Sub
            End If

            ' Reached only with a valid local license; it returns when the service shuts down or a
            ' listener restart fails.
            RunRemoteControl()
        Catch ex As Exception
            Log("[MAIN] ERROR: " & ex.Message, LogMessageEnum.eError)
            End
        End Try
    End Sub

    ''' <summary>
    ''' The service once its licence is checked: the listener on the configured port, its daily reset
    ''' and the online licence check, until gRunning is cleared.
    ''' </summary>
    Friend Sub RunRemoteControl()
        Try
            Dim bSuccess As Boolean = False
            ' counter and checkInterval drive the early online-license checks in the main loop.
            ' bSuccess ends that phase once a check has run with the license host reachable, or
            ' after the last interval stage.
            Dim counter As Integer = 0
            Dim checkInterval As Integer = 40
            Dim s As Object = Nothing

            Try
                ' An absent RemoteControl key makes OpenSubKey return Nothing and GetValue throw.
                ' The exception is swallowed and lPort keeps gInfo.RemoteControlPort.
                s = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("Port")
            Catch ex As Exception

            Finally
                If (Not s Is Nothing) AndAlso (s.ToString <> "") Then
                    lPort = s
                End If
            End Try
            s = Nothing

            ' Collected once at start; service start types and descriptions are not refreshed
            ' later, not even across the daily resets.
            GetServiceInfo()

            ' Publishes the running version and the daemon count under the product key.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "InfoVersion", gInfo.ProductName & " v" & Application.ProductVersion)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "InfoNumDaemons", gInfo.NumDaemons.ToString)

            '>>> Load configuration from *Shared.ini
            LoadConfiguration(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)

            ' Config.Remote is emptied on every start by deleting it recursively and creating it
            ' again.
            If Directory.Exists(gInfo.StartupDir & "\Config.Remote") Then Directory.Delete(gInfo.StartupDir & "\Config.Remote", True)
            Directory.CreateDirectory(gInfo.StartupDir & "\Config.Remote")
            ' From here on, Log appends to <Logdir>\<ServiceName>rc.log, with Logdir possibly
            ' taken from LOGDIRECTORY in the ini.
            gLogfile = gConfiguration.Logdir & "\" & gInfo.ServiceName & "rc.log"

            Log("[MAIN][STARTUP]", LogMessageEnum.eNormal)

            '>>> Initialize online check - if required
            If (Not CheckOnlineInit()) Then
                ' When RemoteOption or RemoteOption1 is missing, the online-check values are
                ' seeded so that the first online check is overdue at once.
                InitOnlineCheck()
            End If
            ' Stamps RemoteOption2 with today's date and keeps its stored license status.
            UpdateLastUpdate()
            ' On .NET the certificate must be in LocalMachine\My before the store lookup below. If
            ' it can neither be found nor imported, the process ends.
            If (Not gMonoWcf) AndAlso (Not InstallCertificate()) Then
                Log("[MAIN] ERROR: Could not find required certificate!", LogMessageEnum.eError)
                End
            End If

            Dim store As New X509Store(StoreName.My, StoreLocation.LocalMachine)

            store.Open(OpenFlags.ReadOnly)
            ' Exact thumbprint match without requiring a valid chain (validOnly False). The result
            ' feeds ListenerStart and the connect routines.
            certCollection = store.Certificates.Find(X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
            store.Close()

            Dim bStored As Boolean = False
            ' Builds the client bindings, retrying every 500 ms until construction succeeds. Their
            ' settings mirror the host bindings made in ListenerStart and must stay the same for
            ' the channels to match.
            Do While Not bStored
                Try
                    myCustomBinding = New CustomBinding
                    myCustomBinding.OpenTimeout = New TimeSpan(0, 1, 0)
                    myCustomBinding.CloseTimeout = New TimeSpan(0, 1, 0)
                    ' Send and receive allow 30 minutes for long calls; open and close are limited
                    ' to one minute.
                    myCustomBinding.SendTimeout = New TimeSpan(0, 30, 0)
                    myCustomBinding.ReceiveTimeout = New TimeSpan(0, 30, 0)
                    '>>> Encryption

                    Dim transportSecurity As New SslStreamSecurityBindingElement
                    transportSecurity.RequireClientCertificate = True
                    If Not gMonoWcf Then transportSecurity.SslProtocols = System.Security.Authentication.SslProtocols.Tls12
                    If Not gMonoWcf Then myCustomBinding.Elements.Add(transportSecurity)

                    Dim encoding As New BinaryMessageEncodingBindingElement
                    If Not gMonoWcf Then encoding.CompressionFormat = CompressionFormat.None
                    ' The reader quota for string content, the largest received message and the
                    ' buffer size are all 262144000, so a payload the transport accepts also
                    ' passes the encoder.
                    encoding.ReaderQuotas.MaxStringContentLength = 262144000
                    myCustomBinding.Elements.Add(encoding)

                    Dim transport As New TcpTransportBindingElement
                    transport.MaxReceivedMessageSize = 262144000
                    transport.MaxBufferSize = 262144000
                    transport.TransferMode = System.ServiceModel.TransferMode.Buffered
                    myCustomBinding.Elements.Add(transport)

                    ' Builds a fresh binding from the element list and timeouts just set.
                    myCustomBinding = New CustomBinding(myCustomBinding)

                    myCustomBinding2 = New CustomBinding
                    myCustomBinding2.OpenTimeout = New TimeSpan(0, 1, 0)
                    myCustomBinding2.CloseTimeout = New TimeSpan(0, 1, 0)
                    myCustomBinding2.SendTimeout = New TimeSpan(0, 30, 0)
                    myCustomBinding2.ReceiveTimeout = New TimeSpan(0, 30, 0)
                    '>>> Encryption

                    Dim transportSecurity2 As New SslStreamSecurityBindingElement
                    transportSecurity2.RequireClientCertificate = True
                    If Not gMonoWcf Then transportSecurity2.SslProtocols = System.Security.Authentication.SslProtocols.Tls12
                    If Not gMonoWcf Then myCustomBinding2.Elements.Add(transportSecurity2)

                    Dim encoding2 As New BinaryMessageEncodingBindingElement
                    If Not gMonoWcf Then encoding2.CompressionFormat = CompressionFormat.None
                    encoding2.ReaderQuotas.MaxStringContentLength = 262144000
                    myCustomBinding2.Elements.Add(encoding2)

                    Dim transport2 As New TcpTransportBindingElement
                    transport2.MaxReceivedMessageSize = 262144000
                    transport2.MaxBufferSize = 262144000
                    ' Streamed transfer for the file endpoint, where the main binding is buffered.
                    transport2.TransferMode = System.ServiceModel.TransferMode.Streamed
                    myCustomBinding2.Elements.Add(transport2)

                    myCustomBinding2 = New CustomBinding(myCustomBinding2)
                    bStored = True
                Catch ex As Exception
                    Log("[MAIN][STARTUP] retrying...", LogMessageEnum.eWarning)
                    System.Threading.Thread.Sleep(500)
                End Try
            Loop

            ' Clears both status values so that a stale status or unlock request left from a
            ' previous run is not acted upon.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfo", "")
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusUnlock", "")

            ' If the listener fails to start, the main loop is skipped; the method then only
            ' clears RemoteStatusInfo and sets gStopped.
            If (ListenerStart()) Then
                Log("[MAIN] Remote Control Daemon started on port " & lPort, LogMessageEnum.eNormal)

                Dim resetTime As Date
                Try
                    ' RestartTime is a time of day; 04:30 is used when it is unset or unreadable.
                    s = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RestartTime", "04:30")
                Catch ex As Exception

                Finally
                    If (s Is Nothing) Then s = "04:30"
                End Try
                ' The reset is set for today at the restart time and moved to tomorrow if that
                ' moment has passed. Starting at 10:00 with 04:30 gives 04:30 the next day;
                ' starting at 03:00 gives 04:30 the same day.
                resetTime = CDate(Format(Now, "dd-MMMM-yyyy") & " " & s.ToString)
                If resetTime.Subtract(Now).Ticks <= 0 Then
                    resetTime = CDate(Format(DateAdd(DateInterval.Day, 1, resetTime), "dd-MMM-yyyy") & " " & s.ToString)
                End If
                Log("[MAIN] First reset: " & resetTime.ToString, LogMessageEnum.eNormal)

                '>>> Auto-start services with automatic startup
                '(doesn't start dependend services)
                If gConfiguration.AutoStartServices Then
                    ' Checks daemons <ServiceName>1 through <ServiceName><NumDaemons>. Only those
                    ' set to automatic start and not running are started, and Start does not wait
                    ' for them.
                    For RID = 1 To gInfo.NumDaemons
                        Dim daemon As New ServiceController(gInfo.ServiceName & RID.ToString, ".")
                        If (daemon.StartType = ServiceStartMode.Automatic) AndAlso (daemon.Status <> ServiceControllerStatus.Running) Then
                            daemon.Start()
                            Log("[MAIN] Auto-started service " & daemon.ServiceName & " (" & daemon.DisplayName & ")", LogMessageEnum.eNormal)
                        End If
                    Next
                End If

                gRunning = True
                Dim resetCounter As Integer = 0
                ' Each pass sleeps 250 ms, so pass counts act as rough timers: 240 passes are
                ' about one minute, plus the time the work itself takes.
                Do While gRunning
                    ' Unlock handshake through the registry: any value other than empty, "ok" or
                    ' "error" is a pending request. Its first three MASTER_SEP_7 fields go to the
                    ' unlockuser task. A result of "1" is written back as "ok", anything else as
                    ' "error", which also marks the request as handled.
                    s = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusUnlock", Nothing)
                    If (Not s Is Nothing) AndAlso (s.ToString <> "") AndAlso ((s.ToString <> "ok") And (s.ToString <> "error")) Then
                        If (server.Task("~IsService~", "unlockuser", Split(s.ToString, MASTER_SEP_7, -1, CompareMethod.Text)(0), Split(s.ToString, MASTER_SEP_7, -1, CompareMethod.Text)(1), Split(s.ToString, MASTER_SEP_7, -1, CompareMethod.Text)(2)) = "1") Then   '>>> User has been unlocked
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusUnlock", "ok")
                        Else
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusUnlock", "error")
                        End If
                    End If

                    ' Daily reset: an optional license check, computing the next reset time, then
                    ' a full listener restart.
                    If resetTime.Subtract(Now).Ticks <= 0 Then
                        '>>> Update LastUpdate and Check online license
                        If (gInfo.DoOnlineCheck) Then
                            UpdateLastUpdate()
                            ' With the license host reachable, a real online check runs. Otherwise
                            ' the offline variant checks only the stored status and ends the
                            ' process unless that status starts with LICENSE_OK but not
                            ' LICENSE_OK_OFFLINE.
                            If (InternetAvailable()) Then
                                If (Not CheckOnlineLicense(False)) Then
                                    Log("[MAIN] ERROR: Online license-check failed!", LogMessageEnum.eError)
                                End If
                            ElseIf (Not CheckOnlineLicense(True)) Then
                                Log("[MAIN] ERROR: Online license-check failed!", LogMessageEnum.eError)
                            End If
                        End If
                        Try
                            s = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RestartTime", "04:30")
                        Catch ex As Exception

                        Finally
                            If (s Is Nothing) Then s = "04:30"
                        End Try
                        ' The next reset is one day after the previous one, at the current
                        ' RestartTime. A reset due at 04:30 with RestartTime since changed to
                        ' "05:00" schedules 05:00 the next day.
                        resetTime = CDate(Format(DateAdd(DateInterval.Day, 1, resetTime), "dd-MMM-yyyy") & " " & s.ToString)

                        ' Stopping and starting rebuilds both hosts and both proxies; the
                        ' one-second pause lies between closing the old listeners and opening new
                        ' ones on the same port.
                        ListenerStop()
                        System.Threading.Thread.Sleep(1000)
                        If (Not ListenerStart()) Then
                            '>>> Unable to restart service
                            ListenerStop()
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfo", "")
                            gStopped = True
                            Exit Sub
                        Else
                            ' After a successful restart, the service is told to Reset and then
                            ' polled once a second for Started, giving up after 60 polls. A failed
                            ' restart or reset stops the listener, clears RemoteStatusInfo, sets
                            ' gStopped and returns without the shutdown log line.
                            System.Threading.Thread.Sleep(2000)
                            server.Reset()

                            Dim startCounter As Integer = 0
                            Do While ((server.Started = False) And (startCounter < 60))     '>>> wait max. 60 seconds on restart
                                startCounter += 1
                                System.Threading.Thread.Sleep(1000)
                            Loop
                            If (startCounter = 60) Then
                                Log("[MAIN] ERROR during reset", LogMessageEnum.eError)
                                ListenerStop()
                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfo", "")
                                gStopped = True
                                Exit Sub
                            End If

                            ' Restarts the ping cycle, so the next ping and collection come about
                            ' a minute after the reset.
                            resetCounter = 0
                            Log("[MAIN] Next reset: " & resetTime.ToString, LogMessageEnum.eNormal)
                        End If
                    End If

                    resetCounter += 1
                    ' About once a minute: a ping task to the service and a forced garbage
                    ' collection that waits for finalizers.
                    If resetCounter >= 240 Then
                        resetCounter = 0
                        server.Task("~IsService~", "ping", Nothing)

                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                    End If

                    ' Early checks after start: a check runs whenever counter is a multiple of
                    ' checkInterval, beginning at pass 0. The first 480 passes check every 40
                    ' passes (about 10 s), the next 480 every 120 (about 30 s), the next 480 every
                    ' 240 (about 60 s), then bSuccess ends the phase.
                    If (bSuccess = False) Then
                        If (counter >= 480) Then
                            If (checkInterval = 240) Then
                                bSuccess = True
                            Else
                                If (checkInterval = 120) Then
                                    checkInterval = 240
                                    counter = 0
                                Else
                                    checkInterval = 120
                                    counter = 0
                                End If
                            End If
                        Else
                            If (counter Mod checkInterval = 0) Then
                                If (InternetAvailable()) Then
                                    ' Any check made with the host reachable ends the early phase,
                                    ' whatever its result.
                                    bSuccess = True
                                    If (Not CheckOnlineLicense(False)) Then
                                        Log("[MAIN] ERROR: Online license-check failed!", LogMessageEnum.eError)
                                    End If
                                ElseIf (Not CheckOnlineLicense(True)) Then
                                    ' With the host unreachable the offline check runs, and it can
                                    ' end the process as in the daily reset.
                                    Log("[MAIN] ERROR: Online license-check failed!", LogMessageEnum.eError)
                                End If
                            End If
                        End If
                        counter += 1
                    End If

                    System.Threading.Thread.Sleep(250)
                Loop

                ' Reached only when gRunning is cleared elsewhere; the listener stops before
                ' RemoteStatusInfo is cleared.
                Log("[MAIN][SHUTDOWN]", LogMessageEnum.eNormal)

                ListenerStop()
            End If
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfo", "")

            gStopped = True
        Catch ex As Exception
            ' Any unexpected error, including one from a service call in the loop, clears
            ' RemoteStatusInfo and ends the process.
            Log("[MAIN] ERROR: " & ex.Message, LogMessageEnum.eError)

            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfo", "")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a key=value line in the embedded resource whose name contains serials.txt. The
    ''' regex splits at the first '=': the line DbKey3=value gives "value" for DbKey3. A line
    ''' without '=' is left whole and is returned whole if it equals ProductName. No match, no such
    ''' resource or more than one of them (Single throws) gives an empty string.
    ''' </summary>
    Private Function ReadSerial(ByVal ProductName As String) As String
        Try
            Dim myAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
            Dim AllNames() As String = myAssembly.GetManifestResourceNames()
            Using Stream As Stream = myAssembly.GetManifestResourceStream(AllNames.Single(Function(x) x.Contains("serials.txt")))
                Using reader As StreamReader = New StreamReader(Stream)
                    While Not reader.EndOfStream
                        Dim line As String = reader.ReadLine
                        If Regex.Replace(line, "^([^\=]+)\=(.+)", "$1") = ProductName Then
                            Return Regex.Replace(line, "^([^\=]+)\=(.+)", "$2")
                        End If
                    End While
                End Using
            End Using
        Catch ex As Exception

        End Try
        Return ""
    End Function

    '>>> Get the startup type of the obterelserver service
    Private Sub GetServiceInfo()
        ' Builds one entry per daemon as <index>:<start type>:<description>, each followed by
        ' backslash-n, then appends MASTER_SEP_A. Daemon 1 set to automatic with no description
        ' gives 1:Automatic:\n.
        Try
            '>>> Start type of service
            serviceInfo = ""
            For RID = 1 To gInfo.NumDaemons
                serviceInfo = serviceInfo & RID.ToString & ":"

                Try
                    ' A missing Start value falls to {unknown}. A missing service key makes
                    ' GetValue return Nothing, so ToString throws and the field stays empty
                    ' without stopping the loop.
                    Select Case My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & RID.ToString, "Start", "").ToString
                        Case "0" : serviceInfo = serviceInfo & "Boot"
                        Case "1" : serviceInfo = serviceInfo & "System"
                        Case "2" : serviceInfo = serviceInfo & "Automatic"
                        Case "3" : serviceInfo = serviceInfo & "Manual"
                        Case "4" : serviceInfo = serviceInfo & "Disabled"
                        Case Else : serviceInfo = serviceInfo & "{unknown}"
                    End Select
                Catch ex As Exception

                End Try

                serviceInfo = serviceInfo & ":"

                '>>> Description of service
                Try
                    serviceInfo = serviceInfo & My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & RID.ToString, "Description", "").ToString
                Catch ex As Exception

                End Try

                ' In VB "\n" is a literal backslash and n, not a line break.
                serviceInfo = serviceInfo & "\n"
            Next
        Catch ex As Exception

        End Try
        serviceInfo = serviceInfo & MASTER_SEP_A
    End Sub

    ''' <summary>
    ''' True only when both RemoteOption and RemoteOption1 exist under RemoteControl. A missing key
    ''' makes OpenSubKey return Nothing and the call throw, which also yields False.
    ''' </summary>
    Private Function CheckOnlineInit() As Boolean
        Try
            If (My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RemoteOption") Is Nothing) Then Return False

            If (My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RemoteOption1") Is Nothing) Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Seeds the check state. RemoteOption1 gets a date OnlineCheckInterval + 10 days back with no
    ''' failure date, so CheckOnlineLicense finds the check overdue; with an interval of 30 that is
    ''' 40 days ago. RemoteOption2 gets status LICENSE_OK_INITIALIZE, which an offline check
    ''' accepts. Both values are encrypted with OnlineCheckKey, the upper-case computer name and
    ''' GetComputerID(False).
    ''' </summary>
    Private Sub InitOnlineCheck()
        Try
            '>>> RegOption1 stores the date and time of the last successfull license check
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption1", psEncrypt(Format(DateAdd(DateInterval.Day, -(gInfo.OnlineCheckInterval + 10), Date.Now), "dd-MM-yyyy") & ":::", gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))

            '>>> RegOption2 stores the date and time of the latest update and the current license-status
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption2", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::" & "LICENSE_OK_INITIALIZE", gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rewrites RemoteOption2 as today's date plus the status part after ':::' of the old value. An
    ''' absent value is left unwritten; a value that does not decrypt into two parts throws and is
    ''' ignored.
    ''' </summary>
    Private Sub UpdateLastUpdate()
        Try
            Dim vBuffer As Object = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False).GetValue("RemoteOption2")
            If (Not vBuffer Is Nothing) Then
                vBuffer = psDecrypt(vBuffer.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False))
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption2", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::" & Split(vBuffer.ToString, ":::", -1, CompareMethod.Text)(1), gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the license is still valid from two encrypted registry values. RemoteOption1
    ''' holds the last check date and, after failures, the date they began; RemoteOption2 holds a
    ''' date and the last status. A recent check without failures and a stored valid status return
    ''' True at once; otherwise the server is asked and both values are updated. Blocked results end
    ''' the process, as does an offline check without a plain valid status.
    ''' </summary>
    Private Function CheckOnlineLicense(Optional ByVal bOfflineCheck As Boolean = False) As Boolean
        Try
            If gInfo.DoOnlineCheck Then
                Dim dtLastCheck As Date
                ' Defaults to overdue, so if RemoteOption1 yields no date the check falls through
                ' to the server.
                dtLastCheck = DateAdd(DateInterval.Day, -(gInfo.OnlineCheckInterval + 10), Date.Now)
                Dim sLastValidation As String = ""

                '>>> Get last validation
                Dim bError As Boolean = False
                ' Reads RemoteOption1 at most twice. A first failure, such as a missing key or a
                ' value that does not decrypt, reseeds via InitOnlineCheck and retries; a second
                ' failure returns True. A missing value is written as today with no failure date.
                Do
                    Dim s As Object = Nothing
                    Try
                        s = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RemoteOption1")
                        If (Not s Is Nothing) Then
                            s = psDecrypt(s.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False))
                            ' The first part is the last check date, parsed as dd-MM-yyyy in the
                            ' invariant culture. The second part is the failure start date, empty
                            ' after a passed check.
                            dtLastCheck = Date.ParseExact(Split(s.ToString, ":::", -1, CompareMethod.Text)(0), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            sLastValidation = Split(s.ToString, ":::", -1, CompareMethod.Text)(1)
                        Else
                            Try
                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption1", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::", gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
                            Catch ex As Exception
                                Log("[MAIN][ERROR][1] during license-check", LogMessageEnum.eError)
                                Return True
                            End Try
                        End If
                        Exit Do
                    Catch ex As Exception
                        If bError Then
                            Log("[MAIN][ERROR][2] during license-check", LogMessageEnum.eError)
                            Return True
                        Else
                            bError = True
                            InitOnlineCheck()
                        End If
                    End Try
                Loop

                ' Shortcut taken for every offline check, and online only when no failure is
                ' recorded and fewer than OnlineCheckInterval days have passed. With an interval
                ' of 7 and a check 3 days ago, it returns True if the stored status starts with
                ' LICENSE_OK but not LICENSE_OK_OFFLINE; any other status falls through.
                If (bOfflineCheck) Or ((sLastValidation = "") And (DateDiff(DateInterval.Day, dtLastCheck, Date.Now) < gInfo.OnlineCheckInterval)) Then
                    '>>> Does not need to be checked, license is still valid
                    Try
                        Dim s As Object = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False).GetValue("RemoteOption2")
                        If (Not s Is Nothing) Then
                            s = psDecrypt(s.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False))
                            If Not Split(s.ToString, ":::", -1, CompareMethod.Text)(1).StartsWith("LICENSE_OK_OFFLINE") Then
                                If Split(s.ToString, ":::", -1, CompareMethod.Text)(1).StartsWith("LICENSE_OK") Then
                                    Return True
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        Log("[MAIN][ERROR][3] during license-check", LogMessageEnum.eError)
                        Return True
                    End Try
                End If

                ' An offline check that did not return above is a license error; it is logged to
                ' file and event log and ends the process.
                If bOfflineCheck Then
                    Log("[MAIN] >>> ERROR: License error!", LogMessageEnum.eError)
                    Log("[MAIN] >>> For more info contact " & gInfo.OnlineCheckSupport, LogMessageEnum.eError)
                    Log("[MAIN] >>> Aborting...", LogMessageEnum.eError)
                    LogEvent("ERROR: License error! For more info contact " & gInfo.OnlineCheckSupport, EventLogEntryType.Error)
                    End
                    Return False
                End If

                '>>> Needs to be checked, check with license-server
                Dim LICENSE_RESULT As String = "LICENSE_OK"

                ' HTTPS is chosen when the license host accepts a TCP connection on port 443,
                ' plain HTTP otherwise.
                Dim bUseHttps As Boolean = UseHttps()
                ' Service name plus daemon count, such as <ServiceName>3, identifies the
                ' installation in the payload.
                Dim sService As String = gInfo.ServiceName & gInfo.NumDaemons.ToString

                Dim client As MelvomexLicense.IMelvomexLicense
                Dim myChannelFactory As ChannelFactory(Of MelvomexLicense.IMelvomexLicense)

                Try
                    ' Both bindings are built, but only the one matching bUseHttps is used:
                    ' transport security for https, none for http.
                    Dim binding As New BasicHttpsBinding
                    Dim bindingHttp As New BasicHttpBinding

                    binding.Security.Mode = BasicHttpsSecurityMode.Transport
                    bindingHttp.Security.Mode = BasicHttpSecurityMode.None

                    Dim endpoint As EndpointAddress
                    If bUseHttps Then
                        endpoint = New EndpointAddress("https://" & gInfo.OnlineCheckURL)
                        myChannelFactory = New ChannelFactory(Of MelvomexLicense.IMelvomexLicense)(binding, endpoint)
                    Else
                        endpoint = New EndpointAddress("http://" & gInfo.OnlineCheckURL)
                        myChannelFactory = New ChannelFactory(Of MelvomexLicense.IMelvomexLicense)(bindingHttp, endpoint)
                    End If
                    client = myChannelFactory.CreateChannel()

                    ' The payload joins a fixed tag, service, computer name, registered name and
                    ' company, computer ID, version and serviceInfo with ':::'. It is encrypted
                    ' with OnlineCheckKey, and its bytes in the default encoding are sent as
                    ' Base64.
                    LICENSE_RESULT = client.CheckLicense("Melvomex", Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(psEncrypt("Melvomex" & ":::" & sService & ":::" & SystemInformation.ComputerName.ToUpper & ":::" & regName & ":::" & regCompany & ":::" & GetComputerID(False) & ":::" & Application.ProductVersion & ":::" & serviceInfo, gInfo.OnlineCheckKey))))
                Catch ex As Exception
                    ' Any failure to reach or call the server becomes LICENSE_OK_OFFLINE, which
                    ' starts with LICENSE_OK and so counts as valid below, though it does not
                    ' clear a recorded failure date.
                    LICENSE_RESULT = "LICENSE_OK_OFFLINE"
                Finally
                    ' The channel and factory are closed whether or not the call worked.
                    CType(client, ICommunicationObject).Close()
                    myChannelFactory.Close()
                End Try
                ' RemoteOption1 is rewritten with today's date. On a result not starting with
                ' LICENSE_OK, the failure date is kept, or set to today if none was recorded. On
                ' any LICENSE_OK result it is cleared in the registry, while sLastValidation keeps
                ' the value read earlier.
                Dim vBuffer As Object = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RemoteOption1")
                vBuffer = psDecrypt(vBuffer.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False))
                If (Not LICENSE_RESULT.StartsWith("LICENSE_OK")) Then
                    If (sLastValidation = "") Then
                        sLastValidation = Format(Date.Now, "dd-MM-yyyy")
                    End If
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption1", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::" & sLastValidation, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
                Else
                    '>>> Store last valid check
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption1", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::", gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
                End If

                ' Every result not starting with LICENSE_OK has a failure date by now, so it lands
                ' here unless it is ERROR_LICENSE_BLOCKED; LICENSE_OK_OFFLINE lands here too if a
                ' failure date was read. With a grace period of 14 days and a first failure 10
                ' days ago, it logs that 4 days remain. At 14 or more, the server is asked to
                ' block this computer's license.
                If (sLastValidation <> "") And (LICENSE_RESULT <> "ERROR_LICENSE_BLOCKED") And (LICENSE_RESULT <> "LICENSE_OK") Then
                    Dim dtLastValid As Date
                    dtLastValid = Date.ParseExact(sLastValidation, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    If DateDiff(DateInterval.Day, dtLastValid, Date.Now) >= gInfo.OnlineCheckGracePeriod Then
                        '>>> Blocking grace period has expired
                        Try
                            Dim binding As New BasicHttpsBinding
                            Dim bindingHttp As New BasicHttpBinding
                            binding.Security.Mode = BasicHttpsSecurityMode.Transport
                            bindingHttp.Security.Mode = BasicHttpSecurityMode.None

                            Dim endpoint As EndpointAddress
                            If bUseHttps Then
                                endpoint = New EndpointAddress("https://" & gInfo.OnlineCheckURL)
                                myChannelFactory = New ChannelFactory(Of MelvomexLicense.IMelvomexLicense)(binding, endpoint)
                            Else
                                endpoint = New EndpointAddress("http://" & gInfo.OnlineCheckURL)
                                myChannelFactory = New ChannelFactory(Of MelvomexLicense.IMelvomexLicense)(bindingHttp, endpoint)
                            End If
                            client = myChannelFactory.CreateChannel()

                            ' The block request carries only the computer ID, encrypted with
                            ' OnlineCheckKey and Base64-encoded like the check payload.
                            client.BlockLicense("Melvomex", Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(psEncrypt(GetComputerID(False), gInfo.OnlineCheckKey))))

                            Log("[MAIN] >>> Invalid license detected and grace-period has expired. License has been blocked!", LogMessageEnum.eError)
                        Catch ex As Exception
                            Log("[MAIN][ERROR][4] during license-check", LogMessageEnum.eError)
                        Finally
                            CType(client, ICommunicationObject).Close()
                            myChannelFactory.Close()
                        End Try
                    Else
                        Log("[MAIN] >>> Invalid license detected [" & LICENSE_RESULT & "]! The license has to be re-activated in " & (gInfo.OnlineCheckGracePeriod - DateDiff(DateInterval.Day, dtLastValid, Date.Now)).ToString & " days.", LogMessageEnum.eError)

                        Log("[MAIN] >>> For more info contact " & gInfo.OnlineCheckSupport, LogMessageEnum.eError)
                    End If
                Else
                    ' A blocked result is stored in RemoteOption2, logged to file and event log,
                    ' and ends the process.
                    If LICENSE_RESULT = "ERROR_LICENSE_BLOCKED" Then
                        '>>> License has been blocked
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption2", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::ERROR_LICENSE_BLOCKED", gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
                        Log("[MAIN] >>> ERROR: License is blocked!", LogMessageEnum.eError)
                        Log("[MAIN] >>> For more info contact " & gInfo.OnlineCheckSupport, LogMessageEnum.eError)
                        Log("[MAIN] >>> Aborting...", LogMessageEnum.eError)

                        LogEvent("ERROR: License is blocked! For more info contact " & gInfo.OnlineCheckSupport, EventLogEntryType.Error)
                        End
                        Return False
                    ElseIf LICENSE_RESULT = "ERROR_LICENSE_EXPIRED" Then
                        '>>> License is expired
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption2", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::ERROR_LICENSE_EXPIRED", gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
                        Log("[MAIN] >>> ERROR: License has expired!", LogMessageEnum.eError)
                        Log("[MAIN] >>> For more info contact " & gInfo.OnlineCheckSupport, LogMessageEnum.eError)
                        Log("[MAIN] >>> Aborting...", LogMessageEnum.eError)

                        LogEvent("ERROR: License has expired! For more info contact " & gInfo.OnlineCheckSupport, EventLogEntryType.Error)
                        End
                        Return False
                    End If
                End If

                '>>> Store license-state
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption2", psEncrypt(Format(Date.Now, "dd-MM-yyyy") & ":::" & LICENSE_RESULT, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False)))
                ' True for any result starting with LICENSE_OK, including LICENSE_OK_OFFLINE, so
                ' an unreachable server does not fail the check. Other results still in their
                ' grace period return False without stopping the process.
                Return LICENSE_RESULT.StartsWith("LICENSE_OK")
            Else
                ' With online checks turned off, the license always counts as valid here.
                Return True
            End If
        Catch ex As Exception
            ' Unexpected errors reseed the stored state, which makes the next online check
            ' overdue, and count as valid.
            InitOnlineCheck()
            Log("[MAIN][ERROR][5] during license-check", LogMessageEnum.eError)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Tries a TCP connection to port 443 on the host part of OnlineCheckURL. The regex keeps the
    ''' text before the first '/' when two more segments follow, so host/path/file gives host; a URL
    ''' with no '/' is used whole. Any connection failure means plain HTTP.
    ''' </summary>
    Private Function UseHttps() As Boolean
        Try
            Using client As New TcpClient(Regex.Replace(gInfo.OnlineCheckURL, "([^\/]+).+\/.+", "$1"), 443)
                client.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reachability of the license host: port 443 first, then port 80, with either connection
    ''' counting as online. The result chooses between the online and offline variants of
    ''' CheckOnlineLicense.
    ''' </summary>
    Private Function InternetAvailable() As Boolean
        Try
            Using client As New TcpClient(Regex.Replace(gInfo.OnlineCheckURL, "([^\/]+).+\/.+", "$1"), 443)
                client.Close()
            End Using
            Return True
        Catch ex As Exception
            Try
                Using client As New TcpClient(Regex.Replace(gInfo.OnlineCheckURL, "([^\/]+).+\/.+", "$1"), 80)
                    client.Close()
                End Using
                Return True
            Catch ex2 As Exception
                Return False
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Local license check from encrypted registry values under
    ''' LicenseManager\&lt;LicenseHive&gt;\Daemon, decrypted with MAINKEY plus the upper-case
    ''' computer name. It uses its own ProductInfo for the registry path and writes the module
    ''' fields regName, regCompany and regExpiration as it loads.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Friend Class DongleCode
        ''' <summary>
        ''' Decrypted LicenseKey; CheckLicense compares it with an encryption of the machine and
        ''' registration data.
        ''' </summary>
        Private gRunnable As String

        Private pInfo As New ProductInfo
        Private machineInfo As String = SystemInformation.ComputerName.ToUpper

        ''' <summary>
        ''' Decrypts Name, Company, Expiration and LicenseKey in that order. An error stops at that
        ''' point and is swallowed, leaving the remaining fields unset, so the empty-field test in
        ''' CheckLicense rejects the result.
        ''' </summary>
        Private Sub RegistrationLoadRegistry()
            Try
                regName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "Name", "").ToString, MAINKEY & machineInfo)
                regCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "Company", "").ToString, MAINKEY & machineInfo)
                regExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "Expiration", "").ToString, MAINKEY & machineInfo)

                gRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "LicenseKey", "").ToString, MAINKEY & machineInfo)
            Catch ex As Exception

            End Try
        End Sub

        Friend Function CheckLicense() As Boolean
            Try
                RegistrationLoadRegistry()
                ' Name, company and key are required; the expiration may be empty, meaning no end
                ' date.
                If (regName = "") Or (regCompany = "") Or (gRunnable = "") Then Return False

                ' The key is valid when encrypting <COMPUTERNAME>_<name>_<company>_<expiration>
                ' with MAINKEY plus the computer name gives exactly the stored key, which ties it
                ' to this computer name.
                If Calculate(machineInfo & "_" & regName & "_" & regCompany & "_" & regExpiration, gRunnable, MAINKEY & machineInfo) Then
                    If regExpiration <> "" Then
                        ' An end date must lie 0 to 65 days ahead: 30 days left passes, while 70
                        ' days or yesterday (-1) fails.
                        Dim daysLeft As Long = DateDiff(DateInterval.Day, Date.Now, Date.ParseExact(regExpiration, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo))

                        If (daysLeft > 65) Or (daysLeft < 0) Then Return False '>>> SOFTWARE IS OUT OF DATE! USE NEWER VERSION!
                        Return True
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            Catch ex As Exception
                LogEvent(">>> ERROR in CheckLicense: " & ex.Message, EventLogEntryType.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Forwards to DecryptString128Bit with the given key.
        ''' </summary>
        Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
            Return DecryptString128Bit(Data, strKey)
        End Function

        ''' <summary>
        ''' Any exception from psEncrypt counts as a mismatch.
        ''' </summary>
        Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
            Try
                Return (psEncrypt(strData, strKey) = strReg)
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Turns pairs of hex digits into characters, so "4142" gives "AB". An odd length or an
        ''' invalid pair gives an empty string.
        ''' </summary>
        Private Function ConvertStringFromHex(ByVal strHex As String) As String
            Try
                ConvertStringFromHex = ""

                Dim i As Integer
                Dim newValue As String = ""
                Dim strlen As Integer = Len(strHex)
                If Not strlen Mod 2 = 0 Then Exit Function

                For i = 1 To strlen Step 2
                    newValue = newValue & Chr(CInt("&H" & Mid(strHex, i, 2)))
                Next

                Return newValue
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Reads the shared ini, decrypted if needed by GetDecrypted, through a temporary file and
    ''' applies its [CONFIGURATION] section. Only AUTOSTARTSERVICES and LOGDIRECTORY are used, with
    ''' keys compared in upper case. The log directory is also written to %WINDIR%\$_logdir.info,
    ''' and the temporary file is always deleted.
    ''' </summary>
    Friend Sub LoadConfiguration(ByVal inifile As String)
        Dim tempFile As String = System.IO.Path.GetTempFileName
        Try
            File.WriteAllText(tempFile, GetDecrypted(inifile), System.Text.Encoding.Default)

            Using reader As StreamReader = New StreamReader(tempFile, System.Text.Encoding.Default)
                Do While Not reader.EndOfStream
                    Dim sLine As String = reader.ReadLine
                    If sLine.StartsWith("[CONFIGURATION]") Then
                        Do While Not reader.EndOfStream
                            sLine = reader.ReadLine
                            ' The section ends at the next line starting with '['.
                            If sLine.StartsWith("[") Then
                                Exit Do
                            Else
                                ' The regex is greedy, so the key is everything before the last
                                ' '='. LogDirectory=D:\Logs gives key LOGDIRECTORY and value
                                ' D:\Logs; a line without '=' stays whole and matches neither key.
                                If Regex.Replace(sLine, "(.+)=(.*)", "$1").ToUpper = "AUTOSTARTSERVICES" Then
                                    ' VB converts the text to Boolean, accepting True or 1 for
                                    ' example. Text that does not convert throws into the outer
                                    ' Catch, which ends the parsing and skips the $_logdir.info
                                    ' write.
                                    gConfiguration.AutoStartServices = Regex.Replace(sLine, "(.+)=(.*)", "$2")
                                ElseIf Regex.Replace(sLine, "(.+)=(.*)", "$1").ToUpper = "LOGDIRECTORY" Then
                                    gConfiguration.Logdir = Regex.Replace(sLine, "(.+)=(.*)", "$2")
                                End If
                            End If
                        Loop
                    End If
                Loop
            End Using
            Try
                File.WriteAllText(Environment.GetEnvironmentVariable("WINDIR") & "\$_logdir.info", gConfiguration.Logdir)
            Catch ex As Exception

            End Try
        Catch ex As Exception

        Finally
            If File.Exists(tempFile) Then File.Delete(tempFile)
        End Try
    End Sub

    ''' <summary>
    ''' A file whose first line is exactly ";" is plain text, and any other first line counts as
    ''' encrypted. A file that cannot be read counts as plain.
    ''' </summary>
    Private Function isEncrypted(ByVal strFilename As String) As Boolean
        Try
            Using reader As StreamReader = New StreamReader(strFilename, System.Text.Encoding.Default)
                With reader
                    If (.ReadLine = ";") Then
                        .Close()
                        Return False
                    Else
                        .Close()
                        Return True
                    End If
                End With
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Plain files are returned as read. Encrypted ones are tried with newDecrypt and then
    ''' DecryptString128Bit, both keyed by GetMachineID. A result counts only if it starts with ';',
    ''' the marker isEncrypted looks for; otherwise the raw file text is returned. Errors are logged
    ''' and give an empty string, which leaves the configuration at its defaults.
    ''' </summary>
    Private Function GetDecrypted(ByVal strFilename As String) As String
        Try
            If isEncrypted(strFilename) Then
                Dim strData As String = ""
                Using reader As StreamReader = New StreamReader(strFilename, System.Text.Encoding.Default)
                    strData = reader.ReadToEnd
                    reader.Close()
                End Using

                Dim strRes As String = newDecrypt(strData, GetMachineID)
                If (strRes.Substring(0, 1) <> ";") Then
                    strRes = DecryptString128Bit(strData, GetMachineID)
                End If

                If (strRes.Substring(0, 1) = ";") Then
                    Return strRes
                Else
                    Return strData
                End If
            Else
                Return File.ReadAllText(strFilename, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            Log(">>> ERROR in GetDecrypted:" & ex.Message, LogMessageEnum.eError)
            Return ""
        End Try
    End Function

    '>>> Always returns the same ID for this machine
    Friend Function GetMachineID() As String
        ' Returns the first baseboard serial number from WMI followed by the upper-case computer
        ' name, or only the computer name when WMI fails or returns nothing. A new board or
        ' computer name therefore changes the key for ini files encrypted with it.
        Try
            Dim searcher As New ManagementObjectSearcher("Select SerialNumber FROM Win32_BaseBoard")
            For Each wmi As ManagementObject In searcher.Get
                Return wmi("SerialNumber").ToString & SystemInformation.ComputerName.ToUpper
            Next
        Catch ex As Exception

        End Try
        Return SystemInformation.ComputerName.ToUpper
    End Function

    ''' <summary>
    ''' Blocking connect to the given host and port. A port string that CInt cannot convert, or a
    ''' refused or timed-out connection, gives False.
    ''' </summary>
    Private Function IsHostReachable(ByVal strServer As String, ByVal strPort As String) As Boolean
        Try
            Using myTcpClient As New TcpClient
                myTcpClient.Connect(strServer, CInt(strPort))
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With False, the form every call here uses, it returns RemoteOption decrypted with the
    ''' upper-case computer name, or an empty string when that value is missing, empty or fails.
    ''' With True it returns the first baseboard serial plus the upper-case computer name. The
    ''' result is part of the key for RemoteOption1 and RemoteOption2, so changing RemoteOption
    ''' makes older stored values unreadable.
    ''' </summary>
    Private Function GetComputerID(Optional ByVal bSerialNumber As Boolean = False) As String
        Try
            If (bSerialNumber = False) Then
                '>>> Get serialnumber from registry
                Try
                    Dim s As Object = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RemoteOption")
                    If (Not s Is Nothing) AndAlso (s.ToString <> "") Then
                        Return psDecrypt(s.ToString, SystemInformation.ComputerName.ToUpper)
                    End If
                Catch ex As Exception

                End Try
                Return ""
            Else
                Try
                    Dim searcher As New ManagementObjectSearcher("Select SerialNumber FROM Win32_BaseBoard")
                    For Each wmi As ManagementObject In searcher.Get
                        If (bSerialNumber) Then
                            Return wmi("SerialNumber").ToString & SystemInformation.ComputerName.ToUpper
                        Else
                            Return wmi("SerialNumber").ToString
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
        Return SystemInformation.ComputerName
    End Function

    ''' <summary>
    ''' Ensures a certificate with thumbprint gInfo.CertificateKEY is in LocalMachine\My. If it is
    ''' absent, Tools\webservice.key under the executable's directory is loaded with CertificatePW
    ''' and added, with PersistKeySet keeping its private key. Returns True when the certificate is
    ''' present or added; any error is logged and returns False. Runs again at every ListenerStart.
    ''' </summary>
    Private Function InstallCertificate() As Boolean
        Try
            Dim store As New X509Store(StoreName.My, StoreLocation.LocalMachine)

            store.Open(OpenFlags.ReadOnly)
            ' This local collection only decides whether to import; it does not update the
            ' module's certCollection.
            Dim certCollection As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
            store.Close()

            If certCollection.Count = 0 Then
                Dim certStore As X509Store = New X509Store(StoreName.My, StoreLocation.LocalMachine)
                certStore.Open(OpenFlags.ReadWrite)
                Dim cert As X509Certificate2 = New X509Certificate2(Application.StartupPath & "\Tools\webservice.key", gInfo.CertificatePW, X509KeyStorageFlags.PersistKeySet)

                certStore.Add(cert)
                Log("[MAIN] >>> Installed certificate in My-store", LogMessageEnum.eNormal)
                certStore.Close()
            End If
            Return True
        Catch ex As Exception
            Log(">>> ERROR: InstallCertificate:" & ex.Message, LogMessageEnum.eError)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Written into each log line as 0, 1 or 2.
    ''' </summary>
    Friend Enum LogMessageEnum
        eNormal
        eWarning
        eError
    End Enum

    ''' <summary>
    ''' Forwards the message and level to Log.
    ''' </summary>
    Friend Sub LogMessage(ByVal strMessage As String, ByVal mStatus As LogMessageEnum, Optional bLog As Boolean = False)
        Log(strMessage, mStatus)
    End Sub

    ''' <summary>
    ''' Appends one line, [dd-MM-yyyy HH:mm:ss.fff][level][SYS] [SERVER]text, to gLogfile. If the
    ''' file cannot be opened, it retries up to 10 times 250 ms apart, about 2.5 s, then drops the
    ''' message without further notice.
    ''' </summary>
    Friend Sub Log(ByVal txt As String, Optional ByVal lType As LogMessageEnum = LogMessageEnum.eNormal)
        Try
            Dim strType As String = ""
            Select Case lType
                Case LogMessageEnum.eNormal
                    strType = "0"
                Case LogMessageEnum.eWarning
                    strType = "1"
                Case LogMessageEnum.eError
                    strType = "2"
            End Select

            Dim counter As Integer = 0
            Do While (counter < 10)
                Try
                    ' The file is opened in append mode and closed again for each line.
                    Using writer As StreamWriter = New StreamWriter(gLogfile, True, System.Text.Encoding.Default)
                        writer.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "][" & strType & "][SYS] [SERVER]" & txt)
                    End Using

                    counter = 10
                Catch ex As Exception
                    counter += 1
                    Threading.Thread.Sleep(250)
                End Try
            Loop
        Catch ex As Exception
            LogEvent("ERROR in Log:" & ex.Message & vbCrLf & lType.ToString & ":" & txt, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes to the Windows event log under source &lt;ServiceName&gt;rc; any failure is ignored.
    ''' </summary>
    Friend Sub LogEvent(ByVal Message As String, ByVal logType As EventLogEntryType)
        Try
            EventLog.WriteEntry(gInfo.ServiceName & "rc", Message, logType)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the two service hosts and connects the proxies. The buffered host serves
    ''' &lt;RemoteControlService&gt; and the streamed one &lt;RemoteControlService&gt;fs, both on
    ''' lPort, with client certificates checked by clsClientCertificateValidator. It returns True
    ''' only after ConnectServer succeeds and the service reports Started, each waited for up to 120
    ''' one-second tries. On .NET with certCollection not holding exactly one entry, it returns
    ''' False without logging.
    ''' </summary>
    Private Function ListenerStart() As Boolean
        Try
            Log("[LISTENER_START] Starting...", LogMessageEnum.eNormal)

            If gMonoWcf OrElse InstallCertificate() Then
                If gMonoWcf OrElse (certCollection.Count = 1) Then
                    ' Local host binding that shadows the module field. Its elements must match
                    ' the module's myCustomBinding, built in RunRemoteControl, which the client
                    ' proxy uses.
                    Dim myCustomBinding As New CustomBinding
                    myCustomBinding.OpenTimeout = New TimeSpan(0, 1, 0)
                    myCustomBinding.CloseTimeout = New TimeSpan(0, 1, 0)
                    myCustomBinding.SendTimeout = New TimeSpan(0, 30, 0)
                    myCustomBinding.ReceiveTimeout = New TimeSpan(0, 30, 0)
                    '>>> Encryption

                    Dim transportSecurity As New SslStreamSecurityBindingElement
                    transportSecurity.RequireClientCertificate = True
                    If Not gMonoWcf Then transportSecurity.SslProtocols = System.Security.Authentication.SslProtocols.Tls12
                    If Not gMonoWcf Then myCustomBinding.Elements.Add(transportSecurity)

                    Dim encoding As New BinaryMessageEncodingBindingElement
                    If Not gMonoWcf Then encoding.CompressionFormat = CompressionFormat.None
                    encoding.ReaderQuotas.MaxStringContentLength = 262144000
                    myCustomBinding.Elements.Add(encoding)

                    Dim transport As New TcpTransportBindingElement
                    transport.MaxReceivedMessageSize = 262144000
                    transport.MaxBufferSize = 262144000
                    transport.TransferMode = System.ServiceModel.TransferMode.Buffered
                    myCustomBinding.Elements.Add(transport)

                    myCustomBinding = New CustomBinding(myCustomBinding)

                    ' On Mono the single service instance is made here, before calls come: made by the first
                    ' calls, two at once could each make one and leave it not started.
                    wcfRemoteControlHost = If(gMonoWcf, New ServiceModel.ServiceHost(New wcfRemoteControl.wcfRemoteControl), New ServiceModel.ServiceHost(GetType(wcfRemoteControl.wcfRemoteControl)))
                    ' Custom validation replaces the chain check with the thumbprint test, and
                    ' revocation is not checked.
                    wcfRemoteControlHost.Credentials.ClientCertificate.Authentication.CertificateValidationMode = ServiceModel.Security.X509CertificateValidationMode.Custom
                    wcfRemoteControlHost.Credentials.ClientCertificate.Authentication.CustomCertificateValidator = New clsClientCertificateValidator()
                    wcfRemoteControlHost.Credentials.ClientCertificate.Authentication.RevocationMode = System.Security.Cryptography.X509Certificates.X509RevocationMode.NoCheck

                    ' The host authenticates with the same certificate that the client presents.
                    If Not gMonoWcf Then wcfRemoteControlHost.Credentials.ServiceCertificate.SetCertificate(StoreLocation.LocalMachine, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)
                    wcfRemoteControlHost.AddServiceEndpoint(GetType(wcfRemoteControl.IwcfRemoteControl), myCustomBinding, New Uri("net.tcp://localhost:" & lPort & "/" & gInfo.RemoteControlService))
                    If gMonoWcf Then wcfRemoteControlHost.AddServiceEndpoint(GetType(wcfRemoteControl.IwcfRemoteControl), myCustomBinding, New Uri("net.tcp://localhost:" & lPort & "/" & gInfo.RemoteControlService & "fs"), New Uri("net.tcp://localhost:" & lPort & "/" & gInfo.RemoteControlService))
                    wcfRemoteControlHost.Open()


                    Dim myCustomBinding2 As New CustomBinding
                    myCustomBinding2.OpenTimeout = New TimeSpan(0, 1, 0)
                    myCustomBinding2.CloseTimeout = New TimeSpan(0, 1, 0)
                    myCustomBinding2.SendTimeout = New TimeSpan(0, 30, 0)
                    myCustomBinding2.ReceiveTimeout = New TimeSpan(0, 30, 0)
                    '>>> Encryption

                    Dim transportSecurity2 As New SslStreamSecurityBindingElement
                    transportSecurity2.RequireClientCertificate = True
                    If Not gMonoWcf Then transportSecurity2.SslProtocols = System.Security.Authentication.SslProtocols.Tls12
                    If Not gMonoWcf Then myCustomBinding2.Elements.Add(transportSecurity2)

                    Dim encoding2 As New BinaryMessageEncodingBindingElement
                    If Not gMonoWcf Then encoding2.CompressionFormat = CompressionFormat.None
                    encoding2.ReaderQuotas.MaxStringContentLength = 262144000
                    myCustomBinding2.Elements.Add(encoding2)

                    Dim transport2 As New TcpTransportBindingElement
                    transport2.MaxReceivedMessageSize = 262144000
                    transport2.MaxBufferSize = 262144000
                    transport2.TransferMode = System.ServiceModel.TransferMode.Streamed
                    myCustomBinding2.Elements.Add(transport2)

                    myCustomBinding2 = New CustomBinding(myCustomBinding2)

                    ' The streamed host is built from the service type on both runtimes, but it is
                    ' opened only outside Mono.
                    wcfRemoteControlHost2 = New ServiceModel.ServiceHost(GetType(wcfRemoteControl.wcfRemoteControl))
                    wcfRemoteControlHost2.Credentials.ClientCertificate.Authentication.CertificateValidationMode = ServiceModel.Security.X509CertificateValidationMode.Custom
                    wcfRemoteControlHost2.Credentials.ClientCertificate.Authentication.CustomCertificateValidator = New clsClientCertificateValidator()
                    wcfRemoteControlHost2.Credentials.ClientCertificate.Authentication.RevocationMode = System.Security.Cryptography.X509Certificates.X509RevocationMode.NoCheck

                    If Not gMonoWcf Then wcfRemoteControlHost2.Credentials.ServiceCertificate.SetCertificate(StoreLocation.LocalMachine, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)
                    wcfRemoteControlHost2.AddServiceEndpoint(GetType(wcfRemoteControl.IwcfRemoteControl), myCustomBinding2, New Uri("net.tcp://localhost:" & lPort & "/" & gInfo.RemoteControlService & "fs"))
                    If Not gMonoWcf Then wcfRemoteControlHost2.Open()

                    Dim counter As Integer = 0
                    ' ConnectServer is retried once a second; after 120 failures, about two
                    ' minutes, the start fails.
                    Do While ConnectServer() = False And counter < 120
                        counter += 1
                        System.Threading.Thread.Sleep(1000)
                    Loop
                    If (counter = 120) Then
                        Log("[LISTENER_START] ERROR: Could not connect with sever! [1]", LogMessageEnum.eError)
                        Return False
                    End If
                    counter = 0
                    ' Then server.Started is polled over the channel once a second, up to 120
                    ' times.
                    Do While server.Started = False And counter < 120
                        counter += 1
                        System.Threading.Thread.Sleep(1000)
                    Loop
                    If (counter = 120) Then
                        Log("[LISTENER_START] ERROR: Could not connect with sever! [2]", LogMessageEnum.eError)
                        Return False
                    End If

                    Log("[LISTENER_START] channel is using binary message encoding with SSL (TLS12) encryption", LogMessageEnum.eNormal)
                    Log("[LISTENER_START] === STARTED ===", LogMessageEnum.eNormal)
                    Return True
                End If
            Else
                Log("[LISTENER_START] ERROR: Could not find required certificate for SSL encryprion!", LogMessageEnum.eError)
                ' Without a certificate, both hosts from any previous start are aborted.
                If Not wcfRemoteControlHost Is Nothing Then wcfRemoteControlHost.Abort()
                If Not wcfRemoteControlHost2 Is Nothing Then wcfRemoteControlHost2.Abort()
            End If
        Catch ex As Exception
            Log("[LISTENER_START] ERROR: " & ex.Message, LogMessageEnum.eNormal)
            If Not wcfRemoteControlHost Is Nothing Then wcfRemoteControlHost.Abort()
            If Not wcfRemoteControlHost2 Is Nothing Then wcfRemoteControlHost2.Abort()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Shuts the service down through the proxies, aborts their factories, then aborts both hosts
    ''' without a graceful close; on error the hosts are aborted in the Catch.
    ''' </summary>
    Private Sub ListenerStop()
        Try
            Log("[LISTENER_STOP] Stopping...", LogMessageEnum.eNormal)

            DisconnectServer()

            wcfRemoteControlHost.Abort()
            wcfRemoteControlHost2.Abort()
            Log("[LISTENER_STOP] === STOPPED ===", LogMessageEnum.eNormal)
        Catch ex As Exception
            Log("[LISTENER_STOP] " & ex.Message, LogMessageEnum.eError)
            wcfRemoteControlHost.Abort()
            wcfRemoteControlHost2.Abort()
        End Try
    End Sub
End Module
