' Stand-in for PowerTCP Dart.Ftp: an FTP/FTPS session whose transfers are handed to FluentFTP.
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports FluentFTP

Namespace Dart.Ftp

    ' The callers were written against several releases of the library, so a value may have more than one name.
    Public Enum DataDirection
        Receive = 0
        Received = 0
        Inbound = 0
        Send = 1
    End Enum

    ''' <summary>On: no copy when the destination has the same size and is not older than the source.</summary>
    Public Enum Synchronize
        Off = 0
        None = 0
        [On] = 1
        SkipSame = 1
        OnWrite = 1
    End Enum

    ''' <summary>SecurePassive: passive, but the data connection goes to the control connection's host.</summary>
    Public Enum DataConnectType
        Pasv = 0
        Passive = 0
        Port = 1
        Active = 1
        Negotiate = 2
        SecurePassive = 3
    End Enum

    Public Enum ProxyType
        None
        Socks4
        SocksV4 = Socks4
        Socks5
        SocksV5 = Socks5
        SiteHostname
        FtpSiteHostname = SiteHostname
        SITE = SiteHostname
        UserAtHost
        FtpUser = UserAtHost
        USER = UserAtHost
        OpenHost
        FtpOpen = OpenHost
        OPEN = OpenHost
        OpenSite = OpenHost
        HttpConnect
        Http = HttpConnect
    End Enum

    ''' <summary>None/False: plain FTP; Implicit: TLS from the start; every other value: AUTH (explicit).</summary>
    Public Enum EncryptControl
        None = 0
        [False] = 0
        Auth
        AuthSSL
        AuthTLS
        AuthTLSC
        AuthTLSP
        Implicit
        Explicit = Auth
        ExplicitSSL = AuthSSL
        ExplicitTLS = AuthTLS
        ExplicitTLSC = AuthTLSC
        ExplicitTLSP = AuthTLSP
    End Enum

    Public Enum FileType
        Ascii = 0
        Netascii = 0
        Binary = 1
        Image = 1
        Ebcdic = 2
    End Enum

    ''' <summary>Machine/Detailed: MLSD; Full/Simple: LIST.</summary>
    Public Enum ListType
        Full
        Simple = Full
        Machine
        Detailed = Machine
        MLSD = Machine
        LIST = Full
    End Enum

    Public Enum EntryType
        Unknown = 0
        [Error] = 0
        Invalid = 0
        File
        Directory
        Link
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
        Public Sub New(ByVal hostNameOrAddress As String, ByVal family As Net.Sockets.AddressFamily, ByVal port As Integer)
            Me.New(hostNameOrAddress, port)
        End Sub
        Public ReadOnly Property HostNameOrAddress As String
        Public Property Port As Integer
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

    Public Class Response
        Public Sub New(ByVal code As Integer, ByVal text As String)
            Me.Code = code
            Me.Text = text
        End Sub
        Friend Sub New(ByVal reply As FtpReply)
            Me.New(If(Integer.TryParse(reply.Code, 0), Integer.Parse(reply.Code), 0), reply.Message)
        End Sub
        Public ReadOnly Property Code As Integer
        Public ReadOnly Property Text As String
        Public Overrides Function ToString() As String
            Return Code.ToString & " " & Text
        End Function
    End Class

    ''' <summary>One file of a multi-file Put.</summary>
    Public Class CopyResult
        Public Property LocalPath As String
        Public Property RemotePath As String
        Public Property Length As Long
    End Class

    Public Class Security
        Public Property Protocols As SslProtocols = SslProtocols.None
        Public Property ValidationCallback As RemoteCertificateValidationCallback
        ''' <summary>Kept for the caller; the TLS layer offers the certificates in Certificates.</summary>
        Public Property SelectionCallback As LocalCertificateSelectionCallback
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
        ''' <summary>MLSD listings.</summary>
        Public ReadOnly Property GetMachineList As Boolean
            Get
                Return Client IsNot Nothing AndAlso Client.HasFeature(FtpCapability.MLST)
            End Get
        End Property
        ''' <summary>MDTM.</summary>
        Public ReadOnly Property GetModificationTime As Boolean
            Get
                Return Client IsNot Nothing AndAlso Client.HasFeature(FtpCapability.MDTM)
            End Get
        End Property
    End Class

    Public Class ListEntry
        Private ReadOnly _line As String
        Public Sub New(ByVal item As FtpListItem)
            Name = item.Name
            FullName = item.FullName
            Size = item.Size
            IsDirectory = item.Type = FtpObjectType.Directory
            Type = If(item.Type = FtpObjectType.Directory, EntryType.Directory, If(item.Type = FtpObjectType.Link, EntryType.Link, If(item.Type = FtpObjectType.File, EntryType.File, EntryType.Unknown)))
            LastWriteTime = item.Modified
            TimeStamp = If(item.Modified = Date.MinValue, "", item.Modified.ToString("yyyy-MM-dd HH:mm:ss"))
            Destination = If(item.LinkTarget, "")
            Dim slash As Integer = FullName.LastIndexOf("/"c)
            DirectoryName = If(slash > 0, FullName.Substring(0, slash), If(slash = 0, "/", ""))
            _line = If(item.Input, Name)
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property FullName As String
        Public ReadOnly Property Size As Long
        Public ReadOnly Property IsDirectory As Boolean
        Public ReadOnly Property Type As EntryType
        Public ReadOnly Property Length As Long
            Get
                Return Size
            End Get
        End Property
        Public ReadOnly Property LastWriteTime As Date
        ''' <summary>The date of the listing line as text.</summary>
        Public ReadOnly Property TimeStamp As String
        ''' <summary>A link's target.</summary>
        Public ReadOnly Property Destination As String
        Public ReadOnly Property DirectoryName As String
        ''' <summary>The listing line as the server sent it.</summary>
        Public Overrides Function ToString() As String
            Return _line
        End Function
    End Class

    Public Class Listing
        Inherits List(Of ListEntry)
    End Class

    Public Class Ftp
        Implements IDisposable

        ''' <summary>Raised for failures of operations run in the background; every call here runs in the caller's thread and throws instead.</summary>
        Public Event [Error] As EventHandler(Of ErrorEventArgs)

        Private _client As FtpClient
        Private _type As FileType = FileType.Binary

        Public Property Timeout As Integer = 30000
        Public ReadOnly Property Connection As New TcpBase
        Public ReadOnly Property Session As New FtpSession
        Public ReadOnly Property Features As New Features
        Public Property Encoding As Text.Encoding = Text.Encoding.ASCII

        ''' <summary>Prepares the client from Session; the login itself happens in Authenticate.</summary>
        Public Sub Connect()
            If Session.RemoteEndPoint Is Nothing Then Throw New InvalidOperationException("Session.RemoteEndPoint is not set.")
            If Session.Proxy.Type <> ProxyType.None Then Throw New NotSupportedException("FTP proxies are not supported in this build.")
            Dim config As New FtpConfig With {
                .ConnectTimeout = Timeout, .ReadTimeout = Timeout, .DataConnectionConnectTimeout = Timeout, .DataConnectionReadTimeout = Timeout,
                .DataConnectionType = If(Session.ConnectType = DataConnectType.Port, FtpDataConnectionType.AutoActive, If(Session.ConnectType = DataConnectType.Pasv, FtpDataConnectionType.PASV, If(Session.ConnectType = DataConnectType.SecurePassive, FtpDataConnectionType.PASVEX, FtpDataConnectionType.AutoPassive))),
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

        ''' <summary>Connects and logs in; returns the server's last reply.</summary>
        Public Function Authenticate() As List(Of Response)
            _client.Connect()
            Connection.State = ConnectionState.Open
            Return New List(Of Response) From {New Response(_client.LastReply)}
        End Function

        Public ReadOnly Property Connected As Boolean
            Get
                Return _client IsNot Nothing AndAlso _client.IsConnected
            End Get
        End Property

        Private Function Run(Of T)(ByVal work As Func(Of T)) As T
            _client.Encoding = Encoding
            Return work()
        End Function

        ''' <summary>Sends a command that must succeed; a failure reply is thrown.</summary>
        Private Function Command(ByVal line As String) As Response
            Return Run(Function()
                           Dim reply As FtpReply = _client.Execute(line)
                           If Not reply.Success Then Throw New IO.IOException(reply.Code & " " & reply.Message)
                           Return New Response(reply)
                       End Function)
        End Function

        Public Function Send(ByVal command As String) As Response
            Return New Response(Run(Function() _client.Execute(command)))
        End Function

        Public Sub SetType(ByVal type As FileType)
            _type = type
            Command(If(type = FileType.Ascii, "TYPE A", If(type = FileType.Ebcdic, "TYPE E", "TYPE I")))
        End Sub

        Public Function GetSize(ByVal remotePath As String) As Long
            Return Run(Function() Math.Max(0L, _client.GetFileSize(remotePath, 0)))
        End Function

        Public Function GetModificationTime(ByVal remotePath As String) As Date
            Return Run(Function() _client.GetModifiedTime(remotePath))
        End Function

        Public Function GetDirectory() As String
            Return Run(Function() _client.GetWorkingDirectory())
        End Function

        Public Sub SetDirectory(ByVal remotePath As String)
            Command("CWD " & remotePath)
        End Sub

        Public Sub CreateDirectory(ByVal remotePath As String)
            Command("MKD " & remotePath)
        End Sub

        Public Sub Rename(ByVal fromPath As String, ByVal toPath As String)
            Command("RNFR " & fromPath)
            Command("RNTO " & toPath)
        End Sub

        ''' <summary>True when the copy can be left out: same size and the destination is not older.</summary>
        Private Function InSync(ByVal sync As Synchronize, ByVal destSize As Long, ByVal destTime As Date, ByVal srcSize As Long, ByVal srcTime As Date) As Boolean
            Return sync <> Synchronize.Off AndAlso destSize >= 0 AndAlso destSize = srcSize AndAlso destTime >= srcTime
        End Function

        ''' <summary>Downloads one file; an existing local file is overwritten.</summary>
        Public Sub [Get](ByVal remotePath As String, ByVal localPath As String, ByVal sync As Synchronize)
            _client.Config.DownloadDataType = If(_type = FileType.Ascii, FtpDataType.ASCII, FtpDataType.Binary)
            If sync <> Synchronize.Off AndAlso IO.File.Exists(localPath) Then
                Dim local As New IO.FileInfo(localPath)
                If InSync(sync, local.Length, local.LastWriteTimeUtc, GetSize(remotePath), Run(Function() _client.GetModifiedTime(remotePath).ToUniversalTime)) Then Return
            End If
            Dim status As FtpStatus = Run(Function() _client.DownloadFile(localPath, remotePath, FtpLocalExists.Overwrite))
            If status = FtpStatus.Failed Then Throw New IO.IOException("Download of " & remotePath & " failed.")
        End Sub

        Public Sub Put(ByVal localPath As String, ByVal remotePath As String)
            Put(localPath, remotePath, Synchronize.Off)
        End Sub

        ''' <summary>Uploads one file; an existing remote file is overwritten.</summary>
        Public Function Put(ByVal localPath As String, ByVal remotePath As String, ByVal sync As Synchronize) As CopyResult
            Dim local As New IO.FileInfo(localPath)
            Dim result As New CopyResult With {.LocalPath = localPath, .RemotePath = remotePath, .Length = local.Length}
            _client.Config.UploadDataType = If(_type = FileType.Ascii, FtpDataType.ASCII, FtpDataType.Binary)
            If sync <> Synchronize.Off Then
                Dim size As Long = Run(Function() _client.GetFileSize(remotePath, -1))
                If size >= 0 AndAlso InSync(sync, size, Run(Function() _client.GetModifiedTime(remotePath).ToUniversalTime), local.Length, local.LastWriteTimeUtc) Then Return result
            End If
            Dim status As FtpStatus = Run(Function() _client.UploadFile(localPath, remotePath, FtpRemoteExists.Overwrite, False))
            If status = FtpStatus.Failed Then Throw New IO.IOException("Upload of " & localPath & " failed.")
            Return result
        End Function

        Public Function Put(ByVal entries As List(Of IO.FileSystemInfo), ByVal localRoot As String, ByVal remoteRoot As String) As List(Of CopyResult)
            Return Put(entries, localRoot, remoteRoot, Synchronize.Off)
        End Function

        ''' <summary>Uploads local entries under localRoot to the same relative places under remoteRoot, creating folders.</summary>
        Public Function Put(ByVal entries As List(Of IO.FileSystemInfo), ByVal localRoot As String, ByVal remoteRoot As String, ByVal sync As Synchronize) As List(Of CopyResult)
            Dim results As New List(Of CopyResult)
            Dim root As String = IO.Path.GetFullPath(localRoot).TrimEnd(IO.Path.DirectorySeparatorChar)
            For Each entry In entries.OrderBy(Function(e) e.FullName.Length)
                Dim remotePath As String = (remoteRoot.TrimEnd("/"c) & "/" & entry.FullName.Substring(root.Length).TrimStart(IO.Path.DirectorySeparatorChar).Replace(IO.Path.DirectorySeparatorChar, "/"c))
                If TypeOf entry Is IO.DirectoryInfo Then
                    Run(Function() _client.CreateDirectory(remotePath, True))
                Else
                    Run(Function() _client.CreateDirectory(remotePath.Substring(0, Math.Max(1, remotePath.LastIndexOf("/"c))), True))
                    results.Add(Put(entry.FullName, remotePath, sync))
                End If
            Next
            Return results
        End Function

        Public Function Delete(ByVal remotePath As String) As Response
            Return Command("DELE " & remotePath)
        End Function

        ''' <summary>Removes an empty directory.</summary>
        Public Sub DeleteDirectory(ByVal remotePath As String)
            Command("RMD " & remotePath)
        End Sub

        Private Function Absolute(ByVal remotePath As String) As String
            If remotePath = "" Then Return GetDirectory()
            If remotePath.StartsWith("/") Then Return remotePath
            Dim cwd As String = GetDirectory()
            Return cwd.TrimEnd("/"c) & "/" & remotePath
        End Function

        ''' <summary>The entries of one directory ("" is the working directory) whose names fit the pattern.</summary>
        Public Function List(ByVal remotePath As String, ByVal pattern As String, ByVal type As ListType) As Listing
            Dim dir As String = Absolute(remotePath)
            Dim items As FtpListItem() = Run(Function() _client.GetListing(dir, If(type = ListType.Machine, FtpListOption.Auto, FtpListOption.ForceList)))
            Dim result As New Listing
            result.AddRange(items.Where(Function(i) pattern = "" OrElse i.Name Like pattern).Select(Function(i) New ListEntry(i)))
            Return result
        End Function

        ''' <summary>
        ''' Every file (fitting the pattern, "" for all) and directory in the tree under remoteRoot. With
        ''' excludeEmptyDirs, directories whose tree holds no such file are left out.
        ''' </summary>
        Public Function ListDirectoryTree(ByVal remoteRoot As String, ByVal pattern As String, ByVal excludeEmptyDirs As Boolean) As Listing
            Dim result As New Listing
            Tree(Absolute(remoteRoot), If(pattern, ""), excludeEmptyDirs, result)
            Return result
        End Function

        Private Function Tree(ByVal dir As String, ByVal pattern As String, ByVal excludeEmptyDirs As Boolean, ByVal result As Listing) As Boolean
            Dim hasFiles As Boolean = False
            For Each item In Run(Function() _client.GetListing(dir))
                If item.Type = FtpObjectType.Directory Then
                    Dim at As Integer = result.Count
                    result.Add(New ListEntry(item))
                    Dim subFiles As Boolean = Tree(item.FullName, pattern, excludeEmptyDirs, result)
                    If excludeEmptyDirs AndAlso Not subFiles Then result.RemoveAt(at)
                    hasFiles = hasFiles Or subFiles
                ElseIf pattern = "" OrElse item.Name Like pattern Then
                    result.Add(New ListEntry(item))
                    hasFiles = True
                End If
            Next
            Return hasFiles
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
