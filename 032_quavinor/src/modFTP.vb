Imports Dart.Ftp
Imports SBSocketClient
Imports SBSimpleSftp
Imports SBSftpCommon
Imports SBUtils
Imports SBSSHKeyStorage
Imports SBSSHCommon
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Text
Imports System.Threading
Imports SBSSHClient
Imports SBSSHBaseClient

''' <summary>
''' Connects to a remote server over FTP (plain or TLS) or SFTP, downloads files one at a time and
''' disconnects, all through RunFTPquickDownload, which expects CONNECT first, then CHECKFILE or
''' DOWNLOAD for each file, then DISCONNECT. The connection settings arrive as one zipped,
''' separator-joined record that is padded and given defaults, then handed to FTPconnect or
''' SFTPconnect. Those build a fresh dartFTP or sFTPclient held in module fields, so later calls
''' reuse the open session. Field 23 of the record picks the protocol on every call. Tracing,
''' certificate checks and server events go through callbacks that write to the trace file or
''' LogMessage and swallow their own exceptions.
''' </summary>
Module modFTP
    'FTP
    Dim WithEvents dartFTP As Ftp


    ''' <summary>
    ''' Raised by the Ftp component; the exception message is logged as an error, and any failure
    ''' while logging is swallowed so the handler cannot throw back into the component.
    ''' </summary>
    Sub dartFTP_Error(sender As Object, e As Dart.Ftp.ErrorEventArgs) Handles dartFTP.Error
        Try
            LogMessage(">>> ERROR in FTP: " & e.GetException.Message, LogMessageEnum.eError, True)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' These three are set only when tracing is on in FTPconnect, and hold the connection and the
    ''' handlers attached to its Log and StateChanged events.
    ''' </summary>
    Dim _Connection As Dart.Ftp.TcpBase
    Dim _LogEventHandler As EventHandler(Of Dart.Ftp.DataEventArgs)
    Dim _StateEventHandler As EventHandler


    ''' <summary>
    ''' Trace file path and on/off flag, both read from the settings record by FTPconnect; every
    ''' trace writer appends to lTraceLogfile.
    ''' </summary>
    Dim lTraceLogfile As String = ""
    Dim lTrace As Boolean = False

    ''' <summary>
    ''' Writes each chunk of control-channel traffic with a timestamp and an arrow for direction
    ''' (&lt;--- received, ---&gt; sent). The file is opened in append mode and closed on every
    ''' call, so nothing holds it between events, and write errors are swallowed so tracing never
    ''' interrupts a transfer.
    ''' </summary>
    Private Sub LogHandler(ByVal obj As Object, ByVal e As Dart.Ftp.DataEventArgs)
        Try
            Dim strData As String
            If e.Data.Direction = Dart.Ftp.DataDirection.Receive Then
                strData = "[" & Now.ToShortDateString() & " " & Now.TimeOfDay.ToString & "] <--- "
            Else
                strData = "[" & Now.ToShortDateString() & " " & Now.TimeOfDay.ToString & "] ---> "
            End If
            strData = strData & e.Data.ToString()

            Using w As New StreamWriter(lTraceLogfile, True)
                w.Write(strData)
            End Using
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Appends one timestamped line tagged [DEBUG] and ending in vbCrLf to the same trace file.
    ''' </summary>
    Private Sub Log2Trace(ByVal strMessage As String)
        Try
            Using w As New StreamWriter(lTraceLogfile, True)
                w.Write("[" & Now.ToShortDateString() & " " & Now.TimeOfDay.ToString & "][DEBUG] " & strMessage & vbCrLf)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Logs the connection state after each change, read from dartFTP at the moment the event fires
    ''' rather than from the event arguments.
    ''' </summary>
    Private Sub StateHandler(ByVal obj As Object, ByVal e As EventArgs)

        Try
            Using w As New StreamWriter(lTraceLogfile, True)
                w.WriteLine("[" & Now.ToShortDateString() & " " & Now.TimeOfDay.ToString & "] [StateChange] " & dartFTP.Connection.State.ToString)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    'SFTP
    Dim WithEvents sFTPclient As TElSimpleSFTPClient


    ''' <summary>
    ''' Holds the private key for public-key login; sFTPinit creates it and links it to the client,
    ''' SFTPconnect clears it before each connect, and SFTPDisconnect disposes it.
    ''' </summary>
    Dim KeyStorage As TElSSHMemoryKeyStorage

    ''' <summary>
    ''' 524,288 bytes (512 × 1024), used for both the send and receive buffers of the FTP session.
    ''' </summary>
    Dim _FTP_BUFFERSIZE_ As Integer = 512 * 1024

    ''' <summary>
    ''' Each entry is NAME:index. SFTPconnect takes entry i for character i of the algorithm mask
    ''' and uses the number after the colon as the index into the client's algorithm array, so
    ''' positions and indices can differ; here position 0 enables index 1.
    ''' </summary>
    ReadOnly KEXlist() As String = {"DH_GROUP_EXCHANGE:1", "DH_GROUP:2", "DH_GROUP_14:3", "DH_GROUP_EXCHANGE256:4", "RSA1024_SHA1:5", "RSA2048_SHA256:6", "ECDH_NIST_P256:7", "ECDH_NIST_P384:8", "ECDH_NIST_P512:9", "ECDH_NIST_K163:10", "ECDH_NIST_P192:11", "ECDH_NIST_P224:12", "ECDH_NIST_K233:13", "ECDH_NIST_B233:14", "ECDH_NIST_K283:15", "ECDH_NIST_K409:16", "ECDH_NIST_B409:17", "ECDH_NIST_K571:18", "ECDH_CURVE25519:19", "CURVE25519:20", "GSS_GROUP_EXCHANGE:21", "GSS_GROUP:22", "GSS_GROUP_14:23"}
    ''' <summary>
    ''' Same NAME:index layout; there is no entry for 14, so position 14 ("DES:15") and every later
    ''' position map to an index one higher.
    ''' </summary>
    ReadOnly ENClist() As String = {"3DES:0", "BLOWFISH:1", "TWOFISH256:2", "TWOFISH192:3", "TWOFISH128:4", "AES256:5", "AES192:6", "AES128:7", "SERPENT256:8", "SERPENT192:9", "SERPENT128:10", "ARCFOUR:11", "IDEA:12", "CAST128:13", "DES:15", "AES128_CTR:16", "AES192_CTR:17", "AES256_CTR:18", "3DES_CTR:19", "BLOWFISH_CTR:20", "TWOFISH128_CTR:21", "TWOFISH192_CTR:22", "TWOFISH256_CTR:23", "SERPENT128_CTR:24", "SERPENT192_CTR:25", "SERPENT256_CTR:26", "IDEA_CTR:27", "CAST128_CTR:28", "ARCFOUR128:29", "ARCFOUR256:30", "AES128_GCM:31", "AES256_GCM:32", "AES128_GCM_OPENSSH:33", "AES256_GCM_OPENSSH:34", "CHACHA20:35", "CHACHA20_OPENSSH:36"}
    ''' <summary>
    ''' No entry for 4, so from position 4 onward the index is one higher than the position
    ''' (position 4 is "HMAC_RIPEMD160:5").
    ''' </summary>
    ReadOnly MAClist() As String = {"HMAC_SHA1:0", "HMAC_SHA1_96:1", "HMAC_MD5:2", "HMAC_MD5_96:3", "HMAC_RIPEMD160:5", "HMAC_RIPEMD:6", "HMAC_RIPEMD_OPENSSH:7", "HMAC_SHA256:8", "HMAC_SHA256_96:9", "UMAC32:10", "UMAC64:11", "UMAC96:12", "UMAC128:13", "HMAC_SHA2_256:14", "HMAC_SHA2_512:15", "AES128_GCM:16", "AES256_GCM:17", "POLY1305:18"}
    ''' <summary>
    ''' Here each position equals its index, 0 through 20.
    ''' </summary>
    ReadOnly PKlist() As String = {"DSS:0", "RSA:1", "X509_SIGN_RSA:2", "X509_SIGN_DSS:3", "SPKI_SIGN_RSA:4", "SPKI_SIGN_DSS:5", "PGP_SIGN_RSA:6", "PGP_SIGN_DSS:7", "ECDSA_NIST_P256:8", "ECDSA_NIST_P384:9", "ECDSA_NIST_P521:10", "ECDSA_NIST_K163:11", "ECDSA_NIST_P192:12", "ECDSA_NIST_P224:13", "ECDSA_NIST_K233:14", "ECDSA_NIST_B233:15", "ECDSA_NIST_K283:16", "ECDSA_NIST_K409:17", "ECDSA_NIST_B409:18", "ECDSA_NIST_K571:19", "ECDSA_CURVE25519:20"}

    '=================================================================================
    ' FTP connect, get
    '=================================================================================
    Friend Function RunFTPquickDownload(ByVal Data() As String, ByVal sOption As String, Optional ByVal sFilename As String = "") As Boolean
        ' Data(1) is the zipped settings record, Data(2) the local target path, Data(3) overwrite,
        ' Data(4) delete remote after download, Data(5) licence flag, Data(6) transfer type,
        ' Data(7) remove the emptied remote directory, with "1" meaning on. Returns True on
        ' success and also when a download is skipped or stopped by gOnError; any exception gives
        ' False.
        Dim arrResult() As String
        ' The fields are read by position, for example 0 remote file, 1 host, 2 user, 3 password,
        ' 4 port, 12 security mode, 23 protocol (FTP or SFTP); the connect functions read the
        ' rest.
        arrResult = Split(modCommonAll.UnZip(Data(1), False), MASTER_SEP_M)
        Try
            ' Padding to 41 elements (0–40) lets shorter records be indexed up to 40 without
            ' error. The new elements are Nothing, which VB's = treats as equal to "", so the
            ' defaults below fill them. A longer record would be cut to 41 fields.
            ReDim Preserve arrResult(40)
            ' The ControlOnly modes are reduced to Explicit or Implicit with field 32 (encrypt
            ' data) forced to 0, so only the control channel gets encrypted.
            If arrResult(12) = "ExplicitControlOnly" Then
                arrResult(12) = "Explicit"
                arrResult(32) = "0"
            End If
            If arrResult(12) = "ImplicitControlOnly" Then
                arrResult(12) = "Implicit"
                arrResult(32) = "0"
            End If
            ' These defaults matter because the connect functions pass fields 15, 28 and 32 to
            ' CBool, which throws on "". Field 31 falls back to Default for the SSL protocol
            ' choice.
            If arrResult(15) = "" Then arrResult(15) = "0"
            If arrResult(28) = "" Then arrResult(28) = "1"
            If arrResult(30) = "" Then arrResult(30) = "0"
            If arrResult(31) = "" Then arrResult(31) = "Default"
            If arrResult(32) = "" Then arrResult(32) = "0"
            If arrResult(37) = "" Then arrResult(37) = "0"
            If arrResult(38) = "" Then arrResult(38) = "0"
            If arrResult(39) = "" Then arrResult(39) = "5"

            Select Case sOption

                Case "CONNECT"
                    ' An empty licence flag counts as unlicensed; CBool("") would throw.
                    If Data(5) = "" Then Data(5) = "0"
                    SecureFTPlicensed = CBool(Data(5))
                    LogMessage("Connecting " & arrResult(1) & " ...", LogMessageEnum.eNormal, gAutoLog)
                    Select Case arrResult(23)
                        Case "FTP"
                            ' Plain FTP with security None runs without the licence; every TLS
                            ' mode and all SFTP require it.
                            If arrResult(12) <> "None" AndAlso SecureFTPlicensed = False Then
                                LogMessage(">>> ERROR: SecureFTP is not licensed!", LogMessageEnum.eSystemError, True)
                                Return False
                            End If
                            If FTPconnect(arrResult, Data) Then
                            Else
                                Return False
                            End If
                        Case "SFTP"
                            If SecureFTPlicensed = False Then
                                LogMessage(">>> ERROR: SecureFTP is not licensed!", LogMessageEnum.eSystemError, True)
                                Return False
                            End If
                            If Not SFTPconnect(arrResult, Data) Then
                                Return False
                            End If
                    End Select
                    LogMessage("Connected", LogMessageEnum.eNormal, gAutoLog)
                Case "CHECKFILE"
                    Select Case arrResult(23)
                        Case "FTP"
                            Try
                                ' A zero size or any exception, such as a missing file, reports
                                ' the file as absent.
                                Dim nSize As Long = dartFTP.GetSize(sFilename)
                                If nSize = 0 Then
                                    Return False
                                Else
                                    Return True
                                End If
                            Catch ex As Exception
                                Return False
                            End Try
                        Case "SFTP"
                            Try
                                ' Only whether the size call succeeds counts here, so a zero-byte
                                ' file still returns True.
                                Dim nSize As Long = sFTPclient.GetFileSize(sFilename)
                                Return True
                            Catch ex As Exception
                                Return False
                            End Try
                    End Select

                Case "DOWNLOAD"
                    Dim tStart As Date = DateTime.Now
                    ' Normalises the local path; for example C:\in\.\a.txt becomes C:\in\a.txt,
                    ' and forward slashes become backslashes.
                    Data(2) = Data(2).Replace("\.\", "\").Replace("/", "\")
                    LogMessage("-- FTP downloading [" & arrResult(0) & "] to [" & Data(2) & "] ...", LogMessageEnum.eNormal, gAutoLog)
                    ' With overwrite on, the existing local file is deleted first; otherwise the
                    ' download is skipped.
                    If FileExists(Data(2)) Then
                        If Data(3) = "1" Then
                            File.Delete(Data(2))
                        Else
                            LogMessage(" • local file exists and OVERWRITE=Off, file not downloaded!", LogMessageEnum.eWarning, gAutoLog)
                            ' Jumping to CleanUp logs Done and then returns True, so a kept local
                            ' file does not count as a failure.
                            GoTo CleanUp
                        End If
                    End If
                    Select Case arrResult(23)
                        Case "FTP"
                            dartFTP.Get(arrResult(0), Data(2), Dart.Ftp.Synchronize.Off)
                            ' gOnError is checked after each remote step; if it is set, the
                            ' remaining steps and the speed line are skipped, but the call still
                            ' returns True.
                            If gOnError Then
                                GoTo CleanUp
                            End If
                            If Data(4) = "1" Then
                                dartFTP.Delete(arrResult(0))
                                If gOnError Then
                                    GoTo CleanUp
                                End If
                                LogMessage(" • deleted [" & arrResult(0) & "]", LogMessageEnum.eNormal, gAutoLog)
                            End If
                            ' The remote folder of the current queue entry is removed only when
                            ' the option is on, the folder is not the quick-download root, and a
                            ' tree listing of it comes back empty. AndAlso makes sure the listing
                            ' only runs when the first two checks pass.
                            If Data(7) = "1" AndAlso _
                                gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString <> gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFtpQuickDownloadRoot").ToString AndAlso _
                                dartFTP.ListDirectoryTree(gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString, "", False).Count = 0 Then
                                dartFTP.DeleteDirectory(gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString)
                                LogMessage(" • removed directory [" & gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Case "SFTP"
                            sFTPclient.DownloadFile(arrResult(0), Data(2))
                            If gOnError Then
                                GoTo CleanUp
                            End If
                            If Data(4) = "1" Then
                                sFTPclient.RemoveFile(arrResult(0))
                                If gOnError Then
                                    GoTo CleanUp
                                End If
                                LogMessage(" • deleted [" & arrResult(0) & "]", LogMessageEnum.eNormal, gAutoLog)
                            End If
                            ' Same rule as the FTP branch, but the emptiness test is done by
                            ' counting the listed entries.
                            If Data(7) = "1" AndAlso _
                                gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString <> gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFtpQuickDownloadRoot").ToString Then
                                Dim alFiles As New ArrayList()
                                sFTPclient.ListDirectory(gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString, alFiles)
                                Dim nCount As Integer = 0
                                For Each objItem As TElSftpFileInfo In alFiles
                                    ' SFTP listings include the "." and ".." entries, so they are
                                    ' left out of the count; a count of 0 means the folder is
                                    ' empty.
                                    If objItem.Name <> "." And objItem.Name <> ".." Then
                                        nCount += 1
                                    End If
                                Next
                                If nCount = 0 Then
                                    sFTPclient.RemoveDirectory(gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString)
                                    LogMessage(" • removed directory [" & gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFilePath").ToString & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                    ' Returning here skips the speed line and the "-- Done" log
                                    ' entry.
                                    Return True
                                End If
                            End If
                    End Select
                    If gOnError = False Then
                        ' Whole seconds between start and now; transfers under one second give 0
                        ' and no speed suffix.
                        Dim ElapsedTime As Long = DateDiff(DateInterval.Second, tStart, System.DateTime.Now)
                        Dim strSpeed As String = ""
                        If ElapsedTime > 0 Then
                            ' Bytes per second divided by 1024, taken from the queue's recorded
                            ' file size and rounded to Integer. For example, 10,485,760 bytes in 5
                            ' seconds gives 2,097,152 / 1024 = 2048, logged as " (2048 kbps)".
                            Dim nBitRate As Integer = (CLng(gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFileSize")) / ElapsedTime) / 1024 'transfer in kilobit/sec
                            strSpeed = nBitRate.ToString
                            ' A rate that rounds to 0 leaves the suffix out.
                            If strSpeed = "0" Then
                                strSpeed = ""
                            Else
                                strSpeed = " (" & strSpeed & " kbps)"
                            End If
                        Else
                            strSpeed = ""
                        End If
                        LogMessage(" • download complete" & strSpeed, LogMessageEnum.eNormal, gAutoLog)
                    End If
CleanUp:
                    LogMessage("-- Done", LogMessageEnum.eNormal, gAutoLog)
                Case "DISCONNECT"
                    LogMessage("Disconnecting " & arrResult(1) & " ...", LogMessageEnum.eNormal, gAutoLog)
                    Select Case arrResult(23)
                        Case "FTP"
                            Try
                                Try
                                    ' A 1000 ms timeout keeps Close from waiting long on an
                                    ' unresponsive server; if Close throws, Abort drops the
                                    ' connection instead.
                                    dartFTP.Timeout = 1000
                                    dartFTP.Close()
                                Catch ex As Exception
                                    dartFTP.Abort()
                                End Try
                            Finally
                                ' Always disposed, so the next CONNECT must create a new instance,
                                ' which FTPconnect does.
                                dartFTP.Dispose()
                            End Try
                        Case "SFTP"
                            SFTPDisconnect()
                    End Select
                    LogMessage("Disconnected", LogMessageEnum.eNormal, gAutoLog)
            End Select
            Return True
        Catch ex As Exception
            ' Any exception from any option is logged and leads to the False return below.
            LogMessage(">>> ERROR in FTPquickDownload: " & ex.Message, LogMessageEnum.eError, True)
            GoTo SubEnd
        End Try
SubEnd:
        Return False
    End Function

    ''' <summary>
    ''' Set from field 14 only when that field is not empty, so otherwise the value from an earlier
    ''' connect carries over.
    ''' </summary>
    Dim lIgnoreName As Boolean = False
    ''' <summary>
    ''' Set on each CONNECT from Data(5) and checked before any secured connection.
    ''' </summary>
    Dim SecureFTPlicensed As Boolean = False

    ''' <summary>
    ''' TLS certificate callback for the FTP session. Returns True when there are no policy errors.
    ''' Otherwise, a missing certificate always fails; a name mismatch fails unless lIgnoreName is
    ''' set; and chain errors fail for any status other than the two revocation-check states, which
    ''' are skipped. All reasons are collected into one logged message.
    ''' </summary>
    Private Function remoteCertificateValidation(ByVal sender As Object, ByVal remoteCertificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Try
            If sslPolicyErrors = SslPolicyErrors.None Then
                Return True
            End If
            ' Do not allow this client to communicate with unauthenticated servers. 
            Dim bResult As Boolean = True
            Dim sErrorString As String = "The server could not be validated for the following reason(s):" & vbCrLf
            ' The server did not present a certificate 
            If ((sslPolicyErrors And SslPolicyErrors.RemoteCertificateNotAvailable) = SslPolicyErrors.RemoteCertificateNotAvailable) Then
                sErrorString = sErrorString & vbCrLf & " - The server did not present a certificate." & vbCrLf
                bResult = False
            Else
                ' The certificate name does not match the authenticated name 
                If ((sslPolicyErrors And SslPolicyErrors.RemoteCertificateNameMismatch) = SslPolicyErrors.RemoteCertificateNameMismatch) Then
                    ' Ignoring the name only clears this check; chain errors found below can still
                    ' set bResult to False.
                    If lIgnoreName Then
                        bResult = True
                    Else
                        sErrorString = sErrorString & vbCrLf & ">>> ERROR: The certificate name does not match the authenticated name." & vbCrLf
                        bResult = False
                    End If
                End If
                ' There are errors in the certificate chain 
                If ((sslPolicyErrors And SslPolicyErrors.RemoteCertificateChainErrors) = SslPolicyErrors.RemoteCertificateChainErrors) Then
                    For Each s As X509ChainStatus In chain.ChainStatus
                        ' Revocation that could not be checked, or was checked offline, is not
                        ' treated as a failure.
                        If s.Status = X509ChainStatusFlags.RevocationStatusUnknown OrElse s.Status = X509ChainStatusFlags.OfflineRevocation Then Continue For
                        If s.Status <> X509ChainStatusFlags.NoError Then
                            sErrorString = sErrorString & vbCrLf & ">>> ERROR: " & s.StatusInformation
                            bResult = False
                        End If
                    Next
                End If
            End If
            If bResult = False Then
                LogMessage(">>> ERROR: " & sErrorString, LogMessageEnum.eError, True)
            End If
            Return bResult
        Catch ex As Exception
            ' After an exception nothing is returned explicitly, so the function yields the
            ' Boolean default, False.
            LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Function

    ''' <summary>
    ''' Data is the padded settings record and extraData is the caller's original array, read only
    ''' for the transfer type in element 6. Builds a new Ftp instance, sets up session, proxy and
    ''' TLS, connects, logs in, negotiates UTF-8 and sets the transfer type. Any exception is logged
    ''' and gives False.
    ''' </summary>
    Private Function FTPconnect(ByVal Data() As String, ByVal extraData() As String) As Boolean
        Try
            dartFTP = New Ftp
            If Data(14) <> "" Then lIgnoreName = CBool(Data(14))

            lTraceLogfile = Data(11)
            If Data(10) <> "" Then lTrace = CBool(Data(10))
            With dartFTP
                ' Field 8 is in seconds; "30" gives 30000 ms.
                .Timeout = Integer.Parse(Data(8)) * 1000
                If lTrace Then
                    LogMessage(" • tracelog enabled, logfile=" & Data(11), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    'enable tracing
                    _LogEventHandler = New EventHandler(Of Dart.Ftp.DataEventArgs)(AddressOf LogHandler)
                    _StateEventHandler = New EventHandler(AddressOf StateHandler)

                    _Connection = .Connection

                    AddHandler _Connection.Log, _LogEventHandler
                    AddHandler _Connection.StateChanged, _StateEventHandler
                End If
                With .Session
                    ' Reset here and then replaced by the Select on field 31 below; a value that
                    ' matches no case leaves it at None.
                    .Security.Protocols = System.Security.Authentication.SslProtocols.None
                    .Security.ValidationCallback = AddressOf remoteCertificateValidation
                    .ProgressSize = Integer.MaxValue
                    .ReceiveBufferSize = _FTP_BUFFERSIZE_
                    .SendBufferSize = _FTP_BUFFERSIZE_
                    .MaxRate = 0
                    .AsciiExtensions.Enabled = False
                    .RemoteEndPoint = New IPEndPoint(Data(1), Integer.Parse(Data(4)))
                    .Username = Data(2)
                    .Password = Data(3)
                    ' Field 9 = "1" picks passive mode, refined to Negotiate when field 30 is also
                    ' "1"; otherwise the active PORT mode is used.
                    If Data(9) = "1" Then
                        If Data(30) = "1" Then
                            .ConnectType = Dart.Ftp.DataConnectType.Negotiate
                        Else
                            .ConnectType = Dart.Ftp.DataConnectType.Pasv
                        End If
                    Else
                        .ConnectType = Dart.Ftp.DataConnectType.Port
                    End If
                    Select Case Data(18)
                        Case "None"
                            .Proxy.Type = Dart.Ftp.ProxyType.None
                        Case "Socks V4"
                            .Proxy.Type = Dart.Ftp.ProxyType.Socks4
                        Case "Socks V5"
                            .Proxy.Type = Dart.Ftp.ProxyType.Socks5
                        Case "SITE Hostname"
                            .Proxy.Type = Dart.Ftp.ProxyType.SiteHostname
                        Case "USER"
                            .Proxy.Type = Dart.Ftp.ProxyType.UserAtHost
                        Case "OPEN"
                            .Proxy.Type = Dart.Ftp.ProxyType.OpenHost
                        Case "HTTP Connect"
                            .Proxy.Type = Dart.Ftp.ProxyType.HttpConnect
                    End Select

                    ' Proxy host, port and credentials come from fields 19–22 and are read only
                    ' when a proxy type was matched.
                    If .Proxy.Type <> Dart.Ftp.ProxyType.None Then
                        .Proxy.RemoteEndPoint = New IPEndPoint(Data(19), Integer.Parse(Data(20)))
                        .Proxy.Username = Data(21)
                        .Proxy.Password = Data(22)
                    End If
                    Select Case Data(12)    'security
                        Case "None"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.None
                        Case "Explicit"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Auth
                        Case "ExplicitSSL"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.AuthSSL
                        Case "ExplicitTLS"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.AuthTLS
                        Case "ExplicitTLSC"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.AuthTLSC
                        Case "ExplicitTLSP"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.AuthTLSP
                        Case "ExplicitControlOnly"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Auth
                            Data(32) = "0"  'data not encrypted
                        Case "Implicit"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Implicit
                        Case "ImplicitControlOnly"
                            .Security.EncryptControl = Dart.Ftp.EncryptControl.Implicit
                            Data(32) = "0"   'data not encrypted
                    End Select

                    ' Field 32 is "0" unless it was set, so data-channel encryption is off by
                    ' default.
                    .Security.EncryptData = CBool(Data(32))

                    Select Case Data(31) 'SSLversion
                        Case "None"
                            .Security.Protocols = System.Security.Authentication.SslProtocols.None ' insecure!
                        Case "Default"
                            .Security.Protocols = System.Security.Authentication.SslProtocols.Default
                        Case "SSL2"
                            .Security.Protocols = System.Security.Authentication.SslProtocols.Ssl2 ' insecure!
                        Case "SSL3"
                            .Security.Protocols = System.Security.Authentication.SslProtocols.Ssl3 ' insecure!
                        Case "TLS"
                            .Security.Protocols = System.Security.Authentication.SslProtocols.Tls
                        Case "TLS11"
                            .Security.Protocols = System.Security.Authentication.SslProtocols.Tls11 ' .Net 4.5+
                        Case "TLS12"
                            .Security.Protocols = System.Security.Authentication.SslProtocols.Tls12 ' .Net 4.5+
                    End Select
                    .Security.CheckCertificateRevocation = CBool(Data(13))
                    ' Client certificates are looked up only for a secured mode with a certificate
                    ' chosen in field 17.
                    If Data(12) <> "None" And Data(17) <> "" Then
                        ' get certificate
                        Dim store As X509Store = Nothing
                        ' If field 16 matches neither location, store stays Nothing and the Open
                        ' call throws; the outer Catch then logs it and returns False.
                        Select Case Data(16)
                            Case "CurrentUser"
                                store = New X509Store(StoreLocation.CurrentUser)
                            Case "LocalMachine"
                                store = New X509Store(StoreLocation.LocalMachine)
                        End Select
                        store.Open(OpenFlags.OpenExistingOnly)
                        Dim certCollection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection = store.Certificates
                        For Each objCertificate As X509Certificate2 In certCollection
                            ' A certificate matches when field 17 equals its serial number
                            ' followed by its issuer name in parentheses, for example "01AB
                            ' (CN=Example CA)"; every matching certificate is added.
                            If objCertificate.SerialNumber & " (" & objCertificate.IssuerName.Name & ")" = Data(17) Then
                                .Security.Certificates.Add(objCertificate)
                            End If
                        Next
                        store.Close()
                    End If
                End With
                'connect
                .Connect()
                .Authenticate()
                Dim boolTurnUTF8 As Boolean = False
                Try
                    ' If the server advertises UTF-8, OPTS UTF8 ON is sent and the encoding is set
                    ' from field 29, or UTF-8 when it is empty. A reply code above 299 flags the
                    ' second attempt below, and exceptions here are ignored.
                    If .Features.Utf8Encoding Then
                        If .Send("OPTS UTF8 ON").Code > 299 Then boolTurnUTF8 = True
                        If Data(29) <> "" Then
                            .Encoding = GetEncoding(Data(29), "")
                            LogMessage(" • encoding set to [" & Data(29) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        Else
                            .Encoding = System.Text.Encoding.UTF8
                        End If
                    End If
                Catch ex As Exception
                End Try

                ' Runs only when the first OPTS reply was above 299; it resends the command and
                ' sets the encoding again.
                If .Features.Utf8Encoding Then
                    If boolTurnUTF8 Then
                        .Send("OPTS UTF8 ON")
                        If Data(29) <> "" Then
                            .Encoding = GetEncoding(Data(29), "")
                        Else
                            .Encoding = System.Text.Encoding.UTF8
                        End If
                    End If
                End If
                ' "Ascii" selects ASCII transfers; "Image" and any other value select binary.
                Select Case extraData(6)
                    Case "Ascii"
                        dartFTP.SetType(FileType.Ascii)
                    Case "Image"
                        dartFTP.SetType(FileType.Binary)
                    Case Else
                        dartFTP.SetType(FileType.Binary)
                End Select
            End With
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR_Connect: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Same arguments as FTPconnect. Creates a new client, sets the protocol versions, encoding,
    ''' algorithm masks and optional key login, then opens the connection. Returns False if the open
    ''' or any other step fails.
    ''' </summary>
    Private Function SFTPconnect(ByVal Data() As String, ByVal extraData() As String) As Boolean
        Dim i As Integer
        Try
            ' Replaces sFTPclient and KeyStorage with new instances, so settings from an earlier
            ' session do not carry over.
            sFTPinit()
            With sFTPclient
                .UseInternalSocket = True
                ' Socket timeout in milliseconds (60 seconds), fixed rather than read from field 8
                ' as the FTP path does.
                .SocketTimeout = 60000
                .CertAuthMode = TSBSSHCertAuthMode.smCertKey 'when supplied, client cert is used with known key only
                .AutoAdjustTransferBlock = CBool(Data(28))
                .AutoAdjustCiphers = CBool(Data(15))
                .ThreadSafe = True
                .TreatZeroSizeAsUndefined = True
                .DownloadBlockSize = 0
                .UploadBlockSize = 0
                .PipelineLength = 32 ' 32 blocks
            End With
            ' Versions is a bit sum starting at 7, and each "1" among the first four characters of
            ' field 27 adds 8, 16, 32 or 64. For example, "1010" gives 7 + 8 + 32 = 47. An empty
            ' field gives 127, the sum of all seven bits. The field needs at least four
            ' characters, or Substring throws.
            If Data(27) <> "" Then
                sFTPclient.Versions = 7
                If Data(27).Substring(0, 1) = "1" Then sFTPclient.Versions += 8
                If Data(27).Substring(1, 1) = "1" Then sFTPclient.Versions += 16
                If Data(27).Substring(2, 1) = "1" Then sFTPclient.Versions += 32
                If Data(27).Substring(3, 1) = "1" Then sFTPclient.Versions += 64
            Else
                sFTPclient.Versions = 127 ' all
            End If

            If sFTPclient.Active Then
                SFTPDisconnect()
            End If

            sFTPclient.SoftwareName = gInfo.Company & "_" & gInfo.LicenseHive

            sFTPclient.Username = Data(2)
            sFTPclient.Password = Data(3)
            sFTPclient.Address = Data(1)
            sFTPclient.Port = Integer.Parse(Data(4))
            sFTPclient.ASCIIMode = True
            ' A custom encoding is set only for a named value other than Default; otherwise the
            ' client keeps its own.
            If Data(29) <> "" And Data(29) <> "Default" Then
                sFTPclient.CustomEncoding = GetEncoding(Data(29), "")
                LogMessage(" • encoding set to " & Data(29), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            ' A non-empty mask first clears indices 0–23, then enables one algorithm per "1". For
            ' example, "001" enables only KEXlist(2) = "DH_GROUP_14:3", so index 3. A mask longer
            ' than the list throws and ends in the outer Catch.
            If Data(33) <> "" Then
                For i = 0 To 23
                    sFTPclient.KexAlgorithms(i) = False
                Next
                For i = 0 To Data(33).Length - 1
                    If Data(33).Substring(i, 1) = "1" Then
                        sFTPclient.KexAlgorithms(Short.Parse(KEXlist(i).Split(CChar(":"))(1))) = True
                    End If
                Next
            End If
            ' Same scheme for ciphers over indices 0–36; character 14 of the mask enables index
            ' 15.
            If Data(34) <> "" Then
                For i = 0 To 36
                    sFTPclient.EncryptionAlgorithms(i) = False
                Next

                For i = 0 To Data(34).Length - 1
                    If Data(34).Substring(i, 1) = "1" Then
                        sFTPclient.EncryptionAlgorithms(Short.Parse(ENClist(i).Split(CChar(":"))(1))) = True
                    End If
                Next
            End If
            ' Same scheme for MAC algorithms over indices 0–20.
            If Data(35) <> "" Then
                For i = 0 To 20
                    sFTPclient.MacAlgorithms(i) = False
                Next

                For i = 0 To Data(35).Length - 1
                    If Data(35).Substring(i, 1) = "1" Then
                        sFTPclient.MacAlgorithms(Short.Parse(MAClist(i).Split(CChar(":"))(1))) = True
                    End If
                Next
            End If
            ' Same scheme for public-key algorithms; indices 0–38 are cleared before the mask is
            ' applied.
            If Data(36) <> "" Then
                For i = 0 To 38
                    sFTPclient.PublicKeyAlgorithms(i) = False
                Next

                For i = 0 To Data(36).Length - 1
                    If Data(36).Substring(i, 1) = "1" Then
                        sFTPclient.PublicKeyAlgorithms(Short.Parse(PKlist(i).Split(CChar(":"))(1))) = True
                    End If
                Next
            End If
            ' Empties the storage so no key from a previous connect is offered.
            KeyStorage.Clear()
            Dim RetCode As Integer
            Dim Key As TElSSHKey
            Key = New TElSSHKey
            Dim pubKeyReady As Boolean = False
            ' The key from field 25, unlocked with the passphrase in field 26, is used only when
            ' the file exists and LoadPrivateKey returns 0. In that case the public-key bit is
            ' added to the client's authentication types.
            If Data(24) = "PUBLICKEY" Then
                If FileExists(Data(25)) Then
                    RetCode = Key.LoadPrivateKey(Data(25), Data(26))
                    If RetCode = 0 Then
                        KeyStorage.Add(Key)
                        sFTPclient.AuthenticationTypes = sFTPclient.AuthenticationTypes Or TSBSSHAuthenticationType.atPublicKey
                        pubKeyReady = True
                    Else
                        LogMessage(">>> ERROR: Private key file could not be loaded due to error " & RetCode.ToString(), LogMessageEnum.eError, True)
                        LogMessage(">>> ERROR: Private key file: " & Data(25), LogMessageEnum.eError, True)
                    End If
                End If
            End If
            ' Clears the public-key bit whenever no key was loaded, including a missing file, so
            ' only the password set above is offered.
            If Not pubKeyReady Then
                sFTPclient.AuthenticationTypes = sFTPclient.AuthenticationTypes And Not TSBSSHAuthenticationType.atPublicKey
            End If
            ' Open failures are handled here so the server's software name can be logged and the
            ' half-open client closed before returning False.
            Try
                sFTPclient.Open()
            Catch ex As Exception
                If ex.Message.Trim <> "" Then LogMessage(">>> ERROR: Connection failed due to exception: " & ex.Message, LogMessageEnum.eError, True)
                If sFTPclient.ServerSoftwareName.Length > 0 Then LogMessage("Server software identified itself as: " & sFTPclient.ServerSoftwareName, LogMessageEnum.eError, True)
                Try
                    sFTPclient.Close(True)
                Catch
                End Try
                Return False
            End Try
            ' Same mapping as the FTP side: only "Ascii" keeps ASCII mode.
            Select Case extraData(6)
                Case "Ascii"
                    sFTPclient.ASCIIMode = True
                Case "Image"
                    sFTPclient.ASCIIMode = False
                Case Else
                    sFTPclient.ASCIIMode = False
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in SFTPconnect: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Closes the client if it is active, then disposes both the client and the key storage even if
    ''' Close fails, with the Close error swallowed. The client therefore has to be rebuilt by
    ''' sFTPinit before it is used again, which SFTPconnect does at its start.
    ''' </summary>
    Private Sub SFTPDisconnect()
        Try
            If sFTPclient.Active Then
                sFTPclient.Close(True)
            End If
        Catch ex As Exception
        Finally
            sFTPclient.Dispose()
            KeyStorage.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Creates the client, gives it its runtime licence, and links a new memory key storage to it.
    ''' Failures are only logged, not rethrown.
    ''' </summary>
    Friend Sub sFTPinit()
        Try
            sFTPclient = New TElSimpleSFTPClient()
            sFTPclient.RuntimeLicense = ReadSerial("SecureBlackbox")
            KeyStorage = New TElSSHMemoryKeyStorage()
            sFTPclient.KeyStorage = KeyStorage
        Catch ex As Exception
            LogMessage(">>> ERROR in SFTPinit: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Answers every MessageLoop event from the client with True.
    ''' </summary>
    Private Function sFTPclient_MessageLoop1() As Boolean Handles sFTPclient.MessageLoop
        Return True
    End Function

    Private Sub sFTPclient_OnCloseConnection(ByVal Sender As Object, ByVal CloseReason As TSBCloseReason) Handles sFTPclient.OnCloseConnection
        ' Logs the server's close reason only when the server sent one.
        If sFTPclient.ServerCloseReason <> "" Then LogMessage(">>> WARNING in sFTPclient_OnCloseConnection: Server Close Reason: " & sFTPclient.ServerCloseReason, LogMessageEnum.eWarning, gAutoLog)
    End Sub

    Private Sub sFTPclient_OnError(ByVal Sender As Object, ByVal ErrorCode As Integer, ByVal Fatal As Boolean, ByVal Remote As Boolean) Handles sFTPclient.OnError
        ' Logs only the numeric error code; the Fatal and Remote flags are not used.
        LogMessage(">>> ERROR in sFTPclient_OnError: SFTP error " & ErrorCode.ToString, LogMessageEnum.eError, True)
    End Sub

    Private Sub sFTPclient_OnKeyValidate1(ByVal Sender As Object, ByVal ServerKey As TElSSHKey, ByRef Validate As Boolean) Handles sFTPclient.OnKeyValidate
        Validate = True
    End Sub

End Module
