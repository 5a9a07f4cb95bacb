Imports System.IO
Imports System.Text.RegularExpressions
Imports SBSimpleSftp
Imports SBSSHKeyStorage
Imports SBSftpCommon
Imports SBUtils
Imports SBTypes

Module modsFTPcommon

    ''' <summary>
    ''' Job parameters for the current run, read by position throughout the module. It is set by the
    ''' Run functions before Connect. Because it refers to the caller's array, the defaults that
    ''' Connect writes into it are visible to the caller as well.
    ''' </summary>
    Private Data() As String
    ''' <summary>
    ''' Remote entries (clsFileInfo) found by the download listing. They are keyed by "K" plus the
    ''' hash code of directory and file name concatenated. The collection is replaced at the start
    ''' and end of every download run and set to Nothing by Disconnect.
    ''' </summary>
    Private gFilelist As New Collection
    ''' <summary>
    ''' Counts the files that GetFile downloaded in the current run. sFTPinit resets it, and the
    ''' download summary reports it.
    ''' </summary>
    Private lFilecounter As Integer = 0
    ''' <summary>
    ''' Gates most detail logging and all event-handler logging. sFTPinit sets it to False, and
    ''' Connect then overrides it from Data(18) when that entry is not empty.
    ''' </summary>
    Private lVerboseLogging As Boolean
    ''' <summary>
    ''' Remote directory that is shared between Connect, RetrieveFilelist and GetListing. GetListing
    ''' overwrites it on every call, so its value after a listing is the last directory listed, not
    ''' the starting one.
    ''' </summary>
    Private currentDir As String
    ''' <summary>
    ''' Enables the two-pass stability check. It is set from Data(27) by RunsFTPdownload, and
    ''' sFTPinit does not reset it.
    ''' </summary>
    Private lCheckStableTime As Boolean = False
    ''' <summary>
    ''' Number of seconds to wait between the first and second listing when the stability check is
    ''' on. It comes from Data(28), which defaults to 5.
    ''' </summary>
    Private lStableTime As Integer = 0
    ''' <summary>
    ''' Second listing, taken after the wait and keyed the same way as gFilelist, so the same file
    ''' can be looked up in both collections.
    ''' </summary>
    Private lStableList As New Collection
    ''' <summary>
    ''' Absolute remote start directory of a download. RemoveDirectory compares against it and never
    ''' removes it.
    ''' </summary>
    Private mainRoot As String = ""
    ''' <summary>
    ''' In-memory key store attached to the client. It holds at most the one private key that
    ''' Connect loads for public-key authentication.
    ''' </summary>
    Private KeyStorage As TElSSHMemoryKeyStorage
    ''' <summary>
    ''' Sum of the local sizes in bytes seen by OnFileOperationResult. A multi-file upload uses it
    ''' for its size and speed figures, and sFTPinit resets it to 0.
    ''' </summary>
    Private iTotalSize As Long = 0

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses below attach to each new instance that
    ''' sFTPinit assigns.
    ''' </summary>
    Private WithEvents sFTPclient As TElSimpleSFTPClient

    ''' <summary>
    ''' Severity used for failures. The Retry subs set it to warning on non-final attempts and to
    ''' error on the last attempt, so only a final failure is logged as an error.
    ''' </summary>
    Private GlobalError As LogMessageEnum = modCommon.LogMessageEnum.eError

    ''' <summary>
    ''' Each entry is "NAME:index". The position of an entry matches a character of the Data(36)
    ''' flag string, and the number after the colon is the index set in KexAlgorithms. The 23
    ''' entries match the required flag-string length of 23.
    ''' </summary>
    Friend KEXlist() As String = New String() {"DH_GROUP_EXCHANGE:1",
                                               "DH_GROUP:2",
                                               "DH_GROUP_14:3",
                                               "DH_GROUP_EXCHANGE256:4",
                                               "RSA1024_SHA1:5",
                                               "RSA2048_SHA256:6",
                                               "ECDH_NIST_P256:7",
                                               "ECDH_NIST_P384:8",
                                               "ECDH_NIST_P512:9",
                                               "ECDH_NIST_K163:10",
                                               "ECDH_NIST_P192:11",
                                               "ECDH_NIST_P224:12",
                                               "ECDH_NIST_K233:13",
                                               "ECDH_NIST_B233:14",
                                               "ECDH_NIST_K283:15",
                                               "ECDH_NIST_K409:16",
                                               "ECDH_NIST_B409:17",
                                               "ECDH_NIST_K571:18",
                                               "ECDH_CURVE25519:19",
                                               "CURVE25519:20",
                                               "GSS_GROUP_EXCHANGE:21",
                                               "GSS_GROUP:22",
                                               "GSS_GROUP_14:23"}

    ''' <summary>
    ''' Encryption table with the same "NAME:index" layout, used with Data(37). The indexes skip 14,
    ''' so for example position 14 ("DES:15") sets index 15. The 36 entries match the required
    ''' flag-string length of 36.
    ''' </summary>
    Friend ENClist() As String = New String() {"3DES:0",
                                               "BLOWFISH:1",
                                               "TWOFISH256:2",
                                               "TWOFISH192:3",
                                               "TWOFISH128:4",
                                               "AES256:5",
                                               "AES192:6",
                                               "AES128:7",
                                               "SERPENT256:8",
                                               "SERPENT192:9",
                                               "SERPENT128:10",
                                               "ARCFOUR:11",
                                               "IDEA:12",
                                               "CAST128:13",
                                               "DES:15",
                                               "AES128_CTR:16",
                                               "AES192_CTR:17",
                                               "AES256_CTR:18",
                                               "3DES_CTR:19",
                                               "BLOWFISH_CTR:20",
                                               "TWOFISH128_CTR:21",
                                               "TWOFISH192_CTR:22",
                                               "TWOFISH256_CTR:23",
                                               "SERPENT128_CTR:24",
                                               "SERPENT192_CTR:25",
                                               "SERPENT256_CTR:26",
                                               "IDEA_CTR:27",
                                               "CAST128_CTR:28",
                                               "ARCFOUR128:29",
                                               "ARCFOUR256:30",
                                               "AES128_GCM:31",
                                               "AES256_GCM:32",
                                               "AES128_GCM_OPENSSH:33",
                                               "AES256_GCM_OPENSSH:34",
                                               "CHACHA20:35",
                                               "CHACHA20_OPENSSH:36"}

    ''' <summary>
    ''' MAC table used with Data(38). There is no index 4, so position 4 maps to index 5. The 18
    ''' entries match the required length of 18.
    ''' </summary>
    Friend MAClist() As String = New String() {"HMAC_SHA1:0" _
                           , "HMAC_SHA1_96:1" _
                           , "HMAC_MD5:2" _
                           , "HMAC_MD5_96:3" _
                           , "HMAC_RIPEMD160:5" _
                           , "HMAC_RIPEMD:6" _
                           , "HMAC_RIPEMD_OPENSSH:7" _
                           , "HMAC_SHA256:8" _
                           , "HMAC_SHA256_96:9" _
                           , "UMAC32:10" _
                           , "UMAC64:11" _
                           , "UMAC96:12" _
                           , "UMAC128:13" _
                           , "HMAC_SHA2_256:14" _
                           , "HMAC_SHA2_512:15" _
                           , "AES128_GCM:16" _
                           , "AES256_GCM:17" _
                           , "POLY1305:18"}

    ''' <summary>
    ''' Public key algorithm table used with Data(39). Position and index are equal here, and the 21
    ''' entries match the required length of 21.
    ''' </summary>
    Friend PKlist() As String = New String() {"DSS:0" _
                      , "RSA:1" _
                      , "X509_SIGN_RSA:2" _
                      , "X509_SIGN_DSS:3" _
                      , "SPKI_SIGN_RSA:4" _
                      , "SPKI_SIGN_DSS:5" _
                      , "PGP_SIGN_RSA:6" _
                      , "PGP_SIGN_DSS:7" _
                      , "ECDSA_NIST_P256:8" _
                      , "ECDSA_NIST_P384:9" _
                      , "ECDSA_NIST_P521:10" _
                      , "ECDSA_NIST_K163:11" _
                      , "ECDSA_NIST_P192:12" _
                      , "ECDSA_NIST_P224:13" _
                      , "ECDSA_NIST_K233:14" _
                      , "ECDSA_NIST_B233:15" _
                      , "ECDSA_NIST_K283:16" _
                      , "ECDSA_NIST_K409:17" _
                      , "ECDSA_NIST_B409:18" _
                      , "ECDSA_NIST_K571:19" _
                      , "ECDSA_CURVE25519:20"}

#Region "Event Handlers"

    ''' <summary>
    ''' Handler for the client's MessageLoop event, which returns True on every call.
    ''' </summary>
    Private Function sFTPclient_MessageLoop() As Boolean Handles sFTPclient.MessageLoop

        Return True

    End Function

    ''' <summary>
    ''' The failed authentication type number is logged only as a warning, because the client may
    ''' still succeed with another method.
    ''' </summary>
    Private Sub sFTPclient_OnAuthenticationFailed(ByVal Sender As Object, ByVal AuthenticationType As Integer) Handles sFTPclient.OnAuthenticationFailed

        If lVerboseLogging Then modCommon.LogMessage(">>> WARNING: Authentication type " & AuthenticationType.ToString & " failed", LogMessageEnum.eWarning, True)

    End Sub

    ''' <summary>
    ''' When verbose logging is on, this reports the negotiated algorithms by matching each numeric
    ''' value from the client against the suffix after ":" in the tables. For example, a
    ''' KexAlgorithm of 3 matches "DH_GROUP_14:3". If no entry matches, nothing is logged for that
    ''' algorithm.
    ''' </summary>
    Private Sub sFTPclient_OnAuthenticationSuccess(ByVal Sender As Object) Handles sFTPclient.OnAuthenticationSuccess

        If lVerboseLogging Then
            ' The third argument of LogMessage is taken from the AutoLog column of the first
            ' runtime settings row, here and in every normal-level message below.
            modCommon.LogMessage(" • Authentication succeeded", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' Split(":")(1) takes the number and Split(":")(0) takes the name. The loop stops at
            ' the first match.
            For Each kex As String In KEXlist
                If kex.Split(CChar(":"))(1) = sFTPclient.KexAlgorithm.ToString Then
                    modCommon.LogMessage(" • Negotiated key exchange algorithm: " & kex.Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Exit For
                End If
            Next
            ' Encryption is negotiated separately per direction, so ENClist is searched twice:
            ' once for server-to-client and once for client-to-server.
            For Each ENC As String In ENClist
                If ENC.Split(CChar(":"))(1) = sFTPclient.EncryptionAlgorithmServerToClient.ToString Then
                    modCommon.LogMessage(" • Negotiated encryption algorithm (server to client): " & ENC.Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Exit For
                End If
            Next
            For Each ENC As String In ENClist
                If ENC.Split(CChar(":"))(1) = sFTPclient.EncryptionAlgorithmClientToServer.ToString Then
                    modCommon.LogMessage(" • Negotiated encryption algorithm (client to server): " & ENC.Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Exit For
                End If
            Next
            ' MAC is also per direction and is looked up in MAClist.
            For Each MAC As String In MAClist
                If MAC.Split(CChar(":"))(1) = sFTPclient.MacAlgorithmServerToClient.ToString Then
                    modCommon.LogMessage(" • Negotiated key exchange algorithm (server to client): " & MAC.Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Exit For
                End If
            Next
            For Each MAC As String In MAClist
                If MAC.Split(CChar(":"))(1) = sFTPclient.MacAlgorithmClientToServer.ToString Then
                    modCommon.LogMessage(" • Negotiated key exchange algorithm (client to server): " & MAC.Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Exit For
                End If
            Next
        End If

        ' Clears the shared error flag once the login succeeds.
        gError = False

    End Sub

    ''' <summary>
    ''' Runs when the session closes. The server's close reason is shown as a warning only when the
    ''' server supplied a non-empty one.
    ''' </summary>
    Private Sub sFTPclient_OnCloseConnection(ByVal Sender As Object, ByVal CloseReason As TSBCloseReason) Handles sFTPclient.OnCloseConnection

        If lVerboseLogging Then
            modCommon.LogMessage(" • SFTP connection closed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If sFTPclient.ServerCloseReason <> "" Then modCommon.LogMessage(">>> WARNING: Server Close Reason: " & sFTPclient.ServerCloseReason, LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        End If

    End Sub

    ''' <summary>
    ''' Logs only the numeric code, at the current GlobalError severity. The Fatal and Remote flags
    ''' are not used.
    ''' </summary>
    Private Sub sFTPclient_OnError(ByVal Sender As Object, ByVal ErrorCode As Integer, ByVal Fatal As Boolean, ByVal Remote As Boolean) Handles sFTPclient.OnError

        modCommon.LogMessage(">>> ERROR: SFTP error " & ErrorCode.ToString, GlobalError, True)

    End Sub

    ''' <summary>
    ''' Runs when the server presents its host key during the handshake.
    ''' </summary>
    Private Sub sFTPclient_OnKeyValidate(ByVal Sender As Object, ByVal ServerKey As TElSSHKey, ByRef Validate As Boolean) Handles sFTPclient.OnKeyValidate

        ' The MD5 fingerprint is converted to text and grouped with ":" separators before it is
        ' logged.
        If lVerboseLogging Then modCommon.LogMessage(" • Server key received, fingerprint is " & SBUtils.__Global.BeautifyBinaryString(SBUtils.__Global.DigestToStr128(ServerKey.FingerprintMD5, True), ":"c), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Validate = True

    End Sub

    ''' <summary>
    ''' The banner bytes are logged as hexadecimal pairs with dashes by BitConverter.ToString. For
    ''' example, the bytes 72 and 105 are logged as "48-69".
    ''' </summary>
    Private Sub sFTPClient_OnBanner(ByVal Sender As Object, ByVal Text() As Byte, ByVal Language() As Byte) Handles sFTPclient.OnBanner

        ' Only logged with verbose logging enabled.
        If lVerboseLogging Then modCommon.LogMessage(" • " & BitConverter.ToString(Text), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

    End Sub

    ''' <summary>
    ''' Called per transferred file. When the local file exists, its length is added to iTotalSize,
    ''' and the upload code divides that total by the elapsed seconds to get the speed of a
    ''' multi-file upload.
    ''' </summary>
    Private Sub sFTPclient_OnFileOperationResult(ByVal Sender As Object, ByVal Operation As TSBSftpFileOperation, ByVal RemotePath As String, ByVal LocalPath As String, ByVal ErrorCode As Integer, ByVal Comment As String, ByRef Cancel As Boolean) Handles sFTPclient.OnFileOperationResult
        Dim tmpString As String = ""

        ' When the local file exists, the message starts with its size in whole kilobytes. For
        ' example, a 10,240-byte file shows "(10 kb)".
        If modCommon.FileExists(LocalPath) Then
            Dim myFileInfo As New IO.FileInfo(LocalPath)
            ' The running total is not reset here; only sFTPinit clears it, so it covers every
            ' file since the last initialisation.
            iTotalSize = iTotalSize + myFileInfo.Length
            tmpString = "LocalPath:" & LocalPath & " (" & (CDbl(myFileInfo.Length / 1024)).ToString("N0") & " kb)"
            If RemotePath <> "" Then tmpString = "" & tmpString & ", RemotePath:" & RemotePath
            If Comment <> "" Then tmpString = "" & tmpString & ", " & Comment
        Else
            ' When there is no local file, only the non-empty parts are joined. If LocalPath is
            ' empty the text can start with ", ".
            If LocalPath <> "" Then tmpString = "" & tmpString & "LocalPath:" & LocalPath
            If RemotePath <> "" Then tmpString = "" & tmpString & ", RemotePath:" & RemotePath
            If Comment <> "" Then tmpString = "" & tmpString & ", " & Comment
        End If
        ' Nothing is logged when all three parts were empty, or when verbose logging is off.
        If lVerboseLogging AndAlso tmpString <> "" Then modCommon.LogMessage("- " & tmpString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

    End Sub

    ''' <summary>
    ''' SupportedAuths is a bit set. The values 1, 2, 4, 8 and 16 are listed as RHOSTS, PUBLICKEY,
    ''' PASSWORD, HOSTBASED and KEYBOARD. For example, 6 gives "PUBLICKEY, PASSWORD".
    ''' </summary>
    Private Sub sFTPClient_OnAuthenticationStart(ByVal Sender As Object, ByVal SupportedAuths As Integer) Handles sFTPclient.OnAuthenticationStart

        If lVerboseLogging Then
            Dim tmpString As String = " • Supported Authentication Methods: "
            ' Each set bit appends its name followed by ", ". The trailing separator is removed
            ' below.
            If (SupportedAuths And 1) <> 0 Then tmpString &= "RHOSTS, "
            If (SupportedAuths And 2) <> 0 Then tmpString &= "PUBLICKEY, "
            If (SupportedAuths And 4) <> 0 Then tmpString &= "PASSWORD, "
            If (SupportedAuths And 8) <> 0 Then tmpString &= "HOSTBASED, "
            If (SupportedAuths And 16) <> 0 Then tmpString &= "KEYBOARD, "
            ' Strips the final ", ". When no bit is set the text ends in ": ", which is left
            ' unchanged.
            If Right$(tmpString, 2) = ", " Then tmpString = Left$(tmpString, tmpString.Length - 2)
            modCommon.LogMessage(tmpString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        End If

    End Sub

    ''' <summary>
    ''' Decodes the attempted method with the same bit values as OnAuthenticationStart.
    ''' </summary>
    Private Sub sFTPClient_OnAuthenticationAttempt(ByVal Sender As Object, ByVal AuthType As Integer, ByVal AuthParam As Object) Handles sFTPclient.OnAuthenticationAttempt

        If lVerboseLogging Then
            Dim tmpString As String = " • Attempting Authentication: "
            If (AuthType And 1) <> 0 Then tmpString &= "RHOSTS, "
            If (AuthType And 2) <> 0 Then tmpString &= "PUBLICKEY, "
            If (AuthType And 4) <> 0 Then tmpString &= "PASSWORD, "
            If (AuthType And 8) <> 0 Then tmpString &= "HOSTBASED, "
            If (AuthType And 16) <> 0 Then tmpString &= "KEYBOARD, "
            If Right$(tmpString, 2) = ", " Then tmpString = Left$(tmpString, tmpString.Length - 2)
            modCommon.LogMessage(tmpString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Must run before every Connect. Disconnect disposes the client and key storage, so each
    ''' attempt needs fresh instances, which is why the retry loops call this on every pass.
    ''' </summary>
    Friend Sub sFTPinit()

        Try
            ' Assigning a new instance to the WithEvents field rebinds all the Handles event
            ' handlers above.
            sFTPclient = New TElSimpleSFTPClient
            sFTPclient.RuntimeLicense = modCommon.ReadSerial("SecureBlackbox")
            KeyStorage = New TElSSHMemoryKeyStorage
            ' The client takes its keys from this storage. Connect clears it and adds a loaded
            ' private key.
            sFTPclient.KeyStorage = KeyStorage
            ' Resets the per-run counters and state. The stability settings and GlobalError are
            ' left as they are.
            gFilelist = New Collection
            lFilecounter = 0
            lVerboseLogging = False
            currentDir = ""
            ' Resets the byte total that OnFileOperationResult accumulates.
            iTotalSize = 0

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in SFTPinit: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the whole job for the current gCommandName. It normalises Data, configures the client,
    ''' authenticates and opens the session, then performs the rename, download or upload. The
    ''' Finally block always calls Disconnect. The function returns True on completion and False
    ''' through eFailed, and a GoTo out of the Try still runs the Finally block.
    ''' </summary>
    Friend Function Connect() As Boolean

        Try

            ' Empty option entries are filled with defaults in place, so later Parse calls and
            ' comparisons always see a value.
            If Data.ElementAt(18) <> "" Then lVerboseLogging = CBool(Data.ElementAt(18))
            If Data.ElementAt(26) = "" Then Data.SetValue("0", 26)
            If Data.ElementAt(31) = "" Then Data.SetValue("0", 31)
            If Data.ElementAt(32) = "" Then Data.SetValue("0", 32)
            If Data.ElementAt(33) = "" Then Data.SetValue("1", 33)
            If Data.ElementAt(34) = "" Then Data.SetValue("CrLf", 34)
            If Data.ElementAt(35) = "" Then Data.SetValue("CrLf", 35)
            ' An algorithm flag string is replaced by the default when it is empty or its length
            ' differs from the table's entry count. Each character position addresses one table
            ' entry, so a wrong length would misalign the mapping.
            If Data.ElementAt(36) = "" Then
                Data.SetValue("11111100000000000000000", 36)
            ElseIf Data.ElementAt(36).Length <> 23 Then
                Data.SetValue("11111100000000000000000", 36)
            End If
            If Data.ElementAt(37) = "" Then
                Data.SetValue("110001110001001111110000000000000000", 37)
            ElseIf Data.ElementAt(37).Length <> 36 Then
                Data.SetValue("110001110001001111110000000000000000", 37)
            End If
            If Data.ElementAt(38) = "" Then
                Data.SetValue("111100011000011000", 38)
            ElseIf Data.ElementAt(38).Length <> 18 Then
                Data.SetValue("111100011000011000", 38)
            End If
            If Data.ElementAt(39) = "" Then
                Data.SetValue("111111110000000000000", 39)
            ElseIf Data.ElementAt(39).Length <> 21 Then
                Data.SetValue("111111110000000000000", 39)
            End If

            ' A fixed 60-second socket timeout, given in milliseconds.
            sFTPclient.UseInternalSocket = True
            sFTPclient.SocketTimeout = 60000

            sFTPclient.CertAuthMode = 0
            sFTPclient.ThreadSafe = True
            sFTPclient.TreatZeroSizeAsUndefined = True
            ' Block sizes are parsed from Data(31) and Data(32), which default to "0". A
            ' non-numeric value throws, and the outer Catch turns that into a False result.
            sFTPclient.DownloadBlockSize = Integer.Parse(Data.ElementAt(31))
            sFTPclient.UploadBlockSize = Integer.Parse(Data.ElementAt(32))
            sFTPclient.AutoAdjustTransferBlock = CBool(Data.ElementAt(33))
            ' Data(26) is converted with CBool, so it must be "0", "1", "True" or "False".
            sFTPclient.AutoAdjustCiphers = CBool(Data.ElementAt(26))
            sFTPclient.ForceCompression = False
            sFTPclient.GSSDelegateCredentials = False
            sFTPclient.PipelineLength = 32
            ' 127 sets the low seven bits. Data(20) can narrow this further below.
            sFTPclient.Versions = 127

            ' Secure mode, Data(30), defaults to "0". Upload uses it to skip the check and
            ' resolution of the remote directory.
            If Data.ElementAt(30) = "" Then Data.SetValue("0", 30)

            ' Only non-default block sizes are logged.
            If Data.ElementAt(31) <> "0" Then modCommon.LogMessage(" • download blocksize set to " & Data.ElementAt(31) & " bytes", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If Data.ElementAt(32) <> "0" Then modCommon.LogMessage(" • upload blocksize set to " & Data.ElementAt(32) & " bytes", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If Data.ElementAt(33) = "1" Then
                modCommon.LogMessage(" • AutoAdjustTransferBlock is enabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                modCommon.LogMessage(" • AutoAdjustTransferBlock is disabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            ' A custom encoding is applied only when Data(29) names something other than
            ' "Default".
            If Data.ElementAt(29) <> "" And Data.ElementAt(29) <> "Default" Then
                sFTPclient.CustomEncoding = modCommon.GetEncoding(Data.ElementAt(29), "")
                modCommon.LogMessage(" • encoding set to " & Data.ElementAt(29), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            ' Applied only when at least one character is "1". An all-zero string leaves the
            ' client's own algorithm selection untouched.
            If Data.ElementAt(36) <> "" And Data.ElementAt(36).Contains("1") Then
                ' Clears every slot first, so only the flagged entries remain enabled.
                For i As Short = 0 To 23
                    sFTPclient.KexAlgorithms(i) = False
                Next
                ' Position x selects KEXlist(x), and its suffix is the slot to enable. With the
                ' default string, positions 0 to 5 enable DH_GROUP_EXCHANGE through
                ' RSA2048_SHA256, which are slots 1 to 6.
                For x As Integer = 0 To Data.ElementAt(36).Length - 1
                    If Data.ElementAt(36).Substring(x, 1) = "1" Then
                        ' The slot comes from the table suffix, not from x, so gaps in the
                        ' numbering are handled.
                        sFTPclient.KexAlgorithms(Short.Parse(KEXlist(x).Split(CChar(":"))(1))) = True
                        If lVerboseLogging Then modCommon.LogMessage(" • enabled key exchange algorithm: " & KEXlist(x).Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                Next
            End If
            ' The same clear-then-enable pattern is used for encryption. In the default string,
            ' position 14 ("DES:15") enables slot 15.
            If Data.ElementAt(37) <> "" And Data.ElementAt(37).Contains("1") Then
                For i As Short = 0 To 36
                    sFTPclient.EncryptionAlgorithms(i) = False
                Next
                For x As Integer = 0 To Data.ElementAt(37).Length - 1
                    If Data.ElementAt(37).Substring(x, 1) = "1" Then
                        sFTPclient.EncryptionAlgorithms(Integer.Parse(ENClist(x).Split(CChar(":"))(1))) = True
                        If lVerboseLogging Then modCommon.LogMessage(" • enabled encryption algorithm: " & ENClist(x).Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                Next
            End If
            ' The same clear-then-enable pattern, applied to MAC algorithms from Data(38).
            If Data.ElementAt(38) <> "" And Data.ElementAt(38).Contains("1") Then
                For i As Short = 0 To 20
                    sFTPclient.MacAlgorithms(i) = False
                Next
                For x As Integer = 0 To Data.ElementAt(38).Length - 1
                    If Data.ElementAt(38).Substring(x, 1) = "1" Then
                        sFTPclient.MacAlgorithms(Integer.Parse(MAClist(x).Split(CChar(":"))(1))) = True
                        If lVerboseLogging Then modCommon.LogMessage(" • enabled MAC algorithm: " & MAClist(x).Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                Next
            End If
            ' The same clear-then-enable pattern, applied to public key algorithms from Data(39).
            If Data.ElementAt(39) <> "" And Data.ElementAt(39).Contains("1") Then
                For i As Short = 0 To 38
                    sFTPclient.PublicKeyAlgorithms(i) = False
                Next
                For x As Integer = 0 To Data.ElementAt(39).Length - 1
                    If Data.ElementAt(39).Substring(x, 1) = "1" Then
                        sFTPclient.PublicKeyAlgorithms(Integer.Parse(PKlist(x).Split(CChar(":"))(1))) = True
                        If lVerboseLogging Then modCommon.LogMessage(" • enabled public key algorithm: " & PKlist(x).Split(CChar(":"))(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                Next
            End If

            ' When Data(20) contains a "1", the version mask is rebuilt from a base of 7 plus one
            ' bit for each of the first four characters. For example, "1010" gives 7 + 8 + 32 =
            ' 47. The string needs at least four characters, or Substring throws.
            If Data.ElementAt(20) <> "" And Data.ElementAt(20).Contains("1") Then
                ' The base value 7 keeps the three lowest bits set, whatever the flags say.
                sFTPclient.Versions = 7
                If Data.ElementAt(20).Substring(0, 1) = "1" Then sFTPclient.Versions = sFTPclient.Versions + 8
                If Data.ElementAt(20).Substring(1, 1) = "1" Then sFTPclient.Versions = sFTPclient.Versions + 16
                If Data.ElementAt(20).Substring(2, 1) = "1" Then sFTPclient.Versions = sFTPclient.Versions + 32
                If Data.ElementAt(20).Substring(3, 1) = "1" Then sFTPclient.Versions = sFTPclient.Versions + 64
            End If

            ' Closes any session still open on this client before the credentials are changed.
            If sFTPclient.Active Then sFTPclient.Close(True)
            ' The client identification string is built from the application's company and license
            ' hive values.
            sFTPclient.SoftwareName = gInfo.Company & "_" & gInfo.LicenseHive
            sFTPclient.Username = Data.ElementAt(2)
            sFTPclient.Password = Data.ElementAt(3)
            sFTPclient.Address = Data.ElementAt(1)
            ' An empty port entry falls back to 22. Any other value must parse as an integer.
            If Data.ElementAt(24) = "" Then
                sFTPclient.Port = 22
            Else
                sFTPclient.Port = Integer.Parse(Data.ElementAt(24))
                modCommon.LogMessage(" • using custom port " & Data.ElementAt(24), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
            ' ASCII mode is switched on only for the exact value "Ascii". The newline settings
            ' further down apply only in that case.
            If Data.ElementAt(19) = "Ascii" Then sFTPclient.ASCIIMode = True
            modCommon.LogMessage(" • connecting to " & Data.ElementAt(1) & "...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' Speed limits are entered in kilobytes per second and multiplied by 1024 to get
            ' bytes. For example, "100" becomes 102400. Download reads Data(15) and upload reads
            ' Data(11).
            Select Case modCommon.gCommandName
                Case "SFTPdownload"
                    If Data.ElementAt(15) <> "" Then sFTPclient.IncomingSpeedLimit = Integer.Parse(Data.ElementAt(15)) * 1024 'incoming speedlimit
                Case "SFTPupload"
                    If Data.ElementAt(11) <> "" Then sFTPclient.OutgoingSpeedLimit = Integer.Parse(Data.ElementAt(11)) * 1024 'outgoing speedlimit
                    If Data.ElementAt(30) = "1" Then modCommon.LogMessage(" • secure mode is ON", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End Select
            ' The local and remote newline conventions are encoded as bytes using the chosen
            ' encoding.
            If Data.ElementAt(19) = "Ascii" Then
                modCommon.LogMessage(" • Local Newline Convention: " & Data.ElementAt(34), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' CR, LF and CRLF are matched without regard to case. Any other text is used
                ' literally as the newline byte sequence.
                Select Case Data.ElementAt(34).ToUpper
                    Case "CR"
                        sFTPclient.LocalNewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Chr(13))
                    Case "LF"
                        sFTPclient.LocalNewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Chr(10))
                    Case "CRLF"
                        sFTPclient.LocalNewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Chr(13) + Chr(10))
                    Case Else
                        ' The Case Else branch encodes the raw text of Data(34) itself.
                        sFTPclient.LocalNewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Data.ElementAt(34))
                End Select
                modCommon.LogMessage(" • Remote Newline Convention: " & Data.ElementAt(35), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' The remote convention follows the same rules, using Data(35).
                Select Case Data.ElementAt(35).ToUpper
                    Case "CR"
                        sFTPclient.NewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Chr(13))
                    Case "LF"
                        sFTPclient.NewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Chr(10))
                    Case "CRLF"
                        sFTPclient.NewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Chr(13) + Chr(10))
                    Case Else
                        sFTPclient.NewLineConvention = modCommon.GetEncoding(Data.ElementAt(29), "").GetBytes(Data.ElementAt(35))
                End Select
            End If

            ' Starts each connection with an empty key store, so only a key loaded for this job
            ' can be offered.
            KeyStorage.Clear()
            Dim Key As New TElSSHKey

            Dim PubKeyFound As Boolean = False
            ' Public-key authentication is attempted only when Data(4) is exactly "PUBLICKEY".
            ' Data(5) is the key file and Data(6) its passphrase.
            If Data.ElementAt(4) = "PUBLICKEY" Then
                ' A missing key file is not an error. Public-key authentication is simply switched
                ' off below.
                If modCommon.FileExists(Data.ElementAt(5)) Then
                    ' LoadPrivateKey returns 0 on success. Any other code is logged, and the job
                    ' fails without connecting.
                    Dim ae As Integer = Key.LoadPrivateKey(Data.ElementAt(5), Data.ElementAt(6))
                    If ae = 0 Then
                        KeyStorage.Add(Key)
                        ' Bit 2 is the PUBLICKEY bit, matching the authentication handlers above.
                        ' It is added only when a key is actually stored.
                        sFTPclient.AuthenticationTypes = sFTPclient.AuthenticationTypes Or 2
                        PubKeyFound = True
                    Else
                        modCommon.LogMessage(">>> ERROR: Private key file could not be loaded due to error " & ae.ToString, GlobalError, True)
                        GoTo eFailed
                    End If
                End If
            End If
            ' Clears bit 2 in every other case, so the client does not offer public-key
            ' authentication without a key.
            If Not PubKeyFound Then
                sFTPclient.AuthenticationTypes = sFTPclient.AuthenticationTypes And Not 2
            End If

            ' A failure to open the session is caught here. The partial session is closed, and any
            ' error from Close is ignored so the eFailed path is still reached.
            Try
                sFTPclient.Open()
            Catch ex As Exception
                ' An exception with a blank message is not logged, but it still leads to failure.
                If ex.Message.Trim <> "" Then modCommon.LogMessage(">>> ERROR: Connection failed due to exception: " & ex.Message, GlobalError, True)
                If sFTPclient.ServerSoftwareName.Length > 0 Then modCommon.LogMessage("Server software identified itself as: " & sFTPclient.ServerSoftwareName, LogMessageEnum.eError, True)
                Try
                    sFTPclient.Close(True)
                Catch
                End Try
                GoTo eFailed
            End Try
            ' Reached only after Open returned without an exception.
            modCommon.LogMessage(" • connected to " & sFTPclient.Address, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            modCommon.LogMessage(" • SFTP connection established", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If sFTPclient.SoftwareName <> "" Then
                modCommon.LogMessage(" • Server Software: " & sFTPclient.ServerSoftwareName, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            ' Dispatches on the command name. The meaning of each Data position from 7 onward
            ' differs per command.
            Select Case modCommon.gCommandName
                Case "SFTPrename"
                    modCommon.LogMessage(" • renaming [" & Data.ElementAt(7) & "] to [" & Data.ElementAt(8) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    sFTPclient.RenameFile(Data.ElementAt(7), Data.ElementAt(8))
                    modCommon.LogMessage(" • renamed [" & Data.ElementAt(7) & "] to [" & Data.ElementAt(8) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Case "SFTPdownload"
                    ' Resolves the remote start directory given in Data(7) to an absolute path. An
                    ' empty result becomes "/", and RemoveDirectory refuses to delete this
                    ' directory.
                    mainRoot = sFTPclient.RequestAbsolutePath(Data.ElementAt(7))
                    If mainRoot.Length < 1 Then mainRoot = "/"
                    ' Listing starts from the configured path. RetrieveFilelist changes currentDir
                    ' as it walks, which is why the value is reset before the second pass.
                    currentDir = Data.ElementAt(7)
                    ' Data(10) = "1" makes the listing recurse into subdirectories. The matching
                    ' files and all directories are collected into gFilelist.
                    Call RetrieveFilelist(Data.ElementAt(10), gFilelist)
                    ' Stability check: after waiting lStableTime seconds, the same tree is listed
                    ' again into lStableList with logging off. It is skipped when the first
                    ' listing is empty.
                    If lCheckStableTime = True And gFilelist.Count > 0 Then
                        'wacht even
                        System.Threading.Thread.Sleep(lStableTime * 1000)
                        'herhaal retrieve
                        currentDir = Data.ElementAt(7)
                        ' The second pass repeats the first but writes into lStableList.
                        Call RetrieveFilelist(Data.ElementAt(10), lStableList, False)
                    End If
                    ' Directories stay in gFilelist for recursion but are excluded from the count.
                    Dim iTotalfiles As Integer = 0
                    For Each cFile As clsFileInfo In gFilelist
                        If Not cFile.isDirectory Then iTotalfiles += 1
                    Next
                    modCommon.LogMessage(" • " & iTotalfiles.ToString & " matching files found", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    ' Counts files that were skipped because they changed between the two
                    ' listings. It is only filled in the Data(11) = "1" branch.
                    Dim iFilenotStable As Integer = 0
                    ' Data(11) = "1" tries every file whatever GetFile returns. The other branch
                    ' ends the loop at the first True from GetFile.
                    If Data.ElementAt(11) = "1" Then
                        For Each cFile As clsFileInfo In gFilelist
                            If Not cFile.isDirectory Then
                                Dim isStable As Boolean = True
                                If lCheckStableTime = True Then
                                    ' A file counts as stable when its size and modification time
                                    ' are equal in both listings. For example, 1000 bytes at the
                                    ' first listing and 1500 bytes five seconds later is unstable.
                                    Try
                                        'K+FileName
                                        If cFile.FileSize <> lStableList.Item("K" & (cFile.Directory & cFile.FileName).GetHashCode().ToString).FileSize OrElse cFile.LastWrite <> lStableList.Item("K" & (cFile.Directory & cFile.FileName).GetHashCode().ToString).LastWrite Then isStable = False
                                    Catch ex As Exception
                                        ' When a file is missing from the second listing, the
                                        ' lookup by key throws, and the file is treated as
                                        ' unstable.
                                        isStable = False
                                    End Try
                                End If
                                ' Data(9) is the local directory, Data(14) keeps the remote
                                ' subdirectories, Data(12) is the overwrite mode, Data(13) deletes
                                ' the remote file, and Data(25) removes empty remote directories.
                                If isStable Then
                                    Call GetFile(cFile, Data.ElementAt(9), Data.ElementAt(14), Data.ElementAt(12), Data.ElementAt(13), Data.ElementAt(25))
                                Else
                                    iFilenotStable += 1
                                End If
                                ' gAbort is checked after each file, so an abort takes effect
                                ' between files, not during a transfer.
                                If modCommon.gAbort Then
                                    modCommon.LogMessage(" • download aborted!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        ' Same stability test as above, but unstable files are only warned about
                        ' and are not counted.
                        For Each cFile As clsFileInfo In gFilelist
                            If Not cFile.isDirectory Then
                                Dim isStable As Boolean = True
                                If lCheckStableTime = True Then
                                    Try
                                        'K+FileName
                                        If cFile.FileSize <> lStableList.Item("K" & (cFile.Directory & cFile.FileName).GetHashCode().ToString).FileSize OrElse cFile.LastWrite <> lStableList.Item("K" & (cFile.Directory & cFile.FileName).GetHashCode().ToString).LastWrite Then isStable = False
                                    Catch ex As Exception
                                        isStable = False
                                    End Try
                                End If
                                If isStable Then
                                    ' GetFile returns True only after a completed download. Here a
                                    ' True result ends the loop, so this branch downloads at most
                                    ' one file per run, while a skip or failure moves on to the
                                    ' next file.
                                    If Not GetFile(cFile, Data.ElementAt(9), Data.ElementAt(14), Data.ElementAt(12), Data.ElementAt(13), Data.ElementAt(25)) Then
                                        'geen errors ?
                                    Else
                                        'stop met vervolg download
                                        Exit For
                                    End If
                                Else
                                    ' Unstable files are reported individually here instead of
                                    ' being totalled.
                                    modCommon.LogMessage(" • file [" & cFile.FileName & "] is not stable!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                                If modCommon.gAbort Then
                                    modCommon.LogMessage(" • download aborted!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    ' The summary uses the count of completed downloads, not the number of
                    ' matching files, so skipped or failed files are not included.
                    If lFilecounter = 1 Then
                        modCommon.LogMessage(" • downloaded " & lFilecounter.ToString & " file", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Else
                        modCommon.LogMessage(" • downloaded " & lFilecounter.ToString & " files", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                    ' The unstable-file total is shown only when the check was on and at least one
                    ' file was counted.
                    If lCheckStableTime AndAlso iFilenotStable > 0 Then
                        If iFilenotStable = 1 Then
                            modCommon.LogMessage(" • there is 1 file not stable", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Else
                            modCommon.LogMessage(" • there are " & iFilenotStable.ToString & " files not stable", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If
                    End If
                ' Upload. Data(7) is the local file or directory, Data(8) the remote directory,
                ' Data(10) the final remote name, Data(22) a fixed temporary name, and Data(23) =
                ' "1" a random temporary name.
                Case "SFTPupload"
                    Dim myFilename As String = ""
                    Dim uploadRename As String = ""
                    Dim tmpFilename As String = ""
                    Dim iSpeed As String = ""
                    Dim startTime As DateTime
                    Dim iSecs As Long = 0
                    ' The remote target directory comes from Data(8).
                    currentDir = Data.ElementAt(8)
                    ' In secure mode (Data(30) = "1"), the directory is neither checked nor
                    ' resolved, and currentDir keeps the configured text.
                    If Data.ElementAt(30) <> "1" Then
                        Try
                            ' Opening and closing a handle serves as an existence test. Any
                            ' exception means the directory cannot be opened.
                            Dim handle As Byte() = sFTPclient.OpenDirectory(currentDir)
                            sFTPclient.CloseHandle(handle)
                        Catch ex As Exception
                            ' For a single-file upload, Data(9) = "1" creates the missing path and
                            ' anything else fails the job. For a multi-file upload (Data(14) =
                            ' "1"), the error is ignored here.
                            If Data.ElementAt(14) <> "1" And Data.ElementAt(9) = "1" Then
                                If Not CreateDirectoryTree(currentDir) Then GoTo eFailed
                            ElseIf Data.ElementAt(14) <> "1" Then
                                modCommon.LogMessage(">>> ERROR: Directory [" & currentDir & "] does not exist!", GlobalError, True)
                                GoTo eFailed
                            End If
                        End Try
                        ' Turns the path into an absolute one and drops a trailing slash. A root
                        ' of "/" becomes empty, and the "//" replacement below still produces
                        ' "/name".
                        currentDir = sFTPclient.RequestAbsolutePath(currentDir)
                        If Right$(currentDir, 1) = "/" Then currentDir = Left$(currentDir, currentDir.Length - 1)
                        modCommon.LogMessage(" • working directory is " & currentDir, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If

                    If Data.ElementAt(10) <> "" And Data.ElementAt(21) = "1" Then modCommon.LogMessage(" • file will be renamed after upload", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    If Data.ElementAt(23) = "1" Then modCommon.LogMessage(" • using random temporary filename", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    ' The remote name is the local file name placed in currentDir. Doubled slashes
                    ' are collapsed, for example "/" & "/" & "a.txt" gives "/a.txt".
                    myFilename = Replace(currentDir & "/" & Path.GetFileName(Data.ElementAt(7)), "//", "/")

                    ' A non-empty Data(10) gives the final name the upload should end up with.
                    If Data.ElementAt(10) <> "" Then
                        uploadRename = currentDir & "/" & Data.ElementAt(10)
                        uploadRename = Replace(uploadRename, "//", "/")
                    End If

                    ' A random temporary name takes precedence over a fixed one. When neither is
                    ' set, tmpFilename stays empty and the file is written directly.
                    If Data.ElementAt(22) <> "" And Data.ElementAt(23) <> "1" Then
                        tmpFilename = currentDir & "/" & Data.ElementAt(22)
                        tmpFilename = Replace(tmpFilename, "//", "/")
                    ElseIf Data.ElementAt(23) = "1" Then
                        tmpFilename = currentDir & "/" & RandomFilename()
                        tmpFilename = Replace(tmpFilename, "//", "/")
                    End If
                    ' The timer starts before the transfer. The speed below is measured in whole
                    ' seconds.
                    startTime = Date.Now
                    ' Data(7) is read as a FileInfo even for a multi-file upload, where it is the
                    ' source directory.
                    Dim lFile As New FileInfo(Data.ElementAt(7))
                    ' CInt rounds, so files under about half a kilobyte round to 0 and their size
                    ' is not logged.
                    If Data.ElementAt(14) <> "1" AndAlso CInt(lFile.Length / 1024) > 0 Then modCommon.LogMessage(" • filesize is " & CInt(lFile.Length / 1024).ToString & " kb", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    ' Only the exact value "OVERWRITE" uses overwrite mode. Any other value uses
                    ' skip mode, where an existing remote file is left alone.
                    Select Case Data.ElementAt(12)
                        Case "OVERWRITE"
                            ' Multi-file upload: Data(15) is the file mask passed to UploadFiles
                            ' together with the directory Data(7), and the last argument is parsed
                            ' from Data(13).
                            If Data.ElementAt(14) = "1" Then
                                modCommon.LogMessage(" • uploading [" & Data.ElementAt(7) & "\" & Data.ElementAt(15) & "] to [" & currentDir & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                ' OnFileOperationResult adds each file's size to iTotalSize during
                                ' this call.
                                sFTPclient.UploadFiles(Data.ElementAt(7), Data.ElementAt(15), currentDir, TSBFileTransferMode.ftmOverwrite, False, TSBCaseConversion.ccNone, Integer.Parse(Data.ElementAt(13)))
                            Else
                                ' The log names the temporary name when one is used, since the
                                ' rename comes later.
                                If tmpFilename <> "" Then
                                    modCommon.LogMessage(" • uploading [" & Data.ElementAt(7) & "] to [" & tmpFilename & "] (" & (CDbl(lFile.Length / 1024)).ToString("N0") & " kb)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                Else
                                    modCommon.LogMessage(" • uploading [" & Data.ElementAt(7) & "] to [" & myFilename & "] (" & (CDbl(lFile.Length / 1024)).ToString("N0") & " kb)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                                ' The target is chosen like this: with a temporary name, the file
                                ' is uploaded there and then renamed to uploadRename, or to
                                ' myFilename when no final name is set. Without a temporary name,
                                ' the file is written straight to its final name. The Data(21) =
                                ' "1" branch without a temporary name writes myFilename first and
                                ' then renames it.
                                If Data.ElementAt(10) <> "" Then
                                    If Data.ElementAt(21) = "1" Then
                                        If tmpFilename <> "" Then
                                            sFTPclient.UploadFile(Data.ElementAt(7), tmpFilename, TSBFileTransferMode.ftmOverwrite)
                                            modCommon.LogMessage(" • renaming [" & tmpFilename & "] to [" & uploadRename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                            ' In overwrite mode any existing target is removed
                                            ' before the rename, so the rename does not collide
                                            ' with it.
                                            If sFTPclient.FileExists(uploadRename) Then sFTPclient.RemoveFile(uploadRename)
                                            sFTPclient.RenameFile(tmpFilename, uploadRename)
                                        Else
                                            sFTPclient.UploadFile(Data.ElementAt(7), myFilename, TSBFileTransferMode.ftmOverwrite)
                                            modCommon.LogMessage(" • renaming [" & myFilename & "] to [" & uploadRename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                            If sFTPclient.FileExists(uploadRename) Then sFTPclient.RemoveFile(uploadRename)
                                            sFTPclient.RenameFile(myFilename, uploadRename)
                                        End If
                                    Else
                                        If tmpFilename <> "" Then
                                            sFTPclient.UploadFile(Data.ElementAt(7), tmpFilename, TSBFileTransferMode.ftmOverwrite)
                                            modCommon.LogMessage(" • renaming [" & tmpFilename & "] to [" & uploadRename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                            If sFTPclient.FileExists(uploadRename) Then sFTPclient.RemoveFile(uploadRename)
                                            sFTPclient.RenameFile(tmpFilename, uploadRename)
                                        Else
                                            ' With no temporary name and no rename-after flag, the
                                            ' file is written directly under the final name.
                                            sFTPclient.UploadFile(Data.ElementAt(7), uploadRename, TSBFileTransferMode.ftmOverwrite)
                                        End If
                                    End If
                                Else
                                    ' Without a final name, the temporary file is renamed to the
                                    ' local file's name in currentDir.
                                    If tmpFilename <> "" Then
                                        sFTPclient.UploadFile(Data.ElementAt(7), tmpFilename, TSBFileTransferMode.ftmOverwrite)
                                        modCommon.LogMessage(" • renaming [" & tmpFilename & "] to [" & myFilename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                        If sFTPclient.FileExists(myFilename) Then sFTPclient.RemoveFile(myFilename)
                                        sFTPclient.RenameFile(tmpFilename, myFilename)
                                    Else
                                        sFTPclient.UploadFile(Data.ElementAt(7), myFilename, TSBFileTransferMode.ftmOverwrite)
                                    End If
                                End If
                            End If
                        ' Skip mode follows the same target selection but never removes an
                        ' existing target before renaming.
                        Case Else
                            ' Multi-file upload in skip mode.
                            If Data.ElementAt(14) = "1" Then
                                modCommon.LogMessage(" • uploading [" & Data.ElementAt(7) & "\" & Data.ElementAt(15) & "] to [" & currentDir & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                sFTPclient.UploadFiles(Data.ElementAt(7), Data.ElementAt(15), currentDir, TSBFileTransferMode.ftmSkip, False, TSBCaseConversion.ccNone, Integer.Parse(Data.ElementAt(13)))
                            Else
                                If tmpFilename <> "" Then
                                    modCommon.LogMessage(" • uploading [" & Data.ElementAt(7) & "] to [" & tmpFilename & "] (" & (CDbl(lFile.Length / 1024)).ToString("N0") & " kb)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                Else
                                    modCommon.LogMessage(" • uploading [" & Data.ElementAt(7) & "] to [" & myFilename & "] (" & (CDbl(lFile.Length / 1024)).ToString("N0") & " kb)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                                If Data.ElementAt(10) <> "" Then
                                    If Data.ElementAt(21) = "1" Then
                                        If tmpFilename <> "" Then
                                            sFTPclient.UploadFile(Data.ElementAt(7), tmpFilename, TSBFileTransferMode.ftmSkip)
                                            modCommon.LogMessage(" • renaming [" & tmpFilename & "] to [" & uploadRename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                            ' An existing uploadRename is not removed in this
                                            ' mode, so the outcome of the rename depends on the
                                            ' server.
                                            sFTPclient.RenameFile(tmpFilename, uploadRename)
                                        Else
                                            sFTPclient.UploadFile(Data.ElementAt(7), myFilename, TSBFileTransferMode.ftmSkip)
                                            modCommon.LogMessage(" • renaming [" & myFilename & "] to [" & uploadRename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                            sFTPclient.RenameFile(myFilename, uploadRename)
                                        End If
                                    Else
                                        If tmpFilename <> "" Then
                                            sFTPclient.UploadFile(Data.ElementAt(7), tmpFilename, TSBFileTransferMode.ftmSkip)
                                            modCommon.LogMessage(" • renaming [" & tmpFilename & "] to [" & uploadRename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                            sFTPclient.RenameFile(tmpFilename, uploadRename)
                                        Else
                                            sFTPclient.UploadFile(Data.ElementAt(7), uploadRename, TSBFileTransferMode.ftmSkip)
                                        End If
                                    End If
                                Else
                                    If tmpFilename <> "" Then
                                        sFTPclient.UploadFile(Data.ElementAt(7), tmpFilename, TSBFileTransferMode.ftmSkip)
                                        modCommon.LogMessage(" • renaming [" & tmpFilename & "] to [" & myFilename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                        sFTPclient.RenameFile(tmpFilename, myFilename)
                                    Else
                                        sFTPclient.UploadFile(Data.ElementAt(7), myFilename, TSBFileTransferMode.ftmSkip)
                                    End If
                                End If
                            End If
                    End Select
                    ' DateDiff counts whole seconds, so a transfer under one second gives 0 and no
                    ' speed is shown.
                    iSecs = DateDiff(DateInterval.Second, startTime, Date.Now)
                    iSpeed = ""
                    ' Speed = bytes / seconds / 1024, rounded to two decimals. For example,
                    ' 5,242,880 bytes in 4 seconds gives 1280.
                    If iSecs > 0 Then
                        If Data.ElementAt(14) = "1" Then
                            ' A multi-file upload uses the accumulated iTotalSize. A single file
                            ' uses its local length.
                            iSpeed = Math.Round(iTotalSize / iSecs / 1024, 2, MidpointRounding.AwayFromZero).ToString
                        Else
                            iSpeed = Math.Round(lFile.Length / iSecs / 1024, 2, MidpointRounding.AwayFromZero).ToString
                        End If

                        ' A speed that rounds to 0 is suppressed, not shown as "0 kbps".
                        If iSpeed = "0" Then
                            iSpeed = ""
                        Else
                            iSpeed = iSpeed & " kbps"
                        End If
                    Else
                        iSpeed = ""
                    End If
                    ' Wraps the speed in parentheses for the summary line.
                    If iSpeed <> "" Then iSpeed = " (" & iSpeed & ")"

                    ' The summary names the mask for a multi-file upload, the final name when
                    ' Data(10) is set, or the plain remote name otherwise.
                    If Data.ElementAt(14) = "1" Then
                        modCommon.LogMessage(" • uploaded [" & Data.ElementAt(7) & "\" & Data.ElementAt(15) & "] (" & (CDbl(iTotalSize / 1024)).ToString("N0") & " kb)" & iSpeed, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    ElseIf Data.ElementAt(10) <> "" Then
                        modCommon.LogMessage(" • uploaded [" & uploadRename & "]" & iSpeed, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Else
                        modCommon.LogMessage(" • uploaded [" & myFilename & "]" & iSpeed, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
            End Select

        Catch ex As Exception
            ' Every exception not handled earlier ends here, including parse errors in Data and
            ' failed renames. A blank message is not logged.
            If ex.Message.Trim <> "" Then modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ":Connect: " & ex.Message, GlobalError, True)
            GoTo eFailed
        Finally
            ' Runs on every exit path, including the GoTo eFailed jumps. It disposes the client,
            ' so a new Connect needs sFTPinit first.
            Call Disconnect()
        End Try

        ' Reached only when the Try block completed without jumping to eFailed.
        Return True

eFailed:

        ' Every failure route, whether an explicit GoTo or the Catch, returns False from here.
        Return False

    End Function

    ''' <summary>
    ''' Builds a 20-character name from letters and digits, followed by ".tmp", for example 24
    ''' characters in total. It returns an empty string if anything throws.
    ''' </summary>
    Private Function RandomFilename() As String

        Try
            RandomFilename = ""

            ' Lower case, upper case and digits give an alphabet of 62 characters.
            Dim _allowedChars As String = "abcdefghijklmnopqrstuvwxyz"
            Dim _allowedNumbers As String = "0123456789"
            Dim allowedChars As String
            allowedChars = ""
            allowedChars += _allowedChars
            allowedChars += _allowedChars.ToUpper
            allowedChars += _allowedNumbers

            ' A new Random instance is created on each call.
            Dim r As New Random
            For i As Integer = 1 To 20
                ' r.Next(1, 63) returns 1 to 62. Subtracting 1 gives a valid index from 0 to 61.
                RandomFilename += allowedChars.Substring(r.Next(1, allowedChars.Length + 1) - 1, 1)
            Next
            RandomFilename += ".tmp"

        Catch ex As Exception
            ' When this fails, the caller receives an empty name, and its tmpFilename becomes just
            ' the directory followed by "/".
            modCommon.LogMessage(">>> ERROR in RandomFilename: " & ex.Message, LogMessageEnum.eError, True)
            RandomFilename = ""
        End Try

    End Function

#Region "Sub Calls vanuit ServMan"


#Region "SFTPupload"

    ''' <summary>
    ''' Runs an upload with retries. myData(17) is the retry count, so N retries give up to N + 1
    ''' attempts. The loop stops at the first attempt that returns True, and the DataOrg parameter
    ''' is not used.
    ''' </summary>
    Friend Sub RetrySFTPupload(ByVal myData() As String, ByVal DataOrg() As String)

        Try

            modCommon.LogMessage("-- Uploading to [" & myData(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' With a retry count other than "0", failures are logged as warnings until the last
            ' attempt.
            GlobalError = LogMessageEnum.eError
            If myData(17) <> "0" Then GlobalError = LogMessageEnum.eWarning

            ' This first initialisation serves the no-retry path. The retry loop initialises again
            ' on each pass.
            Call sFTPinit()

            ' A retry count below 1 means a single attempt with no retry logging.
            If Integer.Parse(myData(17)) < 1 Then
                Call RunsFTPupload(myData)
            Else
                ' For example, myData(17) = "2" runs i = 1, 2 and 3. Attempts 2 and 3 are
                ' announced as "Retry 1/2" and "Retry 2/2".
                For i As Integer = 1 To (Integer.Parse(myData(17)) + 1)
                    If i > 1 Then
                        modCommon.LogMessage("-- Retry " & (i - 1).ToString & "/" & myData(17) & "...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        gError = False
                    End If
                    ' The final attempt switches GlobalError back to error, so only its failures
                    ' are logged as errors.
                    If i = Integer.Parse(myData(17)) + 1 Then GlobalError = LogMessageEnum.eError
                    ' Each attempt needs a fresh client, because the previous Connect disposed it
                    ' in Disconnect.
                    Call sFTPinit()
                    ' Stops retrying as soon as one attempt reports success.
                    If RunsFTPupload(myData) Then Exit For
                Next
            End If

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in Retry" & modCommon.gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Rename job with the same retry count in myData(17) and the same severity handling as the
    ''' upload retry.
    ''' </summary>
    Friend Sub RetrySFTPrename(ByVal myData() As String, ByVal DataOrg() As String)

        Try

            modCommon.LogMessage("-- Renaming file on [" & myData(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            GlobalError = LogMessageEnum.eError
            If myData(17) <> "0" Then GlobalError = LogMessageEnum.eWarning

            Call sFTPinit()

            ' With a retry count below 1, the rename runs once through RunsFTPrename.
            If Integer.Parse(myData(17)) < 1 Then
                Call RunsFTPrename(myData)
            Else
                For i As Integer = 1 To (Integer.Parse(myData(17)) + 1)
                    If i > 1 Then
                        modCommon.LogMessage("-- Retry " & (i - 1).ToString & "/" & myData(17) & "...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        gError = False
                    End If
                    If i = Integer.Parse(myData(17)) + 1 Then GlobalError = LogMessageEnum.eError
                    Call sFTPinit()
                    If RunsFTPupload(myData) Then Exit For
                Next
            End If

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in Retry" & modCommon.gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Publishes the parameters in Data and runs Connect. Connect's result is returned unchanged.
    ''' </summary>
    Private Function RunsFTPrename(ByVal myData() As String) As Boolean

        Try

            ' Data must be set before Connect, which reads every option from it.
            Data = myData
            Return Connect()

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ": " & ex.Message, GlobalError, True)
        End Try

    End Function

    ''' <summary>
    ''' Prepares an upload attempt. An empty rename-after flag becomes "0" before Connect reads it.
    ''' </summary>
    Private Function RunsFTPupload(ByVal myData() As String) As Boolean

        Try

            ' The array is shared by reference, so this default also stays in place for later
            ' retries.
            If myData(21) = "" Then myData(21) = "0"

            Data = myData
            Return Connect()

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ": " & ex.Message, GlobalError, True)
            Return False
        End Try

    End Function

#End Region

#Region "SFTPdownload"

    ''' <summary>
    ''' Download job with the same retry loop as the upload. Here the outer Catch logs at the
    ''' current GlobalError severity.
    ''' </summary>
    Friend Sub RetrySFTPdownload(ByVal myData() As String, ByVal DataOrg() As String)

        Try

            modCommon.LogMessage("-- Downloading from [" & myData(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' The severity starts at error and switches to warning when retries are configured.
            GlobalError = LogMessageEnum.eError
            If myData(17) <> "0" Then GlobalError = LogMessageEnum.eWarning

            Call sFTPinit()

            ' A retry count below 1 means a single attempt.
            If Integer.Parse(myData(17)) < 1 Then
                Call RunsFTPdownload(myData)
            Else
                ' Runs up to retry count + 1 attempts and stops at the first success.
                For i As Integer = 1 To (Integer.Parse(myData(17)) + 1)
                    If i > 1 Then
                        modCommon.LogMessage("-- Retry " & (i - 1).ToString & "/" & myData(17) & "...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        gError = False
                    End If
                    ' Only the last attempt logs failures as errors.
                    If i = Integer.Parse(myData(17)) + 1 Then GlobalError = LogMessageEnum.eError
                    Call sFTPinit()
                    If RunsFTPdownload(myData) Then Exit For
                Next
            End If

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in Retry" & modCommon.gCommandName & ": " & ex.Message, GlobalError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Fills download defaults, loads the stability settings, starts with empty listings and runs
    ''' Connect. The Finally block leaves fresh empty collections behind.
    ''' </summary>
    Private Function RunsFTPdownload(ByVal myData() As String) As Boolean

        Try

            ' The defaults are: remove empty directories off, stability check off, stability wait
            ' 5 seconds.
            If myData(25) = "" Then myData(25) = "0"
            If myData(27) = "" Then myData(27) = "0"
            If myData(28) = "" Then myData(28) = "5"

            Data = myData
            ' CBool accepts "0" or "1" here. A non-numeric wait time makes Integer.Parse throw,
            ' and the attempt returns False.
            lCheckStableTime = CBool(myData(27))
            lStableTime = Integer.Parse(myData(28))

            ' Fresh collections stop listings from an earlier attempt from mixing with this one,
            ' which matters because duplicate keys would make Add throw.
            gFilelist = New Collection
            lStableList = New Collection
            Return Connect()

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ": " & ex.Message, GlobalError, True)
            Return False
        Finally
            ' Disconnect sets both collections to Nothing, so they are recreated here for any code
            ' that runs after this function.
            gFilelist = New Collection
            lStableList = New Collection
        End Try

    End Function

#End Region

#End Region

    ''' <summary>
    ''' Closes the session if it is still active, then disposes the client and key storage and drops
    ''' both listings. Errors during close are ignored.
    ''' </summary>
    Private Sub Disconnect()

        Try

            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' Close is called only for an active session, so an attempt that never connected just
            ' logs and cleans up.
            If sFTPclient.Active Then sFTPclient.Close(True)
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception

        Finally
            ' After disposal the client cannot be used again. sFTPinit must create a new one.
            sFTPclient.Dispose()
            KeyStorage.Dispose()
            ' The collections are set to Nothing here. RunsFTPdownload recreates them in its own
            ' Finally block.
            gFilelist = Nothing
            lStableList = Nothing
        End Try

    End Sub

#Region "Functies voor Dowloaden"

    ''' <summary>
    ''' Makes sure each level of a remote path exists and creates the missing levels one at a time.
    ''' It returns False when a level cannot be created or when the final check fails.
    ''' </summary>
    Private Function CreateDirectoryTree(strDirectory As String) As Boolean 'Maak eventuele mappen
        Try

            ' The session's starting directory is resolved first and opened again at the end.
            Dim homeDir As String = sFTPclient.RequestAbsolutePath(".")

            Dim strPath As String = ""
            Dim arrDir As String()

            ' Backslashes are treated as separators too, so "a\b/c" yields the segments a, b and
            ' c.
            strDirectory = strDirectory.Replace("\", "/")
            ' Empty segments from leading, trailing or doubled slashes are skipped. The built path
            ' therefore never starts with "/" and is resolved against the session's starting
            ' directory.
            arrDir = strDirectory.Split(CChar("/"))
            For i As Integer = 0 To arrDir.Length - 1
                ' strPath grows one segment at a time, for example "data", then "data/in", then
                ' "data/in/new".
                If Not arrDir(i) = "" Then
                    strPath &= arrDir(i)
                    Try
                        ' A level that can be opened already exists, and nothing more is done for
                        ' it.
                        Dim mydirectoryHandle As Byte() = sFTPclient.OpenDirectory(strPath)
                        sFTPclient.CloseHandle(mydirectoryHandle)
                    Catch ex2 As Exception
                        ' The directory is created only while the session is still active. An
                        ' inactive session skips creation and goes on to the next level.
                        If sFTPclient.Active Then
                            Try
                                ' After creating the level, it is opened again to confirm it
                                ' exists. An error in either step returns False.
                                sFTPclient.MakeDirectory(strPath, Nothing)
                                LogMessage(" • created directory [" & strPath & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                'check
                                Dim mydirectoryHandle As Byte() = sFTPclient.OpenDirectory(strPath)
                                sFTPclient.CloseHandle(mydirectoryHandle)
                            Catch ex3 As Exception
                                ' Logged at the current GlobalError severity.
                                LogMessage(">>> ERROR creating directory [" & strPath & "] " & ex3.Message, GlobalError, True)
                                Return False
                            End Try
                        End If
                    End Try
                    ' The separator is added after each level, so the next segment joins the path
                    ' correctly.
                    strPath &= "/"
                End If
            Next
            ' Opens and closes the starting directory. An exception here goes to the outer Catch
            ' and returns False.
            Dim myDirectoryHandle1 As Byte() = sFTPclient.OpenDirectory(homeDir)
            sFTPclient.CloseHandle(myDirectoryHandle1)

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in CreateDirectoryTree: " & ex.Message, GlobalError, True)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Downloads one remote file into the local directory. Depending on the flags, it mirrors the
    ''' subdirectory, checks the target path, handles an existing file, then removes the remote file
    ''' or empty directory. It returns True only when a download completed, and False for a skip, a
    ''' rejected path or an error.
    ''' </summary>
    Private Function GetFile(ByVal lFile As clsFileInfo, ByVal LocalDir As String, ByVal KeepDir As String, ByVal Overwrite As String, ByVal AutoDelete As String, ByVal RemoveEmptyDir As String) As Boolean 'Download bestand

        Try

            Dim myRemoteFile As String = ""
            Dim myLocalFile As String = ""
            Dim tmpdir As String = LocalDir
            Dim dtsentStart As DateTime
            Dim dtsentEnd As DateTime
            Dim iSecs As Long
            Dim iSpeed As String = ""

            ' Joins the remote directory and name, collapsing a doubled slash such as "/in/" & "/"
            ' & "a.txt".
            myRemoteFile = (lFile.Directory & "/" & lFile.FileName).Replace("//", "/")
            ' With KeepDir = "1", the path below the start directory is added to the local
            ' directory. For example, remote "/in/x/y" below start "/in" and local "C:\dl" give
            ' "C:\dl\x\y".
            If KeepDir = "1" Then LocalDir = Replace(tmpdir & "\" & GetSubdir(lFile.Directory), "/", "\")
            ' Removes a trailing backslash before joining, so the path does not end up with a
            ' doubled separator.
            If Right$(LocalDir, 1) = "\" Then LocalDir = Left$(LocalDir, LocalDir.Length - 1)
            myLocalFile = LocalDir & "\" & lFile.FileName
            ' the local file must stay inside the local download directory
            Dim localBase As String = Path.GetFullPath(tmpdir & "\")
            ' Both paths are normalised with GetFullPath before the comparison. A name containing
            ' "..\" that leads from "C:\dl" to "C:\x.txt" does not start with "C:\dl\" and is
            ' refused.
            Dim localTarget As String = Path.GetFullPath(myLocalFile)
            ' The length test also refuses a target equal to the base directory itself.
            If Not localTarget.StartsWith(localBase, StringComparison.OrdinalIgnoreCase) OrElse localTarget.Length <= localBase.Length Then
                LogMessage(">>> ERROR in GetFile: local path [" & myLocalFile & "] is outside of [" & tmpdir & "]", GlobalError, True)
                Return False
            End If
            ' A missing local directory, including a mirrored subdirectory, is created before the
            ' download.
            If modCommon.FileExists(myLocalFile) Then
                Dim myFilestring As New FileInfo(myLocalFile)
            ElseIf Not modCommon.DirectoryExists(LocalDir) Then
                ' Directory.CreateDirectory also creates any missing parent directories.
                Directory.CreateDirectory(LocalDir)
                LogMessage(" • created directory [" & LocalDir & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            ' Without "OVERWRITE", an existing local file is left untouched and the function
            ' returns False through eStop.
            If Overwrite <> "OVERWRITE" Then
                If modCommon.FileExists(myLocalFile) Then
                    LogMessage(" • skipped file [" & myRemoteFile & "] - file exists and OVERWRITE=Off", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    GoTo eStop
                End If
            Else
                ' In overwrite mode the old local file is deleted before the download begins.
                If modCommon.FileExists(myLocalFile) Then
                    File.Delete(myLocalFile)
                End If
            End If

            ' Links and regular files are downloaded the same way. Only the log text differs.
            If lFile.isLink Then
                LogMessage(" • downloading linked file [" & myRemoteFile & "] to [" & myLocalFile & "] (" & CDbl(lFile.FileSize / 1024).ToString("N0") & " Bytes) ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                LogMessage(" • downloading [" & myRemoteFile & "] to [" & myLocalFile & "] (" & CDbl(lFile.FileSize / 1024).ToString("N0") & " kB) ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
            ' The download is timed in whole seconds for the speed report.
            dtsentStart = Date.Now
            sFTPclient.DownloadFile(myRemoteFile, myLocalFile)
            dtsentEnd = Date.Now
            ' Speed = size / seconds / 1024. For example, 2,097,152 bytes in 2 seconds gives 1024.
            ' A download under one second has no speed.
            iSecs = DateDiff(DateInterval.Second, dtsentStart, dtsentEnd)
            If iSecs > 0 Then
                iSpeed = Math.Round(lFile.FileSize / iSecs / 1024, 2, MidpointRounding.AwayFromZero).ToString
            Else
                iSpeed = ""
            End If
            ' The unit suffix is added only for a non-zero value.
            If iSpeed <> "0" And iSpeed <> "" Then
                iSpeed = iSpeed & " kBps"
            End If
            ' Counted only after DownloadFile returned without an exception.
            lFilecounter += 1
            If iSpeed <> "" Then iSpeed = " (" & iSpeed & ")"
            LogMessage(" • download complete" & iSpeed, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            ' With AutoDelete = "1", the remote file is removed after a successful download. A
            ' failure to delete is logged but does not change the True result.
            If AutoDelete = "1" Then
                Try
                    ' This runs only after the local copy has been written.
                    sFTPclient.RemoveFile(myRemoteFile)
                    LogMessage(" • deleted remote file [" & myRemoteFile & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Catch ex As Exception
                    LogMessage(">>> ERROR deleting file [" & myRemoteFile & "] " & ex.Message, LogMessageEnum.eError, True)
                End Try
            End If
            ' Tries to remove the now possibly empty remote directory. RemoveDirectory does
            ' nothing for mainRoot or for a directory that still has entries.
            If RemoveEmptyDir = "1" Then
                Call RemoveDirectory(lFile.Directory)
            End If
            Return True

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in GetFile: " & ex.Message, GlobalError, True)
            Return False
        End Try

' The skip path for an existing file when overwrite is off.
eStop:

        Return False

    End Function

    ''' <summary>
    ''' Returns True when the server can resolve the path and False with a logged message otherwise.
    ''' The session's directory is not changed.
    ''' </summary>
    Private Function DoCwd(ByVal inpDir As String) As Boolean 'Open de directory T.b.v. downloaden
        Try
            ' The resolved path is discarded. Only whether the call throws matters.
            sFTPclient.RequestAbsolutePath(inpDir)
            Return True
        Catch ex As Exception
            LogMessage(ex.Message, GlobalError, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Removes a remote directory only when its listing has no entries other than "." and "..", and
    ''' never when it is mainRoot. Every exception is swallowed.
    ''' </summary>
    Private Sub RemoveDirectory(ByVal strDir As String)

        Try

            ' The string comparison is exact, so mainRoot is protected only in the exact form
            ' stored by Connect.
            If strDir <> mainRoot Then ' Security check
                Dim isEMpty As New ArrayList
                ' The directory is listed to count its real entries.
                sFTPclient.ListDirectory(strDir, isEMpty)
                Dim iCounter As Integer = 0
                For Each dFile As TElSftpFileInfo In isEMpty
                    ' The "." and ".." entries are not counted. Any other entry, file or
                    ' directory, keeps the directory.
                    If dFile.Name <> "." And dFile.Name <> ".." Then iCounter += 1
                Next
                ' Removes the directory only when the count is zero.
                If iCounter = 0 Then
                    sFTPclient.RemoveDirectory(strDir)
                    LogMessage(" • removed directory [" & strDir & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If
            Else
                'Do not allow delete directory mainroot directory
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the part of a remote directory below the resolved start directory Data(7). For
    ''' example, "/home/u/in/a/b" below "/home/u/in" gives "a/b", and the start directory itself
    ''' gives "". GetFile turns the result into a local subdirectory.
    ''' </summary>
    Private Function GetSubdir(ByVal strDir As String) As String

        Try

            ' Drops one trailing separator. A bare "/" or "\" becomes empty.
            If Right$(strDir, 1) = "\" Or Right$(strDir, 1) = "/" Then
                If strDir.Length > 1 Then
                    strDir = Left$(strDir, strDir.Length - 1)
                Else
                    strDir = ""
                End If
            End If

            ' The start directory is resolved on every call, which needs an active session.
            Dim currDir As String = sFTPclient.RequestAbsolutePath(Data.ElementAt(7))

            ' A trailing separator is removed, except that a root path stays "/".
            If Right$(currDir, 1) = "\" Or Right$(currDir, 1) = "/" Then
                If currDir.Length > 1 Then
                    currDir = Left$(currDir, currDir.Length - 1)
                Else
                    currDir = "/"
                End If
            End If
            ' At the root only the single leading "/" is cut. For example, "/a/b" has length 4,
            ' minus 1, giving "a/b".
            If currDir = "/" Then
                If strDir <> "" Then
                    ' Below the root, the start directory and the following separator are cut,
                    ' since the length is reduced by currDir.Length + 1. For "/home/u/in/a/b" that
                    ' is 14 − 10 − 1 = 3 characters, "a/b".
                    GetSubdir = Right$(strDir, strDir.Length - currDir.Length)
                Else
                    GetSubdir = ""
                End If
            Else
                ' An empty or identical directory produces no subdirectory.
                If strDir <> "" Then
                    If strDir <> currDir Then
                        ' This assumes strDir lies inside currDir. A shorter strDir makes the
                        ' length negative, Right$ throws, and the Catch returns "".
                        GetSubdir = Right$(strDir, strDir.Length - currDir.Length - 1)
                    Else
                        GetSubdir = ""
                    End If
                Else
                    GetSubdir = ""
                End If
            End If

            Return GetSubdir

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in GetSubdir: " & ex.Message, GlobalError, True)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Fills myList with the listing of currentDir. With Subdir = "1" it keeps descending until
    ''' every directory entry has been read, so the whole tree ends up flat in one collection.
    ''' Errors are logged at the GlobalError severity and leave the list partly filled.
    ''' </summary>
    Private Sub RetrieveFilelist(ByVal Subdir As String, ByRef myList As Collection, Optional bLog As Boolean = True)
        Dim again As Boolean
        Try

            ' The header is skipped for the silent second listing of the stability check.
            If bLog = True Then
                If lCheckStableTime = True Then
                    LogMessage(" • retrieving filelist (stabletime is " & lStableTime.ToString & " sec.) ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Else
                    LogMessage(" • retrieving filelist ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If
            End If
            ' The first listing uses the current value of currentDir, which Connect sets to
            ' Data(7) just before the call.
            If Not GetListing(currentDir, myList) Then GoTo efailed
            ' Recursion runs only when Subdir is "1" and the first listing found something.
            If Subdir = "1" Then
                If myList.Count > 0 Then
                    again = True
                    ' Each pass lists every directory not yet marked as read. Newly added
                    ' subdirectories are picked up by a later pass, and the loop stops after a
                    ' pass finds nothing new.
                    Do While again = True
                        again = False
                        For Each cFile As clsFileInfo In myList
                            ' The isRead flag stops a directory from being listed twice, so each
                            ' directory is walked once.
                            If cFile.isDirectory And Not cFile.isRead Then
                                'Check SUBDirectories
                                cFile.isRead = True
                                again = True
                                ' The subdirectory path is resolved to an absolute path before it
                                ' is listed, and that becomes the new currentDir.
                                currentDir = sFTPclient.RequestAbsolutePath(cFile.Directory & "/" & cFile.FileName)
                                ' A failed sub-listing ends the walk but keeps what was collected
                                ' so far.
                                If Not GetListing(currentDir, myList) Then GoTo eStop
                            End If
                        Next
                    Loop
                End If
            End If

' Normal exit. It prevents the code from falling into the Catch or the efailed label.
eStop:
            Exit Sub

        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in RetrieveFileList: " & ex.Message, GlobalError, True)
        End Try

' Target for a failed first listing. The sub simply ends with whatever the list holds.
efailed:

    End Sub

    ''' <summary>
    ''' Lists one remote directory into myList as clsFileInfo items. All subdirectories are added,
    ''' files only when their name matches the regular expression in Data(8). It returns False when
    ''' the session is inactive or the listing fails.
    ''' </summary>
    Private Function GetListing(ByVal strDir As String, ByRef myList As Collection) As Boolean

        ' currentDir is reset to the configured start here and then replaced by the resolved
        ' strDir, so afterwards it always names the directory just listed.
        currentDir = Data.ElementAt(7)
        ' Without an active session nothing is listed, and the caller stops.
        If Not sFTPclient.Active Then
            Return False
        Else

            ' If resolving the path fails, the path is used as given.
            Try
                currentDir = sFTPclient.RequestAbsolutePath(strDir)
            Catch ex As Exception
                currentDir = strDir
            End Try

            Dim dirInfo As ArrayList
            Dim entry As TElSftpFileInfo
            Try
                dirInfo = New ArrayList
                ' The entries are sorted with FileInfoComparer before processing, so they are
                ' added in that order.
                sFTPclient.ListDirectory(currentDir, dirInfo)
                Dim fic As New FileInfoComparer
                dirInfo.Sort(fic)

                ' Each entry is copied into a new TElSftpFileInfo, and the fields are then read
                ' from the copy.
                For i As Integer = 0 To dirInfo.Count - 1
                    entry = New TElSftpFileInfo
                    CType(dirInfo(i), TElSftpFileInfo).CopyTo(entry)
                    ' The "." and ".." entries are skipped, so recursion cannot loop back to the
                    ' same or the parent directory.
                    If entry.Name <> "." And entry.Name <> ".." Then
                        Dim cFile As New clsFileInfo
                        cFile.FileName = entry.Name
                        cFile.FileSize = entry.Attributes.Size
                        cFile.LastWrite = entry.Attributes.MTime
                        ' A link to a directory counts as a directory, so the recursive walk
                        ' follows it as well.
                        cFile.isDirectory = entry.Attributes.Directory
                        ' A symbolic link sets isFolderLink or isLink depending on its target, and
                        ' GetFile logs linked files differently.
                        If entry.Attributes.FileType = TSBSftpFileType.ftSymblink Then
                            If cFile.isDirectory Then
                                cFile.isFolderLink = True
                            Else
                                cFile.isLink = True
                            End If
                        End If
                        ' The absolute directory is stored with each entry. GetFile and GetSubdir
                        ' build paths from it, and the collection key includes it.
                        cFile.Directory = currentDir

                        ' And binds tighter than Or, so this reads as: a directory, or a
                        ' non-directory whose name matches the regular expression in Data(8). For
                        ' example, the pattern "\.csv$" keeps "a.csv" and every folder.
                        If cFile.isDirectory Or Not cFile.isDirectory And Regex.IsMatch(cFile.FileName, Data.ElementAt(8)) Then
                            ' The key "K" plus hash of directory & name lets the stability check
                            ' find the same file in the second listing. Adding a key that is
                            ' already present throws, and the Catch returns False.
                            myList.Add(cFile, "K" & (cFile.Directory & cFile.FileName).GetHashCode().ToString)
                        End If
                    End If
                Next

            Catch ex As Exception
                ' Any listing error, including an invalid pattern in Data(8) or a duplicate key,
                ' ends this directory with False.
                If ex.Message.Trim <> "" Then LogMessage(">>> ERROR: Failed to retrieve file list: " & ex.Message, GlobalError, True)
                Return False
            End Try

        End If

        Return True

    End Function
#End Region

End Module
