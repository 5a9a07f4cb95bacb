' Stand-in for SecureBlackbox's SFTP client (SBSimpleSftp and its SSH units): the session is handed to SSH.NET.
Imports Renci.SshNet

Namespace SBSSHCommon

    Public Enum TSBCloseReason
        crUndefined
        crError
        crClientClosed
    End Enum

    <Flags>
    Public Enum TSBSSHAuthenticationType
        atPublicKey = 2
        atPassword = 4
        atKeyboardInteractive = 16
    End Enum

End Namespace

Namespace SBSSHKeyStorage

    ''' <summary>A private key loaded from a file.</summary>
    Public Class TElSSHKey
        Friend KeyFile As PrivateKeyFile
        ''' <summary>The MD5 digest of the key (the server's host key when raised by OnKeyValidate).</summary>
        Public Property FingerprintMD5 As Byte() = New Byte() {}

        ''' <summary>Returns 0 on success, else a non-zero error code.</summary>
        Public Function LoadPrivateKey(ByVal fileName As String, ByVal passphrase As String) As Integer
            Try
                KeyFile = If(String.IsNullOrEmpty(passphrase), New PrivateKeyFile(fileName), New PrivateKeyFile(fileName, passphrase))
                Return 0
            Catch ex As Exception
                Return 1
            End Try
        End Function
    End Class

    Public Class TElSSHMemoryKeyStorage
        Implements IDisposable
        Friend ReadOnly Keys As New List(Of TElSSHKey)

        Public Sub Add(ByVal key As TElSSHKey)
            Keys.Add(key)
        End Sub
        Public Sub Clear()
            Keys.Clear()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Keys.Clear()
        End Sub
    End Class

End Namespace

Namespace SBSftpCommon

    Public Enum TSBSftpFileType
        ftFile
        ftDirectory
        ftSymblink
        ftSpecial
        ftUnknown
    End Enum

    Public Enum TSBFileTransferMode
        ftmOverwrite
        ftmSkip
    End Enum

    Public Enum TSBCaseConversion
        ccNone
        ccLowerCase
        ccUpperCase
    End Enum

    Public Enum TSBSftpFileOperation
        foDownloadFile
        foUploadFile
    End Enum

    Public Class TElSftpFileAttributes
        Public Property Size As Long
        Public Property MTime As Date
        Public Property Directory As Boolean
        Public Property FileType As TSBSftpFileType = TSBSftpFileType.ftUnknown
    End Class

    Public Class TElSftpFileInfo
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public Property Name As String
        Public Property Attributes As New TElSftpFileAttributes

        Public Sub CopyTo(ByVal other As TElSftpFileInfo)
            other.Name = Name
            other.Attributes = New TElSftpFileAttributes With {.Size = Attributes.Size, .MTime = Attributes.MTime, .Directory = Attributes.Directory, .FileType = Attributes.FileType}
        End Sub
    End Class

End Namespace

Namespace SBUtils

    Public Class __Global
        ''' <summary>The digest as hex text, upper or lower case.</summary>
        Public Shared Function DigestToStr128(ByVal digest As Byte(), ByVal lowerCase As Boolean) As String
            Dim text As String = BitConverter.ToString(digest).Replace("-", "")
            Return If(lowerCase, text.ToLowerInvariant, text)
        End Function
        ''' <summary>Puts the separator between each pair of characters.</summary>
        Public Shared Function BeautifyBinaryString(ByVal text As String, ByVal separator As Char) As String
            Return String.Join(separator.ToString, Enumerable.Range(0, text.Length \ 2).Select(Function(i) text.Substring(i * 2, 2)))
        End Function
    End Class

End Namespace

Namespace SBSimpleSftp

    Public Delegate Sub TSSHCloseConnectionEvent(ByVal sender As Object, ByVal closeReason As SBSSHCommon.TSBCloseReason)
    Public Delegate Sub TSSHErrorEvent(ByVal sender As Object, ByVal errorCode As Integer, ByVal fatal As Boolean, ByVal remote As Boolean)
    Public Delegate Sub TSSHKeyValidateEvent(ByVal sender As Object, ByVal serverKey As SBSSHKeyStorage.TElSSHKey, ByRef validate As Boolean)
    Public Delegate Sub TSSHFileOperationResultEvent(ByVal sender As Object, ByVal operation As SBSftpCommon.TSBSftpFileOperation, ByVal remotePath As String, ByVal localPath As String, ByVal errorCode As Integer, ByVal comment As String, ByRef cancel As Boolean)

    Public Class TElSimpleSFTPClient
        Implements IDisposable

        Private _client As SftpClient
        Private ReadOnly _kex(63) As Boolean, _enc(63) As Boolean, _mac(63) As Boolean, _pk(63) As Boolean
        Private _kexSet, _encSet, _macSet, _pkSet As Boolean

        ' The algorithm numbers the callers use, with the SSH names they stand for.
        Private Shared ReadOnly KexNames As New Dictionary(Of String, Integer) From {
            {"diffie-hellman-group-exchange-sha1", 1}, {"diffie-hellman-group1-sha1", 2}, {"diffie-hellman-group14-sha1", 3},
            {"diffie-hellman-group-exchange-sha256", 4}, {"ecdh-sha2-nistp256", 7}, {"ecdh-sha2-nistp384", 8}, {"ecdh-sha2-nistp521", 9},
            {"curve25519-sha256@libssh.org", 19}, {"curve25519-sha256", 20}}
        Private Shared ReadOnly EncNames As New Dictionary(Of String, Integer) From {
            {"3des-cbc", 0}, {"blowfish-cbc", 1}, {"twofish256-cbc", 2}, {"twofish192-cbc", 3}, {"twofish128-cbc", 4},
            {"aes256-cbc", 5}, {"aes192-cbc", 6}, {"aes128-cbc", 7}, {"arcfour", 11}, {"cast128-cbc", 13},
            {"aes128-ctr", 16}, {"aes192-ctr", 17}, {"aes256-ctr", 18}, {"3des-ctr", 19}, {"blowfish-ctr", 20},
            {"arcfour128", 29}, {"arcfour256", 30}, {"aes128-gcm@openssh.com", 33}, {"aes256-gcm@openssh.com", 34}, {"chacha20-poly1305@openssh.com", 36}}
        Private Shared ReadOnly MacNames As New Dictionary(Of String, Integer) From {
            {"hmac-sha1", 0}, {"hmac-sha1-96", 1}, {"hmac-md5", 2}, {"hmac-md5-96", 3}, {"hmac-ripemd160", 5},
            {"hmac-ripemd160@openssh.com", 7}, {"hmac-sha2-256", 14}, {"hmac-sha2-512", 15}}
        Private Shared ReadOnly PkNames As New Dictionary(Of String, Integer) From {
            {"ssh-dss", 0}, {"ssh-rsa", 1}, {"rsa-sha2-256", 1}, {"rsa-sha2-512", 1},
            {"ecdsa-sha2-nistp256", 8}, {"ecdsa-sha2-nistp384", 9}, {"ecdsa-sha2-nistp521", 10}, {"ssh-ed25519", 20}}

        ''' <summary>Raised between blocking steps; the SSH.NET session runs its own loop, so it is not raised.</summary>
        Public Event MessageLoop()
        Public Event OnCloseConnection As TSSHCloseConnectionEvent
        Public Event OnError As TSSHErrorEvent
        Public Event OnKeyValidate As TSSHKeyValidateEvent
        Public Event OnBanner(ByVal sender As Object, ByVal text As Byte(), ByVal language As Byte())
        ''' <summary>The start and attempt steps happen inside SSH.NET's login, so these two are not raised.</summary>
        Public Event OnAuthenticationStart(ByVal sender As Object, ByVal supportedAuths As Integer)
        Public Event OnAuthenticationAttempt(ByVal sender As Object, ByVal authType As Integer, ByVal authParam As Object)
        Public Event OnAuthenticationSuccess(ByVal sender As Object)
        Public Event OnAuthenticationFailed(ByVal sender As Object, ByVal authenticationType As Integer)
        Public Event OnFileOperationResult As TSSHFileOperationResultEvent

        Public Property RuntimeLicense As String
        Public Property KeyStorage As SBSSHKeyStorage.TElSSHMemoryKeyStorage
        Public Property UseInternalSocket As Boolean
        Public Property SocketTimeout As Integer = 60000
        Public Property CertAuthMode As SBSSHClient.TSBSSHCertAuthMode
        Public Property AutoAdjustTransferBlock As Boolean
        Public Property AutoAdjustCiphers As Boolean
        Public Property ThreadSafe As Boolean
        Public Property TreatZeroSizeAsUndefined As Boolean
        Public Property DownloadBlockSize As Integer
        Public Property UploadBlockSize As Integer
        Public Property PipelineLength As Integer
        Public Property ForceCompression As Boolean
        Public Property GSSDelegateCredentials As Boolean
        ''' <summary>Bytes per second; kept, SSH.NET does not throttle.</summary>
        Public Property IncomingSpeedLimit As Integer
        Public Property OutgoingSpeedLimit As Integer
        Public Property Versions As Integer = 127
        Public Property SoftwareName As String = "SSH.NET"
        Public Property Username As String
        Public Property Password As String
        Public Property Address As String
        Public Property Port As Integer = 22
        ''' <summary>In ASCII mode line ends are turned from NewLineConvention (remote) into LocalNewLineConvention and back.</summary>
        Public Property ASCIIMode As Boolean
        Public Property NewLineConvention As Byte()
        Public Property LocalNewLineConvention As Byte()
        Public Property CustomEncoding As Text.Encoding
        Public Property AuthenticationTypes As Integer = SBSSHCommon.TSBSSHAuthenticationType.atPassword Or SBSSHCommon.TSBSSHAuthenticationType.atKeyboardInteractive
        Public ReadOnly Property ServerCloseReason As String = ""

        Public Property KexAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _kex(index)
            End Get
            Set(value As Boolean)
                _kex(index) = value : _kexSet = True
            End Set
        End Property
        Public Property EncryptionAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _enc(index)
            End Get
            Set(value As Boolean)
                _enc(index) = value : _encSet = True
            End Set
        End Property
        Public Property MacAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _mac(index)
            End Get
            Set(value As Boolean)
                _mac(index) = value : _macSet = True
            End Set
        End Property
        Public Property PublicKeyAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _pk(index)
            End Get
            Set(value As Boolean)
                _pk(index) = value : _pkSet = True
            End Set
        End Property

        ''' <summary>The negotiated algorithms, as numbers of the lists above (-1 when not listed).</summary>
        Public ReadOnly Property KexAlgorithm As Integer
            Get
                Return Number(KexNames, _client?.ConnectionInfo.CurrentKeyExchangeAlgorithm)
            End Get
        End Property
        Public ReadOnly Property EncryptionAlgorithmServerToClient As Integer
            Get
                Return Number(EncNames, _client?.ConnectionInfo.CurrentServerEncryption)
            End Get
        End Property
        Public ReadOnly Property EncryptionAlgorithmClientToServer As Integer
            Get
                Return Number(EncNames, _client?.ConnectionInfo.CurrentClientEncryption)
            End Get
        End Property
        Public ReadOnly Property MacAlgorithmServerToClient As Integer
            Get
                Return Number(MacNames, _client?.ConnectionInfo.CurrentServerHmacAlgorithm)
            End Get
        End Property
        Public ReadOnly Property MacAlgorithmClientToServer As Integer
            Get
                Return Number(MacNames, _client?.ConnectionInfo.CurrentClientHmacAlgorithm)
            End Get
        End Property

        Private Shared Function Number(ByVal names As Dictionary(Of String, Integer), ByVal name As String) As Integer
            If name Is Nothing Then Return -1
            name = name.Replace("-etm@openssh.com", "")
            Return If(names.ContainsKey(name), names(name), -1)
        End Function

        ''' <summary>Once a caller has set any flag of a list, only the algorithms it enabled are offered.</summary>
        Private Shared Sub Restrict(Of T)(ByVal offered As IDictionary(Of String, T), ByVal names As Dictionary(Of String, Integer), ByVal enabled As Boolean(), ByVal isSet As Boolean)
            If Not isSet Then Return
            For Each name In offered.Keys.ToList()
                Dim n As Integer = Number(names, name)
                If n < 0 OrElse Not enabled(n) Then offered.Remove(name)
            Next
        End Sub

        Public ReadOnly Property Active As Boolean
            Get
                Return _client IsNot Nothing AndAlso _client.IsConnected
            End Get
        End Property

        Public ReadOnly Property ServerSoftwareName As String
            Get
                If _client Is Nothing OrElse _client.ConnectionInfo.ServerVersion Is Nothing Then Return ""
                Return _client.ConnectionInfo.ServerVersion
            End Get
        End Property

        ''' <summary>Connects and authenticates with the password and, when enabled, the stored keys.</summary>
        Public Sub Open()
            Dim methods As New List(Of AuthenticationMethod)
            If (AuthenticationTypes And SBSSHCommon.TSBSSHAuthenticationType.atPublicKey) <> 0 AndAlso KeyStorage IsNot Nothing AndAlso KeyStorage.Keys.Count > 0 Then
                methods.Add(New PrivateKeyAuthenticationMethod(Username, KeyStorage.Keys.Select(Function(k) CType(k.KeyFile, IPrivateKeySource)).ToArray()))
            End If
            If (AuthenticationTypes And SBSSHCommon.TSBSSHAuthenticationType.atPassword) <> 0 AndAlso Password IsNot Nothing Then
                methods.Add(New PasswordAuthenticationMethod(Username, Password))
            End If
            Dim info As New ConnectionInfo(Address, Port, Username, methods.ToArray()) With {.Timeout = TimeSpan.FromMilliseconds(SocketTimeout)}
            If CustomEncoding IsNot Nothing Then info.Encoding = CustomEncoding
            Restrict(info.KeyExchangeAlgorithms, KexNames, _kex, _kexSet)
            Restrict(info.Encryptions, EncNames, _enc, _encSet)
            Restrict(info.HmacAlgorithms, MacNames, _mac, _macSet)
            Restrict(info.HostKeyAlgorithms, PkNames, _pk, _pkSet)
            AddHandler info.AuthenticationBanner, Sub(s, e) RaiseEvent OnBanner(Me, Text.Encoding.UTF8.GetBytes(If(e.BannerMessage, "")), Text.Encoding.UTF8.GetBytes(If(e.Language, "")))
            _client = New SftpClient(info)
            AddHandler _client.HostKeyReceived, Sub(s, e)
                                                    Dim ok As Boolean = True
                                                    RaiseEvent OnKeyValidate(Me, New SBSSHKeyStorage.TElSSHKey With {.FingerprintMD5 = e.FingerPrint}, ok)
                                                    e.CanTrust = ok
                                                End Sub
            Try
                _client.Connect()
            Catch ex As Common.SshAuthenticationException
                RaiseEvent OnAuthenticationFailed(Me, AuthenticationTypes)
                RaiseEvent OnError(Me, 2, True, True)
                Throw
            Catch ex As Exception
                RaiseEvent OnError(Me, 1, True, False)
                Throw
            End Try
            RaiseEvent OnAuthenticationSuccess(Me)
        End Sub

        Public Sub Close(ByVal silent As Boolean)
            If _client IsNot Nothing AndAlso _client.IsConnected Then _client.Disconnect()
            RaiseEvent OnCloseConnection(Me, SBSSHCommon.TSBCloseReason.crClientClosed)
        End Sub

        Public Function GetFileSize(ByVal remotePath As String) As Long
            Return _client.GetAttributes(remotePath).Size
        End Function

        ''' <summary>The full path on the server ("" is the login directory); a missing path is thrown.</summary>
        Public Function RequestAbsolutePath(ByVal remotePath As String) As String
            Return _client.Get(If(remotePath = "", ".", remotePath)).FullName
        End Function

        ''' <summary>Checks that the directory can be opened; SSH.NET keeps its own handles, so the handle is its path.</summary>
        Public Function OpenDirectory(ByVal remotePath As String) As Byte()
            Dim dir = _client.Get(remotePath)
            If Not dir.IsDirectory Then Throw New IO.IOException(remotePath & " is not a directory.")
            Return Text.Encoding.UTF8.GetBytes(dir.FullName)
        End Function

        Public Sub CloseHandle(ByVal handle As Byte())
        End Sub

        Public Function FileExists(ByVal remotePath As String) As Boolean
            Return _client.Exists(remotePath)
        End Function

        Public Sub MakeDirectory(ByVal remotePath As String, ByVal attributes As Object)
            _client.CreateDirectory(remotePath)
        End Sub

        Public Sub RenameFile(ByVal oldPath As String, ByVal newPath As String)
            _client.RenameFile(oldPath, newPath)
        End Sub

        Private Shared Function Convert(ByVal data As Byte(), ByVal fromEnd As Byte(), ByVal toEnd As Byte()) As Byte()
            If fromEnd Is Nothing OrElse toEnd Is Nothing OrElse fromEnd.Length = 0 Then Return data
            Dim result As New List(Of Byte)(data.Length)
            Dim i As Integer = 0
            While i < data.Length
                If i + fromEnd.Length <= data.Length AndAlso Enumerable.Range(0, fromEnd.Length).All(Function(j) data(i + j) = fromEnd(j)) Then
                    result.AddRange(toEnd) : i += fromEnd.Length
                Else
                    result.Add(data(i)) : i += 1
                End If
            End While
            Return result.ToArray()
        End Function

        Private Sub Done(ByVal operation As SBSftpCommon.TSBSftpFileOperation, ByVal remotePath As String, ByVal localPath As String)
            Dim cancel As Boolean = False
            RaiseEvent OnFileOperationResult(Me, operation, remotePath, localPath, 0, "", cancel)
        End Sub

        Public Sub DownloadFile(ByVal remotePath As String, ByVal localPath As String)
            If ASCIIMode Then
                IO.File.WriteAllBytes(localPath, Convert(_client.ReadAllBytes(remotePath), NewLineConvention, LocalNewLineConvention))
            Else
                Using output As New IO.FileStream(localPath, IO.FileMode.Create)
                    _client.DownloadFile(remotePath, output)
                End Using
            End If
            Done(SBSftpCommon.TSBSftpFileOperation.foDownloadFile, remotePath, localPath)
        End Sub

        ''' <summary>ftmSkip leaves an existing remote file alone; ftmOverwrite replaces it.</summary>
        Public Sub UploadFile(ByVal localPath As String, ByVal remotePath As String, ByVal mode As SBSftpCommon.TSBFileTransferMode)
            If mode = SBSftpCommon.TSBFileTransferMode.ftmSkip AndAlso _client.Exists(remotePath) Then Return
            If ASCIIMode Then
                _client.WriteAllBytes(remotePath, Convert(IO.File.ReadAllBytes(localPath), LocalNewLineConvention, NewLineConvention))
            Else
                Using input As New IO.FileStream(localPath, IO.FileMode.Open, IO.FileAccess.Read)
                    _client.UploadFile(input, remotePath, True)
                End Using
            End If
            Done(SBSftpCommon.TSBSftpFileOperation.foUploadFile, remotePath, localPath)
        End Sub

        ''' <summary>
        ''' Uploads the files of localPath that fit localMask into remotePath; a non-zero recursive takes the
        ''' subfolders along, creating them remotely. removeFiles deletes each local file once it is sent.
        ''' </summary>
        Public Sub UploadFiles(ByVal localPath As String, ByVal localMask As String, ByVal remotePath As String, ByVal mode As SBSftpCommon.TSBFileTransferMode, ByVal removeFiles As Boolean, ByVal caseConversion As SBSftpCommon.TSBCaseConversion, ByVal recursive As Integer)
            Dim root As String = IO.Path.GetFullPath(localPath).TrimEnd(IO.Path.DirectorySeparatorChar)
            For Each file In IO.Directory.GetFiles(root, If(localMask = "", "*", localMask), If(recursive <> 0, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly))
                Dim relative As String = file.Substring(root.Length + 1).Replace(IO.Path.DirectorySeparatorChar, "/"c)
                If caseConversion = SBSftpCommon.TSBCaseConversion.ccLowerCase Then relative = relative.ToLowerInvariant
                If caseConversion = SBSftpCommon.TSBCaseConversion.ccUpperCase Then relative = relative.ToUpperInvariant
                Dim target As String = remotePath.TrimEnd("/"c) & "/" & relative
                Dim dir As String = target.Substring(0, target.LastIndexOf("/"c))
                Dim parts As String() = dir.Split("/"c)
                For i As Integer = 1 To parts.Length
                    Dim part As String = String.Join("/", parts, 0, i)
                    If part <> "" AndAlso Not _client.Exists(part) Then _client.CreateDirectory(part)
                Next
                UploadFile(file, target, mode)
                If removeFiles Then IO.File.Delete(file)
            Next
        End Sub

        Public Sub RemoveFile(ByVal remotePath As String)
            _client.DeleteFile(remotePath)
        End Sub

        Public Sub RemoveDirectory(ByVal remotePath As String)
            _client.DeleteDirectory(remotePath)
        End Sub

        ''' <summary>Adds a TElSftpFileInfo for each entry of the directory (with "." and "..").</summary>
        Public Sub ListDirectory(ByVal remotePath As String, ByVal entries As ArrayList)
            For Each f In _client.ListDirectory(remotePath)
                Dim info As New SBSftpCommon.TElSftpFileInfo(f.Name)
                info.Attributes.Size = f.Length
                info.Attributes.MTime = f.LastWriteTime
                info.Attributes.Directory = f.IsDirectory
                info.Attributes.FileType = If(f.IsSymbolicLink, SBSftpCommon.TSBSftpFileType.ftSymblink, If(f.IsDirectory, SBSftpCommon.TSBSftpFileType.ftDirectory, If(f.IsRegularFile, SBSftpCommon.TSBSftpFileType.ftFile, SBSftpCommon.TSBSftpFileType.ftSpecial)))
                entries.Add(info)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _client IsNot Nothing Then _client.Dispose()
            _client = Nothing
        End Sub
    End Class

End Namespace
