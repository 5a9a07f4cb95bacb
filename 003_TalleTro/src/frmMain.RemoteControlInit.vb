Imports GemBox.Spreadsheet
Imports TalleTro.modCommonAll
Imports TalleTro.modManagerCommon

Imports System.ServiceModel
Imports wcfRemoteControl
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Security
Imports System.Security.Principal
Imports System.IdentityModel.Selectors

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'remote control section

    Private Function RemoteControlInit(ByVal strServerName As String) As Boolean
        Dim strPort As String

        If Not server Is Nothing Then
            Try
                If gRemoteConnected And lRemoteServer <> "localhost" Or Not gActiveAccount Is Nothing Then
                    If Not gActiveAccount Is Nothing AndAlso (gActiveAccount.Username.ToUpper = "ADMIN" And lblStatusAccount.Text.Contains("@localhost") = True) Then
                        LogMessageRemoteControl("Logoff:admin@localhost", LogMessageEnum.eNormal, True)
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfoLocal", "")
                    Else
                        server.Task(serverSessionID, "requestlogoff", Nothing)
                    End If
                End If
            Catch ex As Exception

            End Try

            Try
                CType(server, ICommunicationObject).Abort()
            Catch ex As Exception

            End Try
            server = Nothing    'remove reference to RCS server

            gRemoteConnected = False
        Else
            If Not gActiveAccount Is Nothing AndAlso (gActiveAccount.Username.ToUpper = "ADMIN" And lRemoteServer = "localhost") Then
                LogMessageRemoteControl("Logoff:admin@localhost", LogMessageEnum.eNormal, True)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfoLocal", "")
                gRemoteConnected = False
            End If
        End If

        gActiveAccount = New clsUserRights
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfoLocal", "")
        Try
            gConfiguration.RemoteControlPort = gInfo.RemoteControlPort  'initialize with the default
            'following code allows the default to be modified:
            '----------------------
            'By default, we use the RC defined port value in gInfo
            'This can be over-ridden by putting a separate value
            'in the Registry at HKLM\Software\<Company>\<Product>\RemoteControl\Port.
            Dim portValue As Object = Nothing   'expect a String

            Try
                Using rcKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                    portValue = rcKey.GetValue("Port")
                End Using
            Catch ex As Exception

            Finally
                If Not portValue Is Nothing Then
                    If Not portValue.ToString = "" Then
                        gConfiguration.RemoteControlPort = portValue.ToString
                    End If
                End If
            End Try
            portValue = Nothing

            strPort = gConfiguration.RemoteControlPort
            If strServerName.Contains(":") Then     'user can override
                strPort = strServerName.Split(":"c)(1)
                strServerName = strServerName.Split(":"c)(0)
            End If

            If Not IsHostReachable(strServerName, strPort) Then    'first, ensure that server is listening on designated port
                MessageBox.Show("Server " & strServerName & ":" & strPort & " is unreachable!", "Server Unreachable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If

            If (Not gMonoWcf) AndAlso InstallCertificate() = False Then    'RC client certificate must be in user's store
                MessageBox.Show("Required certificate for remote-control connection could not be loaded!", "Certificate Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If

            Dim store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            Dim col As X509Certificate2Collection

            store.Open(OpenFlags.ReadOnly)
            col = store.Certificates.Find(X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)

            store.Close()

            If (Not gMonoWcf) AndAlso col.Count = 0 Then
                MessageBox.Show("Required certificate for remote-control connection could not be loaded!", "Certificate Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If

            Dim binding As New CustomBinding()

            binding.OpenTimeout = New TimeSpan(0, 1, 0)
            binding.CloseTimeout = New TimeSpan(0, 1, 0)
            binding.SendTimeout = New TimeSpan(0, 30, 0)
            binding.ReceiveTimeout = New TimeSpan(0, 30, 0)

            Dim bindingSsl As New SslStreamSecurityBindingElement()
            bindingSsl.RequireClientCertificate = True
            If Not gMonoWcf Then bindingSsl.SslProtocols = Authentication.SslProtocols.Tls12
            If Not gMonoWcf Then binding.Elements.Add(bindingSsl)

            Dim bindingEncoding As New BinaryMessageEncodingBindingElement()
            If Not gMonoWcf Then bindingEncoding.CompressionFormat = CompressionFormat.None
            bindingEncoding.ReaderQuotas.MaxStringContentLength = 262144000
            binding.Elements.Add(bindingEncoding)

            Dim bindingTransport As New TcpTransportBindingElement()
            bindingTransport.MaxReceivedMessageSize = 262144000
            bindingTransport.MaxBufferSize = 262144000
            bindingTransport.TransferMode = TransferMode.Buffered   'Streamed vs Buffered
            binding.Elements.Add(bindingTransport)

            binding = New CustomBinding(binding)

            Dim identity As EndpointIdentity = If(gMonoWcf, Nothing, EndpointIdentity.CreateX509CertificateIdentity(col(0)))
            Dim myCfac As New ChannelFactory(Of IwcfRemoteControl)(binding, New EndpointAddress(New Uri("net.tcp://" & strServerName & ":" & strPort & "/" & gInfo.RemoteControlService),
                                                                                                identity, New AddressHeader() {}))

            myCfac.Credentials.ServiceCertificate.Authentication.CertificateValidationMode = X509CertificateValidationMode.None
            myCfac.Credentials.ServiceCertificate.Authentication.RevocationMode = X509RevocationMode.NoCheck
            If Not gMonoWcf Then myCfac.Credentials.ClientCertificate.SetCertificate(StoreLocation.CurrentUser, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)  'must match on both ends

            server = myCfac.CreateChannel()
            ' Mono's client takes the next reply on the connection for its call's reply: the calls of the
            ' window and of the status and log workers take turns on it.
            If gMonoWcf Then server = CType(New OneCallAtATime(server).GetTransparentProxy(), IwcfRemoteControl)

            If server Is Nothing Then
                Return False
            Else
                Return True
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "RemoteControlInit", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The remote-control client under Mono sends a call and then reads whatever reply comes next on
    ''' its connection, so calls made at once (the window's, the status and log workers') could get each
    ''' other's replies: a ping answered with a log size closed the manager. Here they go one at a time.
    ''' </summary>
    Private Class OneCallAtATime
        Inherits Runtime.Remoting.Proxies.RealProxy
        Implements Runtime.Remoting.IRemotingTypeInfo

        Private ReadOnly channel As IwcfRemoteControl

        Public Sub New(ByVal channel As IwcfRemoteControl)
            MyBase.New(GetType(IwcfRemoteControl))
            Me.channel = channel
        End Sub

        Public Overrides Function Invoke(ByVal msg As Runtime.Remoting.Messaging.IMessage) As Runtime.Remoting.Messaging.IMessage
            Dim c As Runtime.Remoting.Messaging.IMethodCallMessage = CType(msg, Runtime.Remoting.Messaging.IMethodCallMessage)
            SyncLock Me
                Try
                    Return New Runtime.Remoting.Messaging.ReturnMessage(c.MethodBase.Invoke(channel, c.Args), Nothing, 0, c.LogicalCallContext, c)
                Catch ex As Reflection.TargetInvocationException
                    Return New Runtime.Remoting.Messaging.ReturnMessage(ex.InnerException, c)
                End Try
            End SyncLock
        End Function

        ' Casts to the channel's other interfaces (ICommunicationObject for Abort) reach the channel.
        Public Property TypeName As String Implements Runtime.Remoting.IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements Runtime.Remoting.IRemotingTypeInfo.CanCastTo
            Return fromType.IsInstanceOfType(channel)
        End Function
    End Class

End Class
