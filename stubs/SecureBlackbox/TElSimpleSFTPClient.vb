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
        atPublicKey = 1
        atPassword = 2
        atKeyboardInteractive = 4
    End Enum

    Public Enum TSBSSHCertAuthMode
        smKeyOnly
        smCertKey
    End Enum

End Namespace

Namespace SBSSHKeyStorage

    ''' <summary>A private key loaded from a file.</summary>
    Public Class TElSSHKey
        Friend KeyFile As PrivateKeyFile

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

    Public Class TElSftpFileInfo
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
    End Class

End Namespace

Namespace SBSimpleSftp

    Public Delegate Sub TSSHCloseConnectionEvent(ByVal sender As Object, ByVal closeReason As SBSSHCommon.TSBCloseReason)
    Public Delegate Sub TSSHErrorEvent(ByVal sender As Object, ByVal errorCode As Integer, ByVal fatal As Boolean, ByVal remote As Boolean)
    Public Delegate Sub TSSHKeyValidateEvent(ByVal sender As Object, ByVal serverKey As SBSSHKeyStorage.TElSSHKey, ByRef validate As Boolean)

    Public Class TElSimpleSFTPClient
        Implements IDisposable

        Private _client As SftpClient
        Private ReadOnly _kex(63) As Boolean, _enc(63) As Boolean, _mac(63) As Boolean, _pk(63) As Boolean

        ''' <summary>Raised between blocking steps; the SSH.NET session runs its own loop, so it is not raised.</summary>
        Public Event MessageLoop()
        Public Event OnCloseConnection As TSSHCloseConnectionEvent
        Public Event OnError As TSSHErrorEvent
        Public Event OnKeyValidate As TSSHKeyValidateEvent

        Public Property RuntimeLicense As String
        Public Property KeyStorage As SBSSHKeyStorage.TElSSHMemoryKeyStorage
        Public Property UseInternalSocket As Boolean
        Public Property SocketTimeout As Integer = 60000
        Public Property CertAuthMode As SBSSHCommon.TSBSSHCertAuthMode
        Public Property AutoAdjustTransferBlock As Boolean
        Public Property AutoAdjustCiphers As Boolean
        Public Property ThreadSafe As Boolean
        Public Property TreatZeroSizeAsUndefined As Boolean
        Public Property DownloadBlockSize As Integer
        Public Property UploadBlockSize As Integer
        Public Property PipelineLength As Integer
        Public Property Versions As Integer = 127
        Public Property SoftwareName As String = "SSH.NET"
        Public Property Username As String
        Public Property Password As String
        Public Property Address As String
        Public Property Port As Integer = 22
        Public Property ASCIIMode As Boolean
        Public Property CustomEncoding As Text.Encoding
        Public Property AuthenticationTypes As Integer = SBSSHCommon.TSBSSHAuthenticationType.atPassword Or SBSSHCommon.TSBSSHAuthenticationType.atKeyboardInteractive
        Public ReadOnly Property ServerCloseReason As String = ""

        Public Property KexAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _kex(index)
            End Get
            Set(value As Boolean)
                _kex(index) = value
            End Set
        End Property
        Public Property EncryptionAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _enc(index)
            End Get
            Set(value As Boolean)
                _enc(index) = value
            End Set
        End Property
        Public Property MacAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _mac(index)
            End Get
            Set(value As Boolean)
                _mac(index) = value
            End Set
        End Property
        Public Property PublicKeyAlgorithms(ByVal index As Short) As Boolean
            Get
                Return _pk(index)
            End Get
            Set(value As Boolean)
                _pk(index) = value
            End Set
        End Property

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
            _client = New SftpClient(info)
            AddHandler _client.HostKeyReceived, Sub(s, e)
                                                    Dim ok As Boolean = True
                                                    RaiseEvent OnKeyValidate(Me, New SBSSHKeyStorage.TElSSHKey, ok)
                                                    e.CanTrust = ok
                                                End Sub
            Try
                _client.Connect()
            Catch ex As Exception
                RaiseEvent OnError(Me, 1, True, False)
                Throw
            End Try
        End Sub

        Public Sub Close(ByVal silent As Boolean)
            If _client IsNot Nothing AndAlso _client.IsConnected Then _client.Disconnect()
            RaiseEvent OnCloseConnection(Me, SBSSHCommon.TSBCloseReason.crClientClosed)
        End Sub

        Public Function GetFileSize(ByVal remotePath As String) As Long
            Return _client.GetAttributes(remotePath).Size
        End Function

        Public Sub DownloadFile(ByVal remotePath As String, ByVal localPath As String)
            Using output As New IO.FileStream(localPath, IO.FileMode.Create)
                _client.DownloadFile(remotePath, output)
            End Using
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
                entries.Add(New SBSftpCommon.TElSftpFileInfo(f.Name))
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _client IsNot Nothing Then _client.Dispose()
            _client = Nothing
        End Sub
    End Class

End Namespace
