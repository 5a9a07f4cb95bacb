Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions
Imports Dart.Ftp
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Threading
Imports System.Threading.Thread

Module modFTPcommon
    Private lFileList As New Collection
    Private lStableList As New Collection
    Private lFileCounter As Integer = 0
    Private lCheckStableTime As Boolean = False
    Private lStableTime As Integer = 0
    Private lCurrentDirectory As String = ""
    Private lRemoteDirectory As String = ""
    Private lSearchPattern As String
    Private lTrace As Boolean = False
    Private lTraceLogfile As String = ""
    Private lIgnoreName As Boolean = False
    Private lRootPath As String = ""
    Private mainRoot As String = ""
    Private GlobalError As modCommon.LogMessageEnum = modCommon.LogMessageEnum.eError

    Private WithEvents DartFTP As Dart.Ftp.Ftp
    ''' <summary>
    ''' Library errors are always logged at error level, whatever GlobalError says.
    ''' </summary>
    Private Sub DartFTP_Error(sender As Object, e As ErrorEventArgs) Handles DartFTP.Error
        LogMessage(">>> ERROR in FTP: " & e.GetException.Message, LogMessageEnum.eError, True)
    End Sub

    Dim _FTP_BUFFERSIZE_ As Integer = 524288

    ''' <summary>
    ''' Resets per-attempt state. mainRoot and GlobalError are left alone; the retry loops set
    ''' GlobalError themselves. All of this state lives in the module, so every call in the process
    ''' shares it.
    ''' </summary>
    Private Sub FTPinit()
        Try
            lSearchPattern = ""
            lFileCounter = 0
            lCheckStableTime = False
            lStableTime = 0
            lCurrentDirectory = ""
            lRemoteDirectory = ""
            lTrace = False
            lTraceLogfile = ""
            lIgnoreName = False
            lRootPath = ""
            lFileList = New Collection
            lStableList = New Collection
        Catch ex As Exception
            If ex.Message.Trim <> "" Then
                LogMessage(">>> ERROR in FTPinit:" & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This callback decides whether the TLS handshake goes ahead. With no policy errors the
    ''' certificate is accepted. Otherwise each error class is judged separately, and any rejected
    ''' class makes the result False.
    ''' </summary>
    Private Function remoteCertificateValidation(ByVal sender As Object, ByVal remoteCertificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Try

            '
            ' The default validation procedure for .NET just ignores the certificate name mismatch
            ' situation.  That is, if the hostname used to connect to the server is different then
            ' the name in the certificate, then the default validation ignores it.  In this custom
            ' validation procudure, we show how it can be manually checked.
            '
            If sslPolicyErrors = SslPolicyErrors.None Then
                ' No certificate errors.  We're done.
                Return True
            End If

            Dim ret As Boolean = True
            Dim Err As String = ""

            If (sslPolicyErrors And SslPolicyErrors.RemoteCertificateNotAvailable) = SslPolicyErrors.RemoteCertificateNotAvailable Then
                ' There is no certificate.
                Err &= vbNewLine & " - The server did not present a certificate." & vbNewLine
                ret = False
            Else
                ' With 'Ignore Name' set, a host name mismatch alone is accepted and logged at
                ' normal level. A chain error found below still turns the result to False.
                If (sslPolicyErrors And SslPolicyErrors.RemoteCertificateNameMismatch) = SslPolicyErrors.RemoteCertificateNameMismatch Then
                    If lIgnoreName Then
                        ' This accepts the mismatch only. The chain test below still runs.
                        LogMessage(">>> The certificate name does not match the authenticated name, but 'Ignore Name' is enabled!", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        ret = True
                    Else
                        Err &= vbNewLine & " - The certificate name does not match the authenticated name." & vbNewLine
                        ret = False
                    End If
                End If

                If (sslPolicyErrors And SslPolicyErrors.RemoteCertificateChainErrors) = SslPolicyErrors.RemoteCertificateChainErrors Then
                    For Each s As X509ChainStatus In chain.ChainStatus
                        ' Revocation that cannot be checked, whether unknown or offline, is not
                        ' treated as a chain error. Any other non-NoError status rejects the
                        ' certificate and adds its text to the log.
                        If s.Status = X509ChainStatusFlags.RevocationStatusUnknown Then
                            Continue For
                        End If

                        If s.Status = X509ChainStatusFlags.OfflineRevocation Then
                            Continue For
                        End If

                        If s.Status <> X509ChainStatusFlags.NoError Then
                            Err &= vbNewLine & " - " & s.StatusInformation
                            ret = False
                        End If
                    Next
                End If
            End If

            If Not ret Then
                LogMessage(">>> ERROR: " & Err, LogMessageEnum.eError, True)
            Else
                If Err <> "" Then
                    LogMessage(">>> remoteCertificateValidation: " & Err, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            End If

            Return ret

        Catch ex As Exception
            ' If the callback throws, it returns the Boolean default False, so the certificate is
            ' rejected.
            LogMessage(">>> ERROR in remoteCertificateValidation: " & ex.Message, GlobalError, True)
        End Try
    End Function

    ''' <summary>
    ''' A client certificate is offered only when the server has presented one and exactly one local
    ''' certificate is configured. Zero or several configured certificates mean none is sent.
    ''' </summary>
    Private Function LocalCertificateSelection(ByVal sender As Object, ByVal targetHost As String, ByVal localCertificates As X509CertificateCollection, ByVal remoteCertificate As X509Certificate, ByVal acceptableIssuers As String()) As X509Certificate
        ' If we have a remote certificate, assume we're good.
        If remoteCertificate Is Nothing Then Return Nothing
        If localCertificates.Count = 1 Then Return localCertificates(0)
        Return Nothing
    End Function

    Private Sub DisableLogEvents()
        ' This removes the handlers FTPconnect stored in _Connection. It is only meaningful after
        ' tracing was set up there.
        lTrace = False
        RemoveHandler _Connection.Log, _LogEventHandler
        RemoveHandler _Connection.StateChanged, _StateEventHandler
    End Sub

    Private Sub LogHandler(ByVal obj As Object, ByVal e As Dart.Ftp.DataEventArgs)
        Try
            ' DataDirection = 0 if the data was read, otherwise it is 1 for write.
            Dim sDir As String
            ' Direction 0 means data read from the server (<---), and anything else means data
            ' written to it (--->). No newline is added, because the data already carries its own
            ' line breaks.
            sDir = If(CInt(e.Data.Direction) = 0, "[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] <--- ", "[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] ---> ")

            ' Text data is broken into lines.
            sDir &= e.Data.ToString()
            Using sw As New System.IO.StreamWriter(lTraceLogfile, True)
                sw.Write(sDir)
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in LogHandler: " & ex.Message, LogMessageEnum.eError, True)
            ' After the first write failure, tracing stays off for the rest of the attempt, so the
            ' failure is logged only once.
            DisableLogEvents()
        End Try
    End Sub

    ' This is a logging event designed to illustrate how operations happen
    ' on the FTP connection.  You should use the appropriate State members to
    ' determine if the FTP client is connected and authenticated.
    '
    Private Sub StateHandler(ByVal obj As Object, ByVal e As EventArgs)
        Try
            Using sw As New System.IO.StreamWriter(lTraceLogfile, True)
                sw.WriteLine("[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] [StateChange] " & DartFTP.Connection.State.ToString())
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in LogHandler: " & ex.Message, LogMessageEnum.eError, True)
            DisableLogEvents()
        End Try
    End Sub

    Private _Connection As Dart.Ftp.TcpBase
    Private _LogEventHandler As EventHandler(Of Dart.Ftp.DataEventArgs)
    Private _StateEventHandler As EventHandler

    Private Sub Log2Trace(strMessage As String)
        Try
            Using sw As New System.IO.StreamWriter(lTraceLogfile, True)
                sw.Write("[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "][DEBUG] " & strMessage & vbNewLine)
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in Log2Trace: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Friend Function FTPconnect(Data() As String, DataOrg() As String) As Boolean
        Try
            Dim iTimeout As Integer

            ' reading the datamodel
            If Data(40) = "" Then
                ' Empty protocol and data-encryption settings default to "Default" and "0" before
                ' the selects below read them.
                Data(40) = "Default"
            End If
            If Data(41) = "" Then
                Data(41) = "0"
            End If

            '*** INITIALIZE CLIENT
            DartFTP = New Dart.Ftp.Ftp()

            With DartFTP
                If lTrace Then
                    ' Logging events allow you to see the operations
                    '
                    _LogEventHandler = New EventHandler(Of Dart.Ftp.DataEventArgs)(AddressOf LogHandler)
                    _StateEventHandler = New EventHandler(AddressOf StateHandler)

                    ' The connection and handlers are kept in fields so that DisableLogEvents can
                    ' remove the same instances later.
                    _Connection = .Connection
                    AddHandler _Connection.Log, _LogEventHandler
                    AddHandler _Connection.StateChanged, _StateEventHandler

                    LogMessage(" • tracelog is enabled: " & lTraceLogfile, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If

                ' Configuration variables
                Dim hostName As String = ""
                ' Any text containing four dot-separated groups of 1 to 3 digits counts as an
                ' address, and the lookup is skipped.
                Dim hostAddress As String = ""

                ' The client simply connects to a host using the hostName and port in the configuration
                ' variables.  The client can accept an IP address or a hostname.
                If Not System.Text.RegularExpressions.Regex.IsMatch(Data(1), "\b\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}\b") Then
                    LogMessage(" • resolving host [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' Resolve the name of the host.
                    Dim ipHostInfo As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Data(1))
                    ' Only the first resolved address is used, and only in the connect log line.
                    ' The endpoint below is built from Data(1) as given. A failed lookup throws to
                    ' the outer catch, which returns False.
                    hostAddress = ipHostInfo.AddressList(0).ToString()
                    hostName = ipHostInfo.HostName
                Else
                    ' We know that the host configuration variable was actually an address.
                    hostName = Data(1)
                    hostAddress = Data(1)
                End If

                ' Block operations timeout (in milliseconds)
                iTimeout = Integer.Parse(Data(12)) * 1000
                ' Data(12) is in seconds. For example 30 gives 30000 ms. Non-numeric text throws
                ' and FTPconnect returns False.
                .Timeout = iTimeout

                With .Session
                    ' Do not use ascii translation
                    .AsciiExtensions.Enabled = False

                    ' How the client connects to the internet
                    .RemoteEndPoint = New Dart.Ftp.IPEndPoint(Data(1), Integer.Parse(Data(4)))

                    ' The optimal size of a buffer should be based on the typical size of the files being transfered.
                    ' If the files tend to be large, then buffer size should be larger to avoid repetitive calls by the
                    ' client to fill or write the buffer.
                    .ProgressSize = Int32.MaxValue
                    ' Both buffers are 524288 bytes (512 KiB).
                    .ReceiveBufferSize = _FTP_BUFFERSIZE_
                    .SendBufferSize = _FTP_BUFFERSIZE_

                    ' Connection rates can be throttled
                    .MaxRate = Integer.Parse(Data(29)) * 1024

                    ' On initial connection, you can use either a passive or active setting.
                    ' Passive allows the client to connect on the specified port.
                    ' It is generally used when the client is behind a firewall
                    ' Active allows the client to listen first and the server will call it.
                    If Data(15) = "1" Then
                        ' Secure-passive applies only when passive mode is on. Data(35) is ignored
                        ' in active mode.
                        If Data(35) = "1" Then
                            .ConnectType = Dart.Ftp.DataConnectType.SecurePassive
                            LogMessage(" • connection type: secure-passive", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        Else
                            .ConnectType = Dart.Ftp.DataConnectType.Passive
                            LogMessage(" • connection type: passive", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        End If
                    Else
                        .ConnectType = Dart.Ftp.DataConnectType.Active
                    End If
                    .Username = Data(2)
                    .Password = Data(3)

                    Select Case Data(24)
                        Case "None"
                            .Proxy.Type = ProxyType.None
                        Case "Socks V4"
                            .Proxy.Type = ProxyType.Socks4
                        Case "Socks V5"
                            .Proxy.Type = ProxyType.Socks5
                        Case "SITE Hostname"
                            .Proxy.Type = ProxyType.SITEHostname
                        Case "USER"
                            .Proxy.Type = ProxyType.USER
                        Case "OPEN"
                            .Proxy.Type = ProxyType.OpenSite
                        Case "HTTP Connect"
                            .Proxy.Type = ProxyType.HTTPConnect
                    End Select

                    If .Proxy.Type <> ProxyType.None Then
                        .Proxy.RemoteEndPoint = New Dart.Ftp.IPEndPoint(Data(25), Integer.Parse(Data(26)))
                        .Proxy.Username = Data(27)
                        .Proxy.Password = Data(28)
                    End If

                    LogMessage(" • security mode: " & Data(20), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

                    Select Case Data(20)
                        Case "None"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.None
                        Case "Explicit"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Explicit
                        Case "ExplicitSSL"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.ExplicitSSL
                        Case "ExplicitTLS"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.ExplicitTLS
                        Case "ExplicitTLSC"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.ExplicitTLSC
                        Case "ExplicitTLSP"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.ExplicitTLSP
                        Case "ExplicitControlOnly"
                            ' Insecurely transits data
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Explicit
                            ' The control-only modes clear Data(41) before EncryptData reads it,
                            ' so the data channel stays unencrypted. Data is the caller's array,
                            ' so this change also holds for later retries.
                            Data(41) = "0"
                        Case "Implicit"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Implicit
                        Case "ImplicitControlOnly"
                            ' Insecurely transits data
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Implicit
                            Data(41) = "0"
                    End Select

                    ' Data(41) is converted from text to Boolean, so "0" means False and "1" means
                    ' True. An unknown Data(20) or Data(40) leaves the library default in place.
                    .Security.EncryptData = Data(41)

                    ' If you now need to set SSL protocols on the client, here is an example
                    ' from the .NET Framework.
                    '
                    LogMessage(" • security protocol: " & Data(40), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    Select Case Data(40)
                        Case "None"
                            .Security.Protocols = SslProtocols.None
                        Case "Default"
                            .Security.Protocols = SslProtocols.Tls12
                        Case "SSL2"
                            .Security.Protocols = SslProtocols.Ssl2
                        Case "SSL3"
                            .Security.Protocols = SslProtocols.Ssl3
                        Case "TLS"
                            .Security.Protocols = SslProtocols.Tls
                        Case "TLS11"
                            .Security.Protocols = SslProtocols.Tls11
                        Case "TLS12"
                            .Security.Protocols = SslProtocols.Tls12
                    End Select

                    ' For convenience, if the client stream is used to send and receive commands, we can just
                    ' use that connection to negotiate SSL or TLS.  There are several settings that affect the
                    ' negotiation as well.  We could decide to fail because the server is using an invalid
                    ' certificate, for example, or not specify a certificate (using Anonymous settings instead).
                    ' You can set a certificate validation callback procedure to customize as well.
                    .Security.ValidationCallback = AddressOf remoteCertificateValidation

                    ' If a certificate selection callback is set, you'll get a chance to look at the
                    ' certificates offered by the server and use one of the client certificates.  This
                    ' is ONLY done if the client actually wants to authenticate with a certificate.  Although
                    ' this setting allows for incoming certs to be verified, the client has no way of verifying
                    ' the authenticity of the server's certificate.
                    .Security.SelectionCallback = AddressOf LocalCertificateSelection

                    ' In order to for the client and server to authenticte themselves by certificate (if the
                    ' setting were enabled on the server), each side (client or server) needs to present a
                    ' certificate that will be trusted or validated by the other.  Trust is set using a policy
                    ' with the operating system on either side.
                    If Data(20) <> "None" And Data(34) <> "" Then
                        .Security.CheckCertificateRevocation = Data(21)
                        Dim st As X509Store = Nothing
                        Select Case Data(33)
                            Case "CurrentUser"
                                st = New X509Store(StoreLocation.CurrentUser)
                            Case "LocalMachine"
                                st = New X509Store(StoreLocation.LocalMachine)
                        End Select

                        ' The single-argument X509Store constructor opens the personal (My) store.
                        ' Data(33) must be CurrentUser or LocalMachine. Any other value leaves st
                        ' as Nothing, this call throws, and FTPconnect returns False.
                        st.Open(OpenFlags.OpenExistingOnly)

                        Dim ListOfCertificates As X509Certificate2Collection = st.Certificates

                        Dim X509cert2Enum As X509Certificate2Enumerator = ListOfCertificates.GetEnumerator
                        While X509cert2Enum.MoveNext
                            Dim curr As X509Certificate2 = X509cert2Enum.Current
                            Dim CertInfo As String = curr.SerialNumber & " (" & curr.IssuerName.Name & ")"
                            ' The configured value must equal the serial number followed by the
                            ' issuer in parentheses, for example "0A1B (CN=Some CA)". Every store
                            ' entry that matches is added. With more than one match,
                            ' LocalCertificateSelection offers none of them.
                            If CertInfo = Data(34) Then
                                .Security.Certificates.Add(curr)
                                LogMessage(" • added certificate " & Data(34), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                        End While
                        st.Close()

                    End If
                End With

                If hostName = hostAddress Then
                    LogMessage(" • connecting To " & hostName & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                Else
                    LogMessage(" • connecting To " & hostName & " [" & hostAddress & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If

                ' Direct the client to connect
                Try
                    ' Connect and authenticate failures close any half-open connection and return
                    ' False at the GlobalError level. During a retry loop that level is a warning
                    ' until the last attempt.
                    .Connect()

                    ' Send the authentication
                    .Authenticate()

                    ' It is important to know the underlying encoding of the server file system.
                    ' For example, Windows based servers may support UTF-8 encoding, where UNIX servers
                    ' may not.  In this case, all RFC 2640 compliant servers should indicate that the
                    ' FEAT command will return the following string: UTF8.
                    ' The operating system of the server is NOT a sufficent indication.  There are UNIX
                    ' servers that support UTF8 paths, just as there are Windows servers that do not
                    ' support UTF8. For example, Windows servers running IIS will not support UTF8.  So just
                    ' because the server is Windows-based does not mean UTF8 is supported.
                    Dim OptsFailure As Boolean = False

                    ' A 2xx reply to OPTS UTF8 On means success. Codes above 299 mark a failure,
                    ' and the command is sent once more below. If FEAT does not report UTF8, the
                    ' encoding is never changed and Data(39) is ignored.
                    If .Features.Utf8Encoding Then
                        ' If FEAT says UTF8 is supported, there is still some chance that the feature
                        ' wasn't set to on.  If this is not done, then that chance allows for the encoding
                        ' to change within the current session, and if FEAT was cached or not tested, then
                        ' different behaviors will result.  It may be possible to catch the issue on the
                        ' NLST command analysis, but there are other cases where files that have UTF8 in
                        ' the path will not work.
                        If .Send("OPTS UTF8 On").Code > 299 Then
                            OptsFailure = True
                        End If

                        If Data(39) <> "" Then
                            .Encoding = GetEncoding(Data(39), "")
                            LogMessage(" • encoding set to [" & Data(39) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        Else
                            .Encoding = System.Text.Encoding.UTF8
                        End If
                    End If

                    ' If UTF8 is working, SJIS (language encoding) does not guarantee
                    ' correctness or as the best solution, should not be done.  UNIX and Windows servers
                    ' that support UTF8 should be able to read all languages natively without the need for
                    ' special encoding.  UTF8 can display all language characters in file paths with singular
                    ' encoding setting.
                    If .Features.Utf8Encoding Then
                        If OptsFailure Then
                            ' I had mentioned that RFC 2640 indicates that servers that support UTF8 should
                            ' have that reported on the FEAT command.  There are servers that will support it however
                            ' both report that they do support it, but that the feature is actually off by default.
                            ' The RFC also states that available commands are reported without the ON or OFF indication.
                            ' This could leave a risk that when a different client connects, the encoding is set to UTF8,
                            ' however, some clients may not have set the OPTS UTF8 on before the earlier client disconnects.
                            ' Also, a server could easily show that it is a file system that is mapped using utf8 but
                            ' has no allowance for being turned on and off within sessions.
                            ' The solution is to run the OPTS UTF8 On on the connection startup.  Otherwise, you can't tell
                            ' if the files and folders are really not compatible with UTF8.  Still, a server could lie to you
                            ' but, if you run the OPTS UTF8 On, then you will at least get the best chance.
                            .Send("OPTS UTF8 On")
                            If Data(39) <> "" Then
                                .Encoding = GetEncoding(Data(39), "")
                            Else
                                .Encoding = System.Text.Encoding.UTF8
                            End If
                        End If
                    End If

                Catch ex As Exception
                    If .Connected Then
                        .Close()
                    End If
                    LogMessage(">>> Error In FTPconnect: " & ex.Message, GlobalError, True)
                    Return False
                End Try

                ' Since many FTP servers are configured differently, your session may initially be in
                ' a folder that is not accessible.  It is always a good idea to set the appropriate
                ' working directory on your FTP server.
                If Data(36) <> "1" Then
                    ' Get the current directory
                    lCurrentDirectory = .GetDirectory
                    ' A trailing separator is trimmed, so a root of "/" becomes "". Callers later
                    ' map an empty directory back to "/". In secure mode (Data(36) = "1") the
                    ' directory is never read and stays "".
                    If lCurrentDirectory.EndsWith("/") Or lCurrentDirectory.EndsWith("\") Then
                        ' Knock off the extra / that nsoftware is returning
                        ' Problem seems to be solved in beta 6
                        lCurrentDirectory = lCurrentDirectory.Substring(0, lCurrentDirectory.Length - 1)
                    End If
                Else
                    LogMessage(" • secure mode is ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            End With
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in FTPconnect: " & ex.Message, GlobalError, True)
            Return False
        End Try
    End Function

    Friend Sub RetryFTPrename(ByVal Data() As String, ByVal DataOrg() As String)
        Try
            Dim i As Integer

            LogMessage("-- Renaming file on [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' Data(13) must be numeric, or Integer.Parse throws and no attempt runs. A negative
            ' value still gets one attempt, but it logs failures as warnings, because only "0"
            ' keeps the error level.
            GlobalError = LogMessageEnum.eError
            If Data(13) <> "0" Then
                GlobalError = LogMessageEnum.eWarning
            End If
            ' The single-attempt path ignores the result. There is nothing to retry.
            If Integer.Parse(Data(13)) < 1 Then
                FTPinit()
                RunFTPrename(Data, DataOrg)
            Else
                ' The first attempt plus Data(13) retries. For example "3" gives four attempts
                ' logged as Retry 1/3 to 3/3. Failures are logged as warnings until the last
                ' attempt, which is raised to error.
                For i = 1 To Integer.Parse(Data(13)) + 1
                    If i > 1 Then
                        LogMessage("-- Retry " & (i - 1).ToString & "/" & Data(13) & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If

                    If i = Integer.Parse(Data(13)) + 1 Then
                        GlobalError = LogMessageEnum.eError
                    End If
                    ' FTPinit runs before every attempt, so lists, counters, paths and trace
                    ' settings from a failed attempt don't carry over.
                    FTPinit()
                    If RunFTPrename(Data, DataOrg) Then
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Retry" & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Friend Sub RetryFTPupload(ByVal Data() As String, ByVal DataOrg() As String)
        Try
            Dim i As Integer

            LogMessage("-- Uploading to [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            GlobalError = LogMessageEnum.eError
            If Data(13) <> "0" Then
                GlobalError = LogMessageEnum.eWarning
            End If
            If Integer.Parse(Data(13)) < 1 Then
                FTPinit()
                RunFTPupload(Data, DataOrg)
            Else
                For i = 1 To Integer.Parse(Data(13)) + 1
                    If i > 1 Then
                        LogMessage("-- Retry " & (i - 1).ToString & "/" & Data(13) & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If

                    If i = Integer.Parse(Data(13)) + 1 Then
                        GlobalError = LogMessageEnum.eError
                    End If
                    FTPinit()
                    If RunFTPupload(Data, DataOrg) Then
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Retry" & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Function RunFTPupload(ByVal Data() As String, DataOrg() As String) As Boolean
        Try
            If Data(31) = "" Then
                Data(31) = "0"
            End If
            If Data(35) = "" Then
                Data(35) = "0"
            End If
            If Data(36) = "" Then
                Data(36) = "0"
            End If
            If Data(38) = "" Then
                Data(38) = "0"
            End If
            If Data(40) = "" Then
                Data(40) = "Default"
            End If
            If Data(41) = "" Then
                Data(41) = "0"
            End If
            If Data(42) = "" Then
                Data(42) = "0"
            End If

            Dim finfo As System.IO.FileInfo = New System.IO.FileInfo(Data(5))
            Dim remoteFilename As String = ""
            Dim renameFilename As String = ""
            Dim tempFilename As String = ""
            Dim lTime1 As DateTime
            Dim lTime2 As DateTime
            Dim lDifTime As Long
            Dim lAverageKBps As String = ""

            lRootPath = Data(6)
            If Data(19) = "1" Then
                lTrace = True
            End If
            ' Data(22) must convert to Boolean, for example 0, 1, True or False. Other text
            ' throws, and this attempt ends through ErrExit.
            lIgnoreName = Data(22)
            lTraceLogfile = Data(30)
            If FTPconnect(Data, DataOrg) Then
                If Data(7) = "1" AndAlso lRootPath <> "" Then
                    If Not CreateDirectoryTree(lRootPath) Then
                        ' The upload is skipped and the attempt fails, so the retry loop tries
                        ' again.
                        GoTo ErrExit
                    End If
                End If
                ' An empty Data(6) keeps the login directory. A directory that cannot be entered
                ' skips the upload, and the attempt fails.
                If lRootPath = "" OrElse DoCwd(lRootPath) Then
                    lRootPath = lCurrentDirectory
                    If lRootPath = "" Then
                        lRootPath = "/"
                    End If

                    LogMessage(" • working directory is " & lCurrentDirectory, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

                    If Data(8) <> "" And Data(36) = "1" Then
                        LogMessage(" • file will be renamed after upload", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                    If Data(38) = "1" Then
                        LogMessage(" • using random temporary filename", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If

                    ' if the file is bigger than 1024kb, write the filesize
                    If Int(finfo.Length / 1024) > 0 Then
                        ' Logged only from 1024 bytes up, with the kilobytes rounded down. For
                        ' example 5000 bytes shows as 4 kb.
                        LogMessage(" • filesize is " & Int(finfo.Length / 1024).ToString & " kb", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If

                    ' store the current directory
                    lRemoteDirectory = lCurrentDirectory
                    ' create a remote filename
                    remoteFilename = lCurrentDirectory & "/" & System.IO.Path.GetFileName(Data(5))
                    ' Collapses the double slash made when the directory is "" or "/". For example
                    ' the directory "/in" and the local file "C:\out\a.txt" give "/in/a.txt", and
                    ' an empty directory gives "/a.txt".
                    remoteFilename = Replace(remoteFilename, "//", "/")

                    If Data(8) <> "" Then
                        renameFilename = lCurrentDirectory & "/" & Data(8)
                        renameFilename = Replace(renameFilename, "//", "/")
                    End If

                    ' A random temporary name (Data(38) = "1") overrides a fixed one in Data(37).
                    If Data(37) <> "" And Data(38) <> "1" Then
                        tempFilename = lCurrentDirectory & "/" & Data(37)
                        tempFilename = Replace(tempFilename, "//", "/")
                    ElseIf Data(38) = "1" Then
                        tempFilename = lCurrentDirectory & "/" & RandomFilename()
                        tempFilename = Replace(tempFilename, "//", "/")
                    End If

                    If tempFilename <> "" Then
                        LogMessage(" • uploading [" & Data(5) & "] to [" & tempFilename & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    Else
                        LogMessage(" • uploading [" & Data(5) & "] to [" & remoteFilename & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If

                    ' Now we need some information.  The next approach will be to assume that the user needs to
                    ' set the transfer type
                    Select Case Data(14)
                        Case "Ascii"
                            DartFTP.SetType(FileType.Ascii)
                        Case "Image"
                            DartFTP.SetType(FileType.Image)
                        Case "EBCDIC"
                            DartFTP.SetType(FileType.Ebcdic)
                        Case Else
                            DartFTP.SetType(FileType.Image)
                    End Select

                    lTime1 = Date.Now
                    If Data(8) <> "" Then
                        If Data(36) = "1" Then
                            If tempFilename <> "" Then
                                DartFTP.Put(Data(5), tempFilename, If(Data(42) = "1", Dart.Ftp.Synchronize.OnWrite, Dart.Ftp.Synchronize.None))
                                ' Without the Data(42) sync option, any existing target is deleted
                                ' before the rename, so that the rename can replace it. A delete
                                ' error, such as for a target that is not there, is ignored.
                                If Data(42) = "0" Then
                                    Try
                                        Dim r As Dart.Ftp.Response = DartFTP.Delete(renameFilename)
                                        LogMessage(" • file exists, " & r.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                    Catch ex As Exception
                                    End Try
                                End If
                                LogMessage(" • renaming [" & tempFilename & "] to [" & renameFilename & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                DartFTP.Rename(tempFilename, renameFilename)
                            Else
                                DartFTP.Put(Data(5), remoteFilename, If(Data(42) = "1", Dart.Ftp.Synchronize.OnWrite, Dart.Ftp.Synchronize.None))
                                If Data(42) = "0" Then
                                    Try
                                        Dim r As Dart.Ftp.Response = DartFTP.Delete(renameFilename)
                                        LogMessage(" • file exists, " & r.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                    Catch ex As Exception
                                    End Try
                                End If
                                LogMessage(" • renaming [" & remoteFilename & "] to [" & renameFilename & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                DartFTP.Rename(remoteFilename, renameFilename)
                            End If
                        ElseIf tempFilename <> "" Then
                            DartFTP.Put(Data(5), tempFilename, If(Data(42) = "1", Dart.Ftp.Synchronize.OnWrite, Dart.Ftp.Synchronize.None))
                            If Data(42) = "0" Then
                                Try
                                    Dim r As Dart.Ftp.Response = DartFTP.Delete(renameFilename)
                                    LogMessage(" • file exists, " & r.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                Catch ex As Exception
                                End Try
                            End If
                            LogMessage(" • renaming [" & tempFilename & "] to [" & renameFilename & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            DartFTP.Rename(tempFilename, renameFilename)
                        Else
                            ' With a rename name but no temporary name and no secure mode, the
                            ' file is written straight under the rename name, and no rename step
                            ' is needed.
                            DartFTP.Put(Data(5), renameFilename, If(Data(42) = "1", Dart.Ftp.Synchronize.OnWrite, Dart.Ftp.Synchronize.None))
                        End If
                    ElseIf tempFilename <> "" Then
                        DartFTP.Put(Data(5), tempFilename, If(Data(42) = "1", Dart.Ftp.Synchronize.OnWrite, Dart.Ftp.Synchronize.None))
                        If Data(42) = "0" Then
                            Try
                                Dim r As Dart.Ftp.Response = DartFTP.Delete(remoteFilename)
                                LogMessage(" • file exists, " & r.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            Catch ex As Exception
                            End Try
                        End If
                        LogMessage(" • renaming [" & tempFilename & "] to [" & remoteFilename & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        DartFTP.Rename(tempFilename, remoteFilename)
                    Else
                        ' A plain upload always uses Synchronize.None, whatever Data(42) says.
                        DartFTP.Put(Data(5), remoteFilename, Dart.Ftp.Synchronize.None)
                    End If

                    lTime2 = Date.Now
                    lDifTime = DateDiff(DateInterval.Second, lTime1, lTime2)
                    lAverageKBps = ""
                    If lDifTime > 0 Then
                        ' Whole seconds only, so a transfer under one second logs no rate.
                        ' Example: 10485760 bytes in 4 s gives 2560.
                        lAverageKBps = Math.Round((finfo.Length / lDifTime / 1024), 2, MidpointRounding.AwayFromZero).ToString
                        If lAverageKBps = "0" Then
                            lAverageKBps = ""
                        Else
                            lAverageKBps = " " & lAverageKBps & " kbps"
                        End If
                    Else
                        lAverageKBps = ""
                    End If
                    If Data(8) <> "" Then
                        LogMessage(" • uploaded [" & renameFilename & "]" & lAverageKBps, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    Else
                        LogMessage(" • uploaded [" & remoteFilename & "]" & lAverageKBps, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                Else
                    GoTo ErrExit
                End If
            Else
                GoTo ErrExit
            End If

DoDisconnect:
            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' Gives the QUIT exchange one second. If closing throws, the connection is aborted,
            ' and the client is disposed either way.
            Try
                'set a timeout
                DartFTP.Timeout = 1000
                DartFTP.Close()

            Catch ex As Exception
                ' if for some reason the command DISCONNECT hangs, do an immediate disconnect
                DartFTP.Abort()
            Finally
                ' Free up resources if necessary
                DartFTP.Dispose()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            RunFTPupload = True
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, GlobalError, True)
            GoTo ErrExit
        End Try
        Exit Function

ErrExit:
        Try
            'set a timeout
            DartFTP.Timeout = 1000
            DartFTP.Close()

        Catch ex As Exception
            ' if for some reason the command DISCONNECT hangs, do an immediate disconnect
            DartFTP.Abort()
        Finally
            ' Free up resources if necessary
            DartFTP.Dispose()
        End Try
        RunFTPupload = False
    End Function

    Private Function RandomFilename() As String
        Try
            ' returns a random filename
            Dim sChars As String
            Dim sNumeric As String
            Dim sAllChars As String
            Dim iCount As Integer
            Dim iChar As Integer
            RandomFilename = ""
            sChars = "abcdefghijklmnopqrstuvwxyz"
            sNumeric = "0123456789"

            sAllChars = ""
            sAllChars = sAllChars & sChars
            sAllChars = sAllChars & sChars.ToUpper
            sAllChars = sAllChars & sNumeric

            Dim r As New Random
            ' Twenty characters from 62 letters and digits, plus ".tmp". Next(1, 63) gives 1 to
            ' 62, which becomes a zero-based index of 0 to 61.
            For iCount = 1 To 20
                iChar = r.Next(1, sAllChars.Length + 1)
                RandomFilename = RandomFilename & sAllChars.Substring(iChar - 1, 1)
            Next
            RandomFilename = RandomFilename & ".tmp"
        Catch ex As Exception
            LogMessage(">>> ERROR in RandomFilename: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    Private Function CreateDirectoryTree(ByVal strDirectory As String) As Boolean
        Try
            Dim sOriginalDirectory As String
            Dim iCount As Integer
            Dim sParts() As String

            sOriginalDirectory = DartFTP.GetDirectory

            strDirectory = strDirectory.Replace("\", "/")
            ' Backslashes become slashes. Empty parts from a leading, doubled or trailing slash
            ' are skipped, so the walk starts from the current working directory and goes one part
            ' at a time.
            sParts = strDirectory.Split("/"c)
            For iCount = 0 To sParts.Length - 1
                If sParts(iCount) <> "" Then
                    ' Try to set the working directory to the next part.
                    ' If this causes an exception, then create the dir and try again.
                    Try
                        ' A part that cannot be entered is created and then entered. Only a
                        ' failure of that second step returns False.
                        DartFTP.SetDirectory(sParts(iCount))
                    Catch ex As Exception
                        Try
                            DartFTP.CreateDirectory(sParts(iCount))
                            DartFTP.SetDirectory(sParts(iCount))
                            LogMessage(" • created directory [" & sParts(iCount) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        Catch exnew As Exception
                            LogMessage(">>> ERROR creating directory [" & sParts(iCount) & "] " & exnew.Message, GlobalError, True)
                            Return False
                        End Try
                    End Try
                End If
            Next

            ' Reset the working directory to the original
            If sOriginalDirectory <> "" Then
                ' but be sure we have a working directory to set
                DartFTP.SetDirectory(sOriginalDirectory)
            End If
        Catch ex As Exception
        End Try

        ' An error outside the per-part handling, such as restoring the original directory, is
        ' swallowed, and the result is still True. The session is returned to where it started, so
        ' the caller still has to enter the full path.
        CreateDirectoryTree = True
    End Function

    Private Function DoCheckRestart() As Boolean
        ' do nothing
        Return False
    End Function

    Private Function DoCwd(ByVal strDir As String) As Boolean
        Try
            ' An empty argument falls back to lRootPath. If both are empty, nothing changes and
            ' the result is True.
            If strDir = "" Then
                strDir = lRootPath
            End If

            If strDir <> "" Then
                DartFTP.SetDirectory(strDir)
                ' The server's reply, not the argument, becomes lCurrentDirectory, so relative
                ' paths end up recorded in absolute form.
                lCurrentDirectory = DartFTP.GetDirectory
            End If

            DoCwd = True
        Catch ex As Exception
            LogMessage(ex.Message, LogMessageEnum.eError, True)
            DoCwd = False
        End Try
    End Function

    Private Sub RemoveDirectory(ByVal strDir As String)
        Try
            ' The download root (mainRoot) and the empty path are never removed. A directory is
            ' deleted only when the server lists nothing under it, and any error is ignored.
            If strDir <> "" And strDir <> mainRoot Then
                ' check if the remote directory is empty
                Dim isEmpty As Integer = DartFTP.ListDirectoryTree(strDir, "*", False).Count
                If isEmpty = 0 Then
                    DartFTP.DeleteDirectory(strDir)
                    LogMessage(" • removed directory [" & strDir & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub RetryFTPdownload(ByVal Data() As String, ByVal DataOrg() As String)
        Try
            Dim i As Integer

            LogMessage("-- Downloading from [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            GlobalError = LogMessageEnum.eError
            If Data(13) <> "0" Then
                GlobalError = LogMessageEnum.eWarning
            End If
            If Integer.Parse(Data(13)) < 1 Then
                FTPinit()
                RunFTPdownload(Data, DataOrg)
            Else
                For i = 1 To Integer.Parse(Data(13)) + 1
                    If i > 1 Then
                        LogMessage("-- Retry " & (i - 1).ToString & "/" & Data(13) & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If

                    If i = Integer.Parse(Data(13)) + 1 Then
                        GlobalError = LogMessageEnum.eError
                    End If
                    FTPinit()
                    If RunFTPdownload(Data, DataOrg) Then
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Retry" & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Function RunFTPdownload(ByVal Data() As String, ByVal DataOrg() As String) As Boolean
        ' default settings
        Dim fileCount As Integer = 0
        Dim lFile As New clsFileInfo
        Dim i As Integer

        'reading the datamodel
        Try
            If Data(16) = "" Then
                Data(16) = "0"
            End If
            If Data(31) = "" Then
                Data(31) = "0"
            End If
            If Data(35) = "" Then
                Data(35) = "0"
            End If
            If Data(40) = "" Then
                Data(40) = "Default"
            End If
            If Data(41) = "" Then
                Data(41) = "0"
            End If
            If Data(42) = "" Then
                Data(42) = "0"
            End If
            lSearchPattern = Data(6)
            If Data(19) = "1" Then
                lTrace = True
            End If
            lIgnoreName = Data(22)
            lTraceLogfile = Data(30)
            ' Data(31) is converted to Boolean, and Data(32) must be a whole number of seconds for
            ' the wait below.
            lCheckStableTime = Data(31)
            lStableTime = Data(32)
            lFileList = New Collection
            lStableList = New Collection

            ' connect to the FTP server
            If Not FTPconnect(Data, DataOrg) Then
                RunFTPdownload = False
                GoTo ErrExit
            End If

            'Get the current directory
            mainRoot = DartFTP.GetDirectory
            ' mainRoot is the login directory. It is the place every later listing starts from,
            ' and RemoveDirectory never deletes it.
            lCurrentDirectory = mainRoot

            ' Set the current directory to the Data(5)(rootpath) from the datamodel
            lRootPath = Data(5)
            If lRootPath = "" OrElse DoCwd(lRootPath) Then
                lRootPath = lCurrentDirectory
                If lRootPath = "" Then
                    lRootPath = "/"
                End If

                LogMessage(" • working directory is " & lCurrentDirectory, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                ' store the current directory
                lRemoteDirectory = lCurrentDirectory
                ' Get the files from the rootpath
                Call RetrieveFilelist(Data(7), lFileList, True)
                ' wait until all files are ready
                If lCheckStableTime And lFileList.Count > 0 Then
                    ' The second listing is what proves a file stable, so it must start where the
                    ' first one did. The first RetrieveFilelist may leave the session in the last
                    ' subdirectory it walked. For that reason, after the wait the session goes
                    ' back to mainRoot and enters Data(5) again. Entries are keyed by directory
                    ' plus name, so a listing taken from another place would find no matching
                    ' keys.
                    Threading.Thread.Sleep(lStableTime * 1000)
                    ' Set the current directory to the Data(5)(rootpath) from the datamodel
                    ' switch to main root
                    DartFTP.SetDirectory(mainRoot)
                    lCurrentDirectory = mainRoot
                    lRootPath = Data(5)
                    If lRootPath = "" OrElse DoCwd(lRootPath) Then
                        lRootPath = lCurrentDirectory
                        If lRootPath = "" Then
                            lRootPath = "/"
                        End If

                        ' store the current directory
                        lRemoteDirectory = lCurrentDirectory
                        ' Check if available files are stable
                        Call RetrieveFilelist(Data(7), lStableList, False)
                    Else
                        GoTo DoDisconnect
                    End If
                End If
                ' check if files found
                If lFileList.Count > 0 Then
                    ' we found files
                    For i = 1 To lFileList.Count
                        ' Directories stay in the list for the walk, so only non-directories are
                        ' counted as found files.
                        If Not CType(lFileList.Item(i), clsFileInfo).isDirectory Then
                            fileCount = fileCount + 1
                        End If
                    Next
                    LogMessage(" • number of matching files found: " & fileCount.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                Else
                    ' we found no files
                    LogMessage(" • no files found.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    GoTo DoDisconnect
                End If

                Dim notStable As Integer = 0

                If Data(8) = "1" Then
                    ' multi-file download
                    ' download files one by one
                    For Each lFile In lFileList
                        If Not lFile.isDirectory Then
                            Dim stable As Boolean = True
                            If lCheckStableTime Then
                                'check if the file is stable
                                Try
                                    If lTrace Then
                                        Log2Trace("StableTimer: fileName=" & lFile.FileName & ", oldFilesize=" & lFile.FileSize.ToString & ", newFilesize=" & CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).FileSize.ToString)
                                        Log2Trace("StableTimer: fileName=" & lFile.FileName & ", oldLastWrite=" & lFile.ModificationTime & ", newLastWrite=" & CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime)
                                    End If
                                    ' A file counts as stable only if its size and modification
                                    ' time are the same in both listings. If the file is missing
                                    ' from the second listing, the lookup throws and the catch
                                    ' marks it unstable, so a file that vanished during the wait
                                    ' is never fetched.
                                    If lFile.FileSize <> CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).FileSize Or lFile.ModificationTime <> CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime Then
                                        stable = False
                                    End If
                                Catch ex As Exception
                                    stable = False
                                End Try
                            End If
                            If stable Then
                                GetFile(lFile, Data(9), Data(18), Data(10), Data(14), Data(17), Data(16))
                            Else
                                notStable = notStable + 1
                            End If
                            ' An abort request is checked after each file only in multi-file mode.
                            If gAbort Then
                                LogMessage(" • download aborted!", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                Exit For
                            End If
                        End If
                    Next
                Else
                    ' single-file download
                    For Each lFile In lFileList
                        If Not lFile.isDirectory Then
                            Dim stable As Boolean = True
                            If lCheckStableTime Then
                                'check if the file is stable
                                Try
                                    If lTrace Then
                                        Log2Trace("StableTimer: fileName=" & lFile.FileName & ", oldFilesize=" & lFile.FileSize.ToString & ", newFilesize=" & CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).FileSize.ToString)
                                        Log2Trace("StableTimer: fileName=" & lFile.FileName & ", oldLastWrite=" & lFile.ModificationTime & ", newLastWrite=" & CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime)
                                    End If
                                    ' In single-file mode only a size or time difference adds to
                                    ' notStable. A file missing from the second listing is skipped
                                    ' but not counted.
                                    If lFile.FileSize <> CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).FileSize Or lFile.ModificationTime <> CType(lStableList("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime Then
                                        stable = False
                                        notStable = notStable + 1
                                    End If
                                Catch ex As Exception
                                    stable = False
                                End Try
                            End If
                            If stable Then
                                If Not GetFile(lFile, Data(9), Data(18), Data(10), Data(14), Data(17), Data(16)) Then
                                    Continue For
                                End If
                                ' Single-file mode stops at the first file that GetFile reports as
                                ' handled. That includes a file skipped because it already exists
                                ' locally with overwrite off. A GetFile failure moves on to the
                                ' next candidate.
                                Exit For
                            Else
                                LogMessage(" • file [" & lFile.FileName & "] is not stable!", LogMessageEnum.eWarning, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                        End If
                    Next
                End If

                ' lFileCounter counts only completed transfers. Skipped files and failed files are
                ' not included.
                If lFileCounter = 1 Then
                    LogMessage(" • downloaded " & lFileCounter.ToString & " file", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                Else
                    LogMessage(" • downloaded " & lFileCounter.ToString & " files", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If

                If lCheckStableTime AndAlso notStable > 0 Then
                    If notStable = 1 Then
                        LogMessage(" • there is 1 file not stable", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    Else
                        LogMessage(" • there are " & notStable.ToString & " files not stable", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                End If
            Else
                GoTo ErrExit
            End If

DoDisconnect:
            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            Try
                'set a timeout
                DartFTP.Timeout = 1000
                DartFTP.Close()

            Catch ex As Exception
                ' if for some reason the command DISCONNECT hangs, do an immediate disconnect
                DartFTP.Abort()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            RunFTPdownload = True
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, GlobalError, True)
            ' The Finally runs before ErrExit is reached, so the client is already closed and
            ' disposed when False is returned.
            GoTo ErrExit
        Finally
            ' initialize filelists when exiting
            lFileList = New Collection
            lStableList = New Collection
            ' The Finally also runs after DoDisconnect, so Close is called a second time there,
            ' and Dispose always runs. The lists are cleared so a retry starts empty.
            Try
                'set a timeout
                DartFTP.Timeout = 1000
                DartFTP.Close()

            Catch ex As Exception
                ' if for some reason the command DISCONNECT hangs, do an immediate disconnect
                DartFTP.Abort()
            Finally
                ' Free up resources if necessary
                DartFTP.Dispose()
            End Try
        End Try
        Exit Function

ErrExit:
        RunFTPdownload = False
    End Function

    Private Function GetFile(ByVal lFile As clsFileInfo, ByVal LocalDir As String, ByVal KeepDir As String, ByVal Overwrite As String, ByVal TransferMode As String, ByVal AutoDelete As String, ByVal RemoveEmptyDir As String) As Boolean
        Try
            Dim remoteFilename As String = ""
            Dim localFilename As String = ""
            Dim rootDir As String = LocalDir
            Dim lTime1 As DateTime
            Dim lTime2 As DateTime
            Dim lDifTime As Long
            Dim lAverageKBps As String = ""

            ' Avoids a double separator for files in the server root.
            If lFile.Directory = "/" Or lFile.Directory = "\" Then
                remoteFilename = lFile.Directory & lFile.FileName
            Else
                remoteFilename = lFile.Directory & "/" & lFile.FileName
            End If

            ' check if the localdir is to be kept
            ' add the subdir below the working directory to the local path
            If KeepDir = "1" Then
                ' With KeepDir the remote subdirectory below the starting directory is rebuilt
                ' locally. For example, with the start "/in" and the file directory "/in/a/b", the
                ' target becomes LocalDir\a\b.
                If lRemoteDirectory <> lFile.Directory Then
                    If lFile.Directory = "/" Or lFile.Directory = "\" Then
                        LocalDir = Replace(rootDir & GetSubdir(lFile.Directory), "/", "\")
                    Else
                        LocalDir = Replace(rootDir & "\" & GetSubdir(lFile.Directory), "/", "\")
                    End If
                End If
            End If

            localFilename = LocalDir & "\" & lFile.FileName

            ' the local file must stay inside the local download directory
            Dim localBase As String = System.IO.Path.GetFullPath(rootDir & "\")
            Dim localTarget As String = System.IO.Path.GetFullPath(localFilename)
            ' GetFullPath resolves ".." and similar parts. The target must lie strictly below
            ' rootDir, so a name like "..\x.txt" or a path that resolves to rootDir itself is
            ' refused before anything is written.
            If Not localTarget.StartsWith(localBase, StringComparison.OrdinalIgnoreCase) OrElse localTarget.Length <= localBase.Length Then
                LogMessage(">>> ERROR in GetFile: local path [" & localFilename & "] is outside of [" & rootDir & "]", GlobalError, True)
                Return False
            End If

            ' make sure the filename doesn't get too long
            If modCommon.FileExists(localFilename) Then
                Dim finfo As System.IO.FileInfo
                finfo = New System.IO.FileInfo(localFilename)
            Else
                If Not modCommon.DirectoryExists(LocalDir) Then
                    ' make sure the directory exists
                    System.IO.Directory.CreateDirectory(LocalDir)
                    LogMessage(" • created directory [" & LocalDir & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            End If

            ' check to overwrite
            If Overwrite = "OVERWRITE" Then
                ' Only the exact text "OVERWRITE" replaces an existing local file. Any other value
                ' skips it.
                If modCommon.FileExists(localFilename) Then
                    ' remove the file if it exists
                    System.IO.File.Delete(localFilename)
                End If
            Else
                If modCommon.FileExists(localFilename) Then
                    LogMessage(" • skipped file [" & remoteFilename & "] - file exists and OVERWRITE=Off", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' A skip counts as handled, so single-file mode stops here. lFileCounter is
                    ' not raised.
                    GetFile = True
                    Exit Function
                End If
            End If

            If lFile.isLink Then
                LogMessage(" • downloading linked file [" & remoteFilename & "] to [" & localFilename & "] (" & lFile.FileSize & " Bytes) ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Else
                LogMessage(" • downloading [" & remoteFilename & "] to [" & localFilename & "] (" & lFile.FileSize & " Bytes) ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If

            ' Set the transfer type
            Select Case TransferMode
                Case "Ascii"
                    DartFTP.SetType(FileType.Ascii)
                Case "Image"
                    DartFTP.SetType(FileType.Image)
                Case "EBCDIC"
                    DartFTP.SetType(FileType.Ebcdic)
                Case Else
                    DartFTP.SetType(FileType.Image)
            End Select

            lTime1 = Date.Now
            ' now get the file
            DartFTP.Get(remoteFilename, localFilename, Dart.Ftp.Synchronize.None)
            lTime2 = Date.Now
            ' The rate uses the size from the listing, not the local file length, and whole
            ' seconds only. A transfer under one second logs no rate.
            lDifTime = DateDiff(DateInterval.Second, lTime1, lTime2)
            If lDifTime > 0 Then
                lAverageKBps = Math.Round((lFile.FileSize / lDifTime / 1024), 2, MidpointRounding.AwayFromZero).ToString
            Else
                lAverageKBps = ""
            End If
            If lAverageKBps <> "0" And lAverageKBps <> "" Then
                lAverageKBps = lAverageKBps & " kBps"
            End If
            lFileCounter = lFileCounter + 1
            If lAverageKBps <> "" Then
                lAverageKBps = " (" & lAverageKBps & ")"
            End If
            LogMessage(" • download complete" & lAverageKBps, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' Delete the remote file
            If AutoDelete = "1" Then
                ' Allow for SETs with DELETE that can raise the "Directory not empty" type of errors.
                Try
                    ' A failed delete is logged but does not fail the download. GetFile still
                    ' returns True.
                    DartFTP.Delete(remoteFilename)
                    LogMessage(" • deleted remote file [" & remoteFilename & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                Catch ex As Exception
                    LogMessage(">>> ERROR deleting file [" & remoteFilename & "] " & ex.Message, LogMessageEnum.eError, True)
                End Try
            End If

            ' This runs after every file. A directory goes only once it is empty, which normally
            ' means its last file has been fetched and auto-deleted.
            If RemoveEmptyDir = "1" Then
                Call RemoveDirectory(lFile.Directory)
            End If

            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in GetFile: " & ex.Message, GlobalError, True)
            Return False
        End Try
    End Function

    Private Function GetSubdir(ByVal strDir As String) As String
        ' get the part of the subdirectory until the end
        ' returns "" if we are in the dir containing the files
        Try
            ' Trailing separators are dropped so the lengths line up. A lone "/" stays "/".
            If Right(strDir, 1) = "\" Or Right(strDir, 1) = "/" Then
                If strDir.Length > 1 Then
                    strDir = Left(strDir, strDir.Length - 1)
                Else
                    strDir = "/"
                End If
            End If

            Dim startRemoteDirectory As String
            startRemoteDirectory = lRemoteDirectory
            If Right(startRemoteDirectory, 1) = "\" Or Right(startRemoteDirectory, 1) = "/" Then
                If startRemoteDirectory.Length > 1 Then
                    startRemoteDirectory = Left(startRemoteDirectory, startRemoteDirectory.Length - 1)
                Else
                    startRemoteDirectory = "/"
                End If
            End If

            If startRemoteDirectory = "/" Then
                If strDir <> "" Then
                    If strDir <> startRemoteDirectory Then
                        ' At the root only the leading "/" is cut off, for example "/a/b" gives
                        ' "a/b".
                        GetSubdir = Right(strDir, strDir.Length - startRemoteDirectory.Length)
                    Else
                        GetSubdir = ""
                    End If
                Else
                    GetSubdir = ""
                End If
            Else
                If strDir <> "" Then
                    If strDir <> startRemoteDirectory Then
                        ' The start directory plus its separator is cut off, for example "/in/a/b"
                        ' with the start "/in" gives "a/b". strDir must begin with the start
                        ' directory. A shorter path makes Right throw, and "" is returned.
                        GetSubdir = Right(strDir, strDir.Length - startRemoteDirectory.Length - 1)
                    Else
                        GetSubdir = ""
                    End If
                Else
                    GetSubdir = ""
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetSubdir: " & ex.Message, GlobalError, True)
            Return ""
        End Try
    End Function

    Private Sub RetrieveFilelist(ByVal Subdir As String, ByRef myList As Collection, ByVal bLog As Boolean)
        Dim okay As Boolean
        Try
            If bLog Then
                If lCheckStableTime Then
                    LogMessage(" • retrieving filelist (stabletime is " & lStableTime.ToString & " sec.) ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                Else
                    LogMessage(" • retrieving filelist ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            End If
            Dim listdir As Dart.Ftp.Listing

            ' MLSD (machine list) is used when the server reports it, and a simple listing
            ' otherwise. The recursive passes below make the same choice.
            If DartFTP.Features.GetMachineList Then
                listdir = DartFTP.List("", "", ListType.Detailed)
                ProcessList(listdir, myList)
            Else
                listdir = DartFTP.List("", "", ListType.Simple)
                ProcessList(listdir, myList)
            End If

            If Subdir = "1" Then
                ' also get the files from the subdirectories

                okay = True
                ' Each pass enters every directory not yet read and appends what it finds. Passes
                ' repeat until one finds nothing unread, so directories added during a pass are
                ' picked up by the next one.
                While okay
                    okay = False
                    For Each dirEntry As clsFileInfo In myList
                        If dirEntry.isDirectory And Not dirEntry.isRead Then
                            dirEntry.isRead = True
                            okay = True
                            ' go into the directory and get the list
                            If Not DoCwd(dirEntry.Directory & "/" & dirEntry.FileName) Then
                                Exit While
                            End If
                            If DartFTP.Features.GetMachineList Then
                                listdir = DartFTP.List("", "", ListType.Detailed)
                                ProcessList(listdir, myList)
                            Else
                                listdir = DartFTP.List("", "", ListType.Simple)
                                ProcessList(listdir, myList)
                            End If
                        End If
                    Next
                End While
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in RetrieveFileList: " & ex.Message, GlobalError, True)
        End Try
    End Sub

    Private Sub ProcessList(ByRef myListing As Dart.Ftp.Listing, ByRef myList As Collection)
        Try
            ' This handles the stream of List data to the customer.
            For Each dirEntry As Dart.Ftp.ListEntry In myListing

                ' Reinitialize the fileinfo
                Dim pFile As New clsFileInfo

                If dirEntry.Type <> EntryType.Invalid Then
                    ' Directories are added whether or not they match the pattern, so the
                    ' recursive walk can enter them. They are counted separately from files and
                    ' are never downloaded.
                    If dirEntry.Type = EntryType.Directory AndAlso _
                      dirEntry.Name <> "." And dirEntry.Name <> ".." Then

                        If lCheckStableTime Then
                            If DartFTP.Features.GetMachineList Then
                                pFile.ModificationTime = dirEntry.LastWriteTime.ToString    ' modify -> modtime of file : FTP.NET library (Me.GetModificationTime)
                            Else
                                pFile.ModificationTime = dirEntry.TimeStamp
                            End If
                        End If

                        pFile.FileName = dirEntry.Name
                        pFile.FileSize = dirEntry.Length
                        pFile.LastWrite = dirEntry.LastWriteTime
                        pFile.isDirectory = True
                        pFile.isLink = False
                        pFile.isFolderLink = False
                        pFile.Directory = lCurrentDirectory
                        ' Keys are "K" followed by the hash of directory plus name. The stability
                        ' check rebuilds the same key to find the matching entry. Collection.Add
                        ' throws on a key that is already present, and the catch sits outside the
                        ' loop, so a repeated key ends processing of the rest of that listing.
                        myList.Add(pFile, "K" & (pFile.Directory + pFile.FileName).GetHashCode.ToString)
                    End If

                    ' Only non-directory names are tested against lSearchPattern, and it is a
                    ' regular expression, not a wildcard; for example "\.csv$" takes CSV files. An
                    ' empty pattern matches every name. An invalid pattern throws, and the catch
                    ' below ends this listing.
                    If Not dirEntry.Name = "." And Not dirEntry.Name = ".." And Not dirEntry.Type = EntryType.Directory Then
                        ' Match to pattern
                        If Regex.IsMatch(dirEntry.Name, lSearchPattern) Then
                            Select Case dirEntry.Type
                                Case EntryType.Link
                                    If lCheckStableTime Then
                                        ' MDTM is preferred when the server offers it, because
                                        ' listing times may be less precise. Without MDTM the time
                                        ' comes from the machine listing or the raw timestamp,
                                        ' whichever the server supports. Both listings take their
                                        ' time from the same source, so the two values can be
                                        ' compared.
                                        If DartFTP.Features.GetModificationTime Then                ' MDTM -> modtime of file: most likely to succeed
                                            pFile.ModificationTime = DartFTP.GetModificationTime(dirEntry.FullName).ToString
                                        Else
                                            If DartFTP.Features.GetMachineList Then
                                                pFile.ModificationTime = dirEntry.LastWriteTime.ToString    ' modtime in If DirectoryListing (data from List -> Detailed):not so accurate
                                            Else
                                                pFile.ModificationTime = dirEntry.TimeStamp
                                            End If
                                        End If
                                    End If
                                    pFile.FileName = dirEntry.Name
                                    pFile.FileSize = dirEntry.Length
                                    pFile.LastWrite = dirEntry.LastWriteTime
                                    pFile.Directory = lCurrentDirectory
                                    ' DoCheckLink returns True when the destination cannot be
                                    ' entered as a directory, or when it is empty. Such entries are
                                    ' flagged isLink, and the rest are flagged isFolderLink.
                                    ' Neither kind is a directory, so both pass the isDirectory
                                    ' filter and reach GetFile.
                                    If DoCheckLink(dirEntry.Destination) Then
                                        pFile.isDirectory = False
                                        pFile.isLink = True
                                        pFile.isFolderLink = False
                                    Else
                                        pFile.isDirectory = False
                                        pFile.isLink = False
                                        pFile.isFolderLink = True
                                    End If
                                    myList.Add(pFile, "K" & (pFile.Directory + pFile.FileName).GetHashCode.ToString)
                                Case Else
                                    If lCheckStableTime Then
                                        If DartFTP.Features.GetModificationTime Then
                                            pFile.ModificationTime = DartFTP.GetModificationTime(dirEntry.FullName).ToString
                                        Else
                                            If DartFTP.Features.GetMachineList Then
                                                pFile.ModificationTime = dirEntry.LastWriteTime.ToString
                                            Else
                                                pFile.ModificationTime = dirEntry.TimeStamp
                                            End If
                                        End If
                                    End If
                                    pFile.LastWrite = dirEntry.LastWriteTime
                                    pFile.FileName = dirEntry.Name
                                    pFile.FileSize = dirEntry.Length
                                    pFile.isDirectory = False
                                    pFile.isLink = False
                                    pFile.isFolderLink = False
                                    pFile.Directory = lCurrentDirectory
                                    myList.Add(pFile, "K" & (pFile.Directory + pFile.FileName).GetHashCode.ToString)
                            End Select
                        End If
                    End If
                Else
                    ' In this client sample we are handling detailed lists.  Therefore, any lines
                    ' that fail to parse are invalid.
                    '
                    If dirEntry.ToString <> "" Then
                        InvalidList(dirEntry.ToString)
                    End If
                End If
            Next

        Catch ex As Exception
            LogMessage(">>> WARNING in ProcessList: " & ex.Message, LogMessageEnum.eWarning, True)
        End Try
    End Sub

    Private Function DoCheckLink(ByVal entry As String) As Boolean
        ' Check if it is a folderlink
        Try
            ' An empty destination is never entered and counts as True.
            If entry <> "" Then
                DartFTP.SetDirectory(entry)
            End If
        Catch ex As Exception
            Return True
        End Try
        Try
            ' The session goes back to the listing directory after the probe, so that the next
            ' entries are recorded under the right directory.
            If lCurrentDirectory <> "" Then
                DartFTP.SetDirectory(lCurrentDirectory)
            End If
        Catch ex As Exception
            If ex.Message.Trim <> "" Then
                LogMessage(">>> ERROR in DoCheckLink: " & ex.Message, GlobalError, True)
            End If
        End Try
        Return entry = ""
    End Function

    Private Sub InvalidList(ByVal ln As String)
        ' This calls itemizes each invalid list line.
        ' You make this your own routine so you can act on these.
        Try
            LogMessage("Some non-UNIX or non-DOS listing were encountered. " & vbNewLine & _
                       "This sample only supports UNIX and DOS listings. " & vbNewLine & vbNewLine & _
                       "Here are some of the lines that failed: " & vbNewLine + vbNewLine + _
                       ln, LogMessageEnum.eWarning, gSettingsRuntime.Rows(0)("AutoLog"))
        Catch ex As Exception

        End Try
    End Sub

    Private Function RunFTPrename(ByVal Data() As String, ByVal DataOrg() As String) As Boolean
        Try
            If Data(36) = "" Then
                Data(36) = "0"
            End If
            If Data(40) = "" Then
                Data(40) = "Default"
            End If
            If Data(41) = "" Then
                Data(41) = "0"
            End If
            If Data(42) = "" Then
                Data(42) = "0"
            End If

            If Data(19) = "1" Then
                lTrace = True
            End If
            ' lIgnoreName keeps the False value set by FTPinit, because Data(22) is not read here.
            ' A certificate name mismatch is therefore rejected for renames.
            lTraceLogfile = Data(30)
            If FTPconnect(Data, DataOrg) Then
                LogMessage(" • renaming [" & Data(5) & "] to [" & Data(6) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                ' Both names are passed exactly as configured. Relative names are resolved against
                ' the login directory, because no working directory is set.
                DartFTP.Rename(Data(5), Data(6))
                LogMessage(" • renamed [" & Data(5) & "] to [" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Else
                GoTo ErrExit
            End If

            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Try
                'set a timeout
                DartFTP.Timeout = 1000
                DartFTP.Close()

            Catch ex As Exception
                ' if for some reason the command DISCONNECT hangs, do an immediate disconnect
                DartFTP.Abort()
            Finally
                ' Free up resources if necessary
                DartFTP.Dispose()
            End Try

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            RunFTPrename = True
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, GlobalError, True)
            GoTo ErrExit
        End Try
        Exit Function

ErrExit:
        Try
            'set a timeout
            DartFTP.Timeout = 1000
            DartFTP.Close()

        Catch ex As Exception
            ' if for some reason the command DISCONNECT hangs, do an immediate disconnect
            DartFTP.Abort()
        Finally
            ' Free up resources if necessary
            DartFTP.Dispose()
        End Try
        RunFTPrename = False
    End Function

End Module
