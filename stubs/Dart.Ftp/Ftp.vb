' Stand-in for PowerTCP Dart.Ftp: an FTP/FTPS session whose transfers are handed to FluentFTP.
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports FluentFTP

Namespace Dart.Ftp

    Public Enum DataDirection
        Receive
        Send
    End Enum

    Public Enum Synchronize
        Off
        [On]
    End Enum

    Public Enum DataConnectType
        Pasv
        Port
        Negotiate
    End Enum

    Public Enum ProxyType
        None
        Socks4
        Socks5
        SiteHostname
        UserAtHost
        OpenHost
        HttpConnect
    End Enum

    Public Enum EncryptControl
        None
        Auth
        AuthSSL
        AuthTLS
        AuthTLSC
        AuthTLSP
        Implicit
    End Enum

    Public Enum FileType
        Ascii
        Binary
    End Enum

    Public Enum ConnectionState
        Closed
        Open
    End Enum

    ''' <summary>A host name or address with a port.</summary>
    Public Class IPEndPoint
        Public Sub New(ByVal hostNameOrAddress As String, ByVal port As Integer)
            Me.HostNameOrAddress = hostNameOrAddress
            Me.Port = port
        End Sub
        Public ReadOnly Property HostNameOrAddress As String
        Public ReadOnly Property Port As Integer
    End Class

    Public Class Data
        Public Sub New(ByVal direction As DataDirection, ByVal text As String)
            Me.Direction = direction
            _text = text
        End Sub
        Private ReadOnly _text As String
        Public ReadOnly Property Direction As DataDirection
        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class

    Public Class DataEventArgs
        Inherits EventArgs
        Public Sub New(ByVal data As Data)
            Me.Data = data
        End Sub
        Public ReadOnly Property Data As Data
    End Class

    Public Class ErrorEventArgs
        Inherits EventArgs
        Private ReadOnly _ex As Exception
        Public Sub New(ByVal ex As Exception)
            _ex = ex
        End Sub
        Public Function GetException() As Exception
            Return _ex
        End Function
    End Class

    ''' <summary>The control connection: its state and the protocol log.</summary>
    Public Class TcpBase
        Public Event Log As EventHandler(Of DataEventArgs)
        Public Event StateChanged As EventHandler
        Private _state As ConnectionState = ConnectionState.Closed

        Public Property State As ConnectionState
            Get
                Return _state
            End Get
            Friend Set(value As ConnectionState)
                If _state <> value Then
                    _state = value
                    RaiseEvent StateChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        Friend Sub Write(ByVal direction As DataDirection, ByVal text As String)
            RaiseEvent Log(Me, New DataEventArgs(New Data(direction, text & vbCrLf)))
        End Sub
    End Class

    Public Class FtpResponse
        Public Sub New(ByVal code As Integer, ByVal text As String)
            Me.Code = code
            Me.Text = text
        End Sub
        Public ReadOnly Property Code As Integer
        Public ReadOnly Property Text As String
    End Class

    Public Class Security
        Public Property Protocols As SslProtocols = SslProtocols.None
        Public Property ValidationCallback As RemoteCertificateValidationCallback
        Public Property EncryptControl As EncryptControl = EncryptControl.None
        Public Property EncryptData As Boolean = True
        Public Property CheckCertificateRevocation As Boolean
        Public ReadOnly Property Certificates As New X509CertificateCollection
    End Class

    Public Class Proxy
        Public Property Type As ProxyType = ProxyType.None
        Public Property RemoteEndPoint As IPEndPoint
        Public Property Username As String
        Public Property Password As String
    End Class

    Public Class AsciiExtensions
        Public Property Enabled As Boolean
    End Class

    Public Class Session
        Public ReadOnly Property Security As New Security
        Public ReadOnly Property Proxy As New Proxy
        Public ReadOnly Property AsciiExtensions As New AsciiExtensions
        Public Property ProgressSize As Integer
        Public Property ReceiveBufferSize As Integer
        Public Property SendBufferSize As Integer
        ''' <summary>Bytes per second; 0 is no limit.</summary>
        Public Property MaxRate As Integer
        Public Property RemoteEndPoint As IPEndPoint
        Public Property Username As String
        Public Property Password As String
        Public Property ConnectType As DataConnectType = DataConnectType.Pasv
    End Class

    Public Class Features
        Friend Client As FtpClient
        Public ReadOnly Property Utf8Encoding As Boolean
            Get
                Return Client IsNot Nothing AndAlso Client.HasFeature(FtpCapability.UTF8)
            End Get
        End Property
    End Class

    Public Class ListEntry
        Public Sub New(ByVal item As FtpListItem)
            Name = item.Name
            FullName = item.FullName
            Size = item.Size
            IsDirectory = item.Type = FtpObjectType.Directory
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property FullName As String
        Public ReadOnly Property Size As Long
        Public ReadOnly Property IsDirectory As Boolean
    End Class

    Public Class Ftp
        Implements IDisposable

        Public Event [Error] As EventHandler(Of ErrorEventArgs)

        Private _client As FtpClient
        Private _type As FileType = FileType.Binary

        Public Property Timeout As Integer = 30000
        Public ReadOnly Property Connection As New TcpBase
        Public ReadOnly Property Session As New Session
        Public ReadOnly Property Features As New Features
        Public Property Encoding As Text.Encoding = Text.Encoding.ASCII

        ''' <summary>Prepares the client from Session; the login itself happens in Authenticate.</summary>
        Public Sub Connect()
            If Session.RemoteEndPoint Is Nothing Then Throw New InvalidOperationException("Session.RemoteEndPoint is not set.")
            If Session.Proxy.Type <> ProxyType.None Then Throw New NotSupportedException("FTP proxies are not supported in this build.")
            Dim config As New FtpConfig With {
                .ConnectTimeout = Timeout, .ReadTimeout = Timeout, .DataConnectionConnectTimeout = Timeout, .DataConnectionReadTimeout = Timeout,
                .DataConnectionType = If(Session.ConnectType = DataConnectType.Port, FtpDataConnectionType.AutoActive, If(Session.ConnectType = DataConnectType.Pasv, FtpDataConnectionType.PASV, FtpDataConnectionType.AutoPassive)),
                .EncryptionMode = If(Session.Security.EncryptControl = EncryptControl.None, FtpEncryptionMode.None, If(Session.Security.EncryptControl = EncryptControl.Implicit, FtpEncryptionMode.Implicit, FtpEncryptionMode.Explicit)),
                .DataConnectionEncryption = Session.Security.EncryptData,
                .SslProtocols = Session.Security.Protocols,
                .ValidateCertificateRevocation = Session.Security.CheckCertificateRevocation,
                .DownloadRateLimit = CUInt(Math.Max(0, Session.MaxRate) \ 1024)}
            For Each cert In Session.Security.Certificates
                config.ClientCertificates.Add(cert)
            Next
            _client = New FtpClient(Session.RemoteEndPoint.HostNameOrAddress, Session.Username, Session.Password, Session.RemoteEndPoint.Port, config)
            _client.LegacyLogger = Sub(level, line)
                                       Connection.Write(If(line.StartsWith("Command:") OrElse line.StartsWith(">"), DataDirection.Send, DataDirection.Receive), line)
                                   End Sub
            If Session.Security.ValidationCallback IsNot Nothing Then
                AddHandler _client.ValidateCertificate, Sub(control, e) e.Accept = Session.Security.ValidationCallback(Me, e.Certificate, e.Chain, e.PolicyErrors)
            End If
            Features.Client = _client
        End Sub

        Public Sub Authenticate()
            Try
                _client.Connect()
                Connection.State = ConnectionState.Open
            Catch ex As Exception
                Fail(ex)
                Throw
            End Try
        End Sub

        Private Sub Fail(ByVal ex As Exception)
            RaiseEvent [Error](Me, New ErrorEventArgs(ex))
        End Sub

        Private Function Run(Of T)(ByVal work As Func(Of T)) As T
            Try
                _client.Encoding = Encoding
                Return work()
            Catch ex As Exception
                Fail(ex)
                Throw
            End Try
        End Function

        Public Function Send(ByVal command As String) As FtpResponse
            Dim reply As FtpReply = Run(Function() _client.Execute(command))
            Return New FtpResponse(Integer.Parse(reply.Code), reply.Message)
        End Function

        Public Sub SetType(ByVal type As FileType)
            _type = type
            Send(If(type = FileType.Ascii, "TYPE A", "TYPE I"))
        End Sub

        Public Function GetSize(ByVal remotePath As String) As Long
            Return Run(Function() Math.Max(0L, _client.GetFileSize(remotePath, 0)))
        End Function

        ''' <summary>Downloads one file; an existing local file is overwritten.</summary>
        Public Sub [Get](ByVal remotePath As String, ByVal localPath As String, ByVal sync As Synchronize)
            _client.Config.DownloadDataType = If(_type = FileType.Ascii, FtpDataType.ASCII, FtpDataType.Binary)
            Dim status As FtpStatus = Run(Function() _client.DownloadFile(localPath, remotePath, FtpLocalExists.Overwrite))
            If status = FtpStatus.Failed Then
                Dim ex As New IO.IOException("Download of " & remotePath & " failed.")
                Fail(ex)
                Throw ex
            End If
        End Sub

        Public Sub Delete(ByVal remotePath As String)
            Run(Function()
                    _client.DeleteFile(remotePath)
                    Return True
                End Function)
        End Sub

        Public Sub DeleteDirectory(ByVal remotePath As String)
            Run(Function()
                    _client.DeleteDirectory(remotePath)
                    Return True
                End Function)
        End Sub

        ''' <summary>The entries under a directory whose names fit the pattern ("" or "*" for all).</summary>
        Public Function ListDirectoryTree(ByVal remotePath As String, ByVal pattern As String, ByVal recursive As Boolean) As List(Of ListEntry)
            Dim items As FtpListItem() = Run(Function() _client.GetListing(remotePath, If(recursive, FtpListOption.Recursive, FtpListOption.Auto)))
            Return items.Where(Function(i) pattern = "" OrElse i.Name Like pattern).Select(Function(i) New ListEntry(i)).ToList()
        End Function

        Public Sub Close()
            If _client IsNot Nothing Then _client.Disconnect()
            Connection.State = ConnectionState.Closed
        End Sub

        Public Sub Abort()
            If _client IsNot Nothing Then _client.Dispose()
            Connection.State = ConnectionState.Closed
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _client IsNot Nothing Then _client.Dispose()
            _client = Nothing
        End Sub
    End Class

End Namespace
