Imports System.Timers
Imports QueryADataset
Imports Dart.Ftp
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Security
Imports System.Text
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports SBSocketCommon
Imports SBSocketClient
Imports SBTypes
Imports SBSSHCommon
Imports SBSSHBaseClient
Imports SBSimpleSftp
Imports SBSSHKeyStorage
Imports SBSSHException
Imports SBSftpCommon
Imports System.Reflection
Imports SBUtils
Imports SBConstants
Imports SBStructUtils

''' <summary>
''' Polls a remote FTP or SFTP folder for files matching a pattern and reports whether any were
''' found; this is a trigger's check step. TriggerFTP normalises the parameter array, then takes one
''' of two paths: FTPconnect, RetrieveFilelist and ProcessList on Dart.Ftp, or sFTPinit, SFTPconnect
''' and SFTPRetrieveFilelist/SFTPGetListing on the SFTP client. Both paths fill module-level
''' Collections keyed by "K" plus a hash of directory and name. For hotfolder triggers a second
''' listing after a delay keeps only files whose size and timestamp did not change. Those files then
''' go into gRecordData. The listing helpers share lCurrentDirectory, lRootPath, currentDir and
''' mainRoot.
''' </summary>
Module modFTP

    'Globals
    Dim lSearchPattern As String
    ''' <summary>
    ''' Memory key store for the SFTP client. sFTPinit creates it, SFTPconnect clears it and loads
    ''' the private key, and SFTPDisconnect disposes it, so it lives for one connection only.
    ''' </summary>
    Dim KeyStorage As TElSSHMemoryKeyStorage
    ''' <summary>
    ''' Directory the SFTP listing is working on. SFTPGetListing resolves it to an absolute path and
    ''' writes that path into each entry's Directory.
    ''' </summary>
    Dim currentDir As String
    ''' <summary>
    ''' Starting SFTP directory (Data(5)). SFTPGetListing resets currentDir to it before resolving
    ''' the directory it is asked for.
    ''' </summary>
    Dim orgCurrentDir As String
    Dim bDisconnected As Boolean
    ''' <summary>
    ''' Dart connection whose Log and StateChanged events are hooked when tracing is on. It is kept
    ''' so DisableLogEvents can unhook the same handlers.
    ''' </summary>
    Dim _Connection As Dart.Ftp.TcpBase
    ''' <summary>
    ''' Delegates are stored rather than rebuilt so that RemoveHandler gets the same instances that
    ''' AddHandler attached.
    ''' </summary>
    Dim _LogEventHandler As EventHandler(Of DataEventArgs)
    Dim _StateEventHandler As EventHandler

    'SFTP Algorithms
    Friend KEXlist() As String = New String() {"DH_GROUP_EXCHANGE:1", "DH_GROUP:2", "DH_GROUP_14:3", "DH_GROUP_EXCHANGE256:4", "RSA1024_SHA1:5",
                                               "RSA2048_SHA256:6", "ECDH_NIST_P256:7", "ECDH_NIST_P384:8", "ECDH_NIST_P512:9", "ECDH_NIST_K163:10",
                                               "ECDH_NIST_P192:11", "ECDH_NIST_P224:12", "ECDH_NIST_K233:13", "ECDH_NIST_B233:14", "ECDH_NIST_K283:15", "ECDH_NIST_K409:16", "ECDH_NIST_B409:17",
                                               "ECDH_NIST_K571:18", "ECDH_CURVE25519:19", "CURVE25519:20", "GSS_GROUP_EXCHANGE:21", "GSS_GROUP:22", "GSS_GROUP_14:23"}
    ''' <summary>
    ''' Each entry is "NAME:index". Position i in the Data(34) bit string selects entry i, and the
    ''' number after the colon is the index set in EncryptionAlgorithms. Some indices are skipped:
    ''' entry 14 is "DES:15", so bit 14 enables index 15. The list has 36 entries, matching the
    ''' enforced mask length.
    ''' </summary>
    Friend ENClist() As String = New String() {"3DES:0", "BLOWFISH:1", "TWOFISH256:2", "TWOFISH192:3", "TWOFISH128:4", "AES256:5", "AES192:6", "AES128:7", "SERPENT256:8", "SERPENT192:9",
                                               "SERPENT128:10", "ARCFOUR:11", "IDEA:12", "CAST128:13", "DES:15", "AES128_CTR:16", "AES192_CTR:17", "AES256_CTR:18", "3DES_CTR:19",
                                               "BLOWFISH_CTR:20", "TWOFISH128_CTR:21", "TWOFISH192_CTR:22", "TWOFISH256_CTR:23", "SERPENT128_CTR:24", "SERPENT192_CTR:25", "SERPENT256_CTR:26", "IDEA_CTR:27", "CAST128_CTR:28", "ARCFOUR128:29",
                                               "ARCFOUR256:30", "AES128_GCM:31", "AES256_GCM:32", "AES128_GCM_OPENSSH:33", "AES256_GCM_OPENSSH:34", "CHACHA20:35", "CHACHA20_OPENSSH:36"}
    ''' <summary>
    ''' Same "NAME:index" scheme for Data(35). There are 18 entries, matching the mask length, and
    ''' index 4 is skipped: bit 4 ("HMAC_RIPEMD160:5") enables MacAlgorithms(5).
    ''' </summary>
    Friend MAClist() As String = New String() {"HMAC_SHA1:0", "HMAC_SHA1_96:1", "HMAC_MD5:2", "HMAC_MD5_96:3", "HMAC_RIPEMD160:5", "HMAC_RIPEMD:6", "HMAC_RIPEMD_OPENSSH:7", "HMAC_SHA256:8",
                                               "HMAC_SHA256_96:9", "UMAC32:10", "UMAC64:11", "UMAC96:12", "UMAC128:13", "HMAC_SHA2_256:14", "HMAC_SHA2_512:15", "AES128_GCM:16", "AES256_GCM:17", "POLY1305:18"}
    ''' <summary>
    ''' Public key algorithm names for Data(36), 21 entries (indices 0 to 20), which matches the
    ''' 21-character mask that SFTPconnect enforces.
    ''' </summary>
    Friend PKlist() As String = New String() {"DSS:0", "RSA:1", "X509_SIGN_RSA:2", "X509_SIGN_DSS:3", "SPKI_SIGN_RSA:4", "SPKI_SIGN_DSS:5", "PGP_SIGN_RSA:6", "PGP_SIGN_DSS:7", "ECDSA_NIST_P256:8", "ECDSA_NIST_P384:9",
                    "ECDSA_NIST_P521:10", "ECDSA_NIST_K163:11", "ECDSA_NIST_P192:12", "ECDSA_NIST_P224:13", "ECDSA_NIST_K233:14", "ECDSA_NIST_B233:15", "ECDSA_NIST_K283:16", "ECDSA_NIST_K409:17",
                    "ECDSA_NIST_B409:18", "ECDSA_NIST_K571:19", "ECDSA_CURVE25519:20"}

    'for File Listings
    Friend triggerFileCount As Integer = 0
    ''' <summary>
    ''' Current remote FTP directory with any trailing slash removed. ProcessList copies it into
    ''' each entry's Directory and derives Subdir from it.
    ''' </summary>
    Friend lCurrentDirectory As String = ""
    ''' <summary>
    ''' Copy of the directory where RetrieveFilelist started its listing.
    ''' </summary>
    Friend lRemoteDirectory As String = ""
    Dim lRestartSupported As Boolean = False
    ''' <summary>
    ''' Set from Data(10) = "1". When True, FTPconnect hooks the trace handlers. DisableLogEvents
    ''' turns it off after a trace write fails.
    ''' </summary>
    Friend lTrace As Boolean = False
    ''' <summary>
    ''' Path of the trace file. Every trace write opens it in append mode and closes it again.
    ''' </summary>
    Friend lTraceLogfile As String = ""
    ''' <summary>
    ''' From Data(14). When True, remoteCertificateValidation accepts a certificate whose name does
    ''' not match the host.
    ''' </summary>
    Friend lIgnoreName As Boolean = False
    ''' <summary>
    ''' Root of the scan, used to compute each entry's Subdir. On FTP it is replaced by the server's
    ''' resolved directory after the SetDirectory into Data(5).
    ''' </summary>
    Friend lRootPath As String = ""
    ''' <summary>
    ''' First listing. Keys are "K" &amp; (Directory + FileName).GetHashCode, so adding an entry
    ''' that is already there raises an error.
    ''' </summary>
    Dim lFileList As New Collection
    ''' <summary>
    ''' Second listing, taken after the delay, used only by the hotfolder size and timestamp
    ''' comparison.
    ''' </summary>
    Dim lFileList2 As New Collection
    ''' <summary>
    ''' Directory right after login on FTP, or Data(5) resolved to an absolute path on SFTP. It is
    ''' stored in fldRootDirectory.
    ''' </summary>
    Dim mainRoot As String = ""

    Private TimeoutTimer As New System.Timers.Timer(30000) '30 seconds
    ''' <summary>
    ''' Error logging in the handlers below happens only while this equals eError. Both connection
    ''' paths set it to eError before connecting.
    ''' </summary>
    Private GlobalError As LogMessageEnum = LogMessageEnum.eError
    ''' <summary>
    ''' Recreated by each FTPconnect and disposed by FTPdisconnect. WithEvents lets dartFTP_Error
    ''' receive the client's Error events.
    ''' </summary>
    Private WithEvents dartFTP As Dart.Ftp.Ftp
    ''' <summary>
    ''' Recreated by sFTPinit for each SFTP run because SFTPDisconnect disposes it. Its events are
    ''' attached with AddHandler, not Handles.
    ''' </summary>
    Private WithEvents sFTPclient As TElSimpleSFTPClient

    ' Authentication and key validation verification for SFTP
    Private Function sFTPclient_MessageLoop() As Boolean
        ' Add any messageloop processing here
        Return True
    End Function
    ''' <summary>
    ''' Left empty: a failed login shows up as the exception from sFTPclient.Open in SFTPconnect.
    ''' </summary>
    Private Sub sFTPclient_OnAuthenticationFailed(Sender As Object, AuthenticationType As Integer)
    End Sub

    'Log Handling

    Private Sub LogHandler(obj As Object, e As DataEventArgs)
        ' Each trace line gets a timestamp and an arrow: "<---" for data coming from the server
        ' and "--->" for data sent.
        Try
            Dim strTrace As String
            If e.Data.Direction = Dart.Ftp.DataDirection.Inbound Then
                strTrace = "[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] <--- "
            Else
                strTrace = "[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] ---> "
            End If
            Dim dataText As String = e.Data.ToString
            ' Masks the password command, so a line starting "pass secret" is written as "PASS
            ' ********" followed by a line break.
            If dataText.StartsWith("PASS ", StringComparison.OrdinalIgnoreCase) Then dataText = "PASS ********" & vbCrLf
            strTrace = strTrace & dataText
            Using objstream As New StreamWriter(lTraceLogfile, True)
                objstream.Write(strTrace)
            End Using
        Catch ex As Exception
            ' If writing to the trace file fails, the error is logged once and tracing is switched
            ' off, so later events do not fail again.
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> [Trigger " + gTriggerName + "][LogHandler] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End If
            DisableLogEvents()
        End Try
    End Sub

    Private Sub DisableLogEvents()

        ' On Error Resume Next lets cleanup go on when _Connection is Nothing or a handler was
        ' never attached.
        On Error Resume Next
        If lTrace Then
            lTrace = False
        End If

        'Remove events, we're already cleaning up
        RemoveHandler _Connection.Log, _LogEventHandler
        RemoveHandler _Connection.StateChanged, _StateEventHandler
    End Sub

    ''' <summary>
    ''' Writes a [DEBUG] line to the trace file. A failure is logged but, unlike the event handlers,
    ''' it does not unhook tracing.
    ''' </summary>
    Private Sub Log2Trace(strMessage As String)
        Try
            Using objstream As New StreamWriter(lTraceLogfile, True)
                objstream.Write("[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "]" & "[DEBUG] " + strMessage + vbNewLine)
            End Using
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> [Trigger " + gTriggerName + "][Log2Trace] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub

    Private Sub StateHandler(obj As Object, e As EventArgs)
        Try
            Using objstream As New StreamWriter(lTraceLogfile, True)
                ' Writes the state of the Dart connection after each StateChanged event.
                objstream.WriteLine("[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] [StateChange] " & dartFTP.Connection.State.ToString)
            End Using
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> [Trigger " + gTriggerName + "][StateHandler] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End If
            DisableLogEvents()
        End Try
    End Sub

    Private Sub dartFTP_Error(sender As Object, e As Dart.Ftp.ErrorEventArgs) Handles dartFTP.[Error]
        ' Routes errors raised by the Dart client into the application log.
        If GlobalError = LogMessageEnum.eError Then
            LogMessage(">>> ERROR in TriggerFTP: " & e.GetException.Message, LogMessageEnum.eError, True)
        End If
    End Sub

    'Security Checks
    Private Function remoteCertificateValidation(sender As Object, remoteCertificate As X509Certificate, chain As X509Chain, sslPolicyErrors As SslPolicyErrors) As Boolean
        ' No policy errors means the certificate passed the platform checks and is accepted at
        ' once. The checks below run only when something failed.
        Try
            If sslPolicyErrors = SslPolicyErrors.None Then Return True

            'Initialize validation status to OK(true) will be updated 
            'by each check with logical AND
            Dim validated As Boolean = True
            Dim errorString As String = ">>> ERROR in TriggerFTP: The server could not be validated for the following reason(s):" & vbCrLf

            'Server did not present a certificate, allways validate to false
            If (sslPolicyErrors And SslPolicyErrors.RemoteCertificateNotAvailable) = SslPolicyErrors.RemoteCertificateNotAvailable Then
                errorString += vbCrLf & " - The server did not present a certificate." & vbCrLf
                validated = False
            Else

                ' The device will not have the specific root certificate installed,
                ' so we cannot verify the server based on this certificate
                If (sslPolicyErrors And SslPolicyErrors.RemoteCertificateNameMismatch) = SslPolicyErrors.RemoteCertificateNameMismatch Then
                    If lIgnoreName = True Then
                        validated = True
                    Else
                        errorString += vbCrLf & ">>> ERROR in TriggerFTP: The certificate name does not match the authenticated name." & vbCrLf
                        validated = False
                    End If
                End If

                ' Code to check if any certificate has errors in chain
                If (sslPolicyErrors And SslPolicyErrors.RemoteCertificateChainErrors) = SslPolicyErrors.RemoteCertificateChainErrors Then
                    ' Chain entries that only report revocation as unknown or offline are skipped.
                    ' Any other non-NoError status adds its text to the message and rejects the
                    ' server.
                    For Each chainstatus As X509ChainStatus In chain.ChainStatus
                        If (chainstatus.Status = X509ChainStatusFlags.RevocationStatusUnknown) OrElse (chainstatus.Status = X509ChainStatusFlags.OfflineRevocation) Then
                            Continue For
                        ElseIf (chainstatus.Status <> X509ChainStatusFlags.NoError) Then
                            errorString += vbCrLf & ">>> ERROR in TriggerFTP: " & chainstatus.StatusInformation
                            validated = False
                        End If
                    Next
                End If
            End If
            If validated = False Then
                If GlobalError = LogMessageEnum.eError Then
                    LogMessage(">>> ERROR in TriggerFTP: " & errorString, LogMessageEnum.eError, True)
                End If
            End If
            ' All reasons are collected first so that one log entry lists every failure.
            Return validated
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> ERROR in TriggerFTP_remoteCertificateValidation: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
        ' Reached only after an exception, so an unexpected error during validation rejects the
        ' server.
        Return False
    End Function

    Private Function LocalCertificateSelection(ByVal sender As Object, ByVal targetHost As String, ByVal localCertificates As X509CertificateCollection, ByVal remoteCertificate As X509Certificate, ByVal acceptableIssuers() As String) As X509Certificate
        'Return the only certificate we've selected
        If remoteCertificate Is Nothing Then
            Return Nothing
        ElseIf localCertificates.Count = 1 Then
            Return localCertificates.Item(0)
        Else
            Return Nothing
        End If
    End Function

    ' SFTP Handling
    Private Sub sFTPclient_OnAuthenticationSuccess(Sender As Object)
        ' Clears the shared gError flag once the SFTP login succeeds.
        gError = False
    End Sub
    Private Sub sFTPclient_OnCloseConnection(Sender As Object, CloseReason As TSBCloseReason)
        ' Logs the reason the server gave for closing, if it gave one, as a warning.
        If sFTPclient.ServerCloseReason <> "" Then
            LogMessage(">>> WARNING in TriggerFTP: Server Close Reason: " & sFTPclient.ServerCloseReason, LogMessageEnum.eWarning, gSettingsTriggersRuntime.Rows(0)("AutoLog"))
        End If
    End Sub
    Private Sub sFTPclient_OnError(Sender As Object, ErrorCode As Integer, Fatal As Boolean, Remote As Boolean)
        If GlobalError = LogMessageEnum.eError Then
            ' Only the numeric SFTP error code is logged. The matching exception text is logged
            ' where Open or ListDirectory throws.
            LogMessage(">>> ERROR in TriggerFTP: SFTP error " & ErrorCode.ToString, LogMessageEnum.eError, True)
        End If
    End Sub
    ''' <summary>
    ''' Called for host keys that KeyStorage does not hold. KeyStorage holds only the client's own
    ''' private key, so the server's key is checked here, and this handler sets Validate to True for
    ''' every key.
    ''' </summary>
    Private Sub sFTPclient_OnKeyValidate(Sender As Object, ServerKey As TElSSHKey, ByRef Validate As Boolean)
        'This event is called whenever a connection is being made to or received from a new server, 
        '   for which no known host key is available. A custom logic for validating the host keys 
        '   of new servers may be implemented in this event (used only if you did not specify a KeyStorage property in advance, 
        '   or your KeyStorage failed to Locate a key for the connected server).
        Validate = True 'Accept all keys
    End Sub




    'Main Function
    Friend Function TriggerFTP(ByVal Data() As String) As Boolean
        ' Data is the trigger's parameter array. Index 23 selects "FTP" or "SFTP", and indexes 1
        ' to 5 hold host, user, password, port and start directory. Returns True when at least one
        ' non-directory entry was found.
        Try
            ' Grows the array to 41 slots so older triggers with fewer parameters can be indexed.
            ' The new slots are Nothing, and in VB Nothing = "" is True, so the defaults below
            ' fill them.
            ReDim Preserve Data(40)

            'For Levels 9.8, there was no option for ControlOnly. This is needed for backwards compatibillity in all triggers
            If Data(12) = "ExplicitControlOnly" Then
                ' Converts the old control-only settings: the plain mode is kept and Data(32) =
                ' "0" turns off data channel encryption.
                Data(12) = "Explicit"
                Data(32) = "0"
            End If
            If Data(12) = "ImplicitControlOnly" Then
                Data(12) = "Implicit"
                Data(32) = "0"
            End If


            'Get rid of old empty CipherValues that were added erroniously
            If Data(15) = "" Then Data(15) = "0"
            ' Add new (default) parm values on triggers done before update with new parms (i.e. these triggers
            ' were added just before From release, so new parameters got lost. Parameters always at the end, so ok)
            If Data(28) = "" Then Data(28) = "1"
            If Data(30) = "" Then Data(30) = "0"
            If Data(31) = "" Then Data(31) = "Default"
            If Data(32) = "" Then Data(32) = "0"
            If Data(37) = "" Then Data(37) = "0"
            If Data(38) = "" Then Data(38) = "0"
            If Data(39) = "" Then Data(39) = "5"

            ' The trigger type decides Data(37), the hotfolder flag. Plain "FTP" never builds
            ' records, and "FTP Hotfolder" always does.
            Select Case Data(0)
                Case "FTP"
                    Data(37) = "0"
                Case "FTP Hotfolder"
                    Data(37) = "1"
            End Select
            ' Root and search pattern are stored in module fields because ProcessList and
            ' SFTPGetListing read them. lSearchPattern is used as a regular expression.
            lRootPath = Data(5)
            lSearchPattern = Data(6)

            lTrace = (Data(10) = "1")
            lTraceLogfile = Data(11)
            ' CBool accepts "True", "False" or a number, so "1" enables ignoring certificate name
            ' mismatches.
            If Data(14) <> "" Then lIgnoreName = CBool(Data(14))

            ' Fresh collections for this run, so entries left from a previous trigger do not
            ' collide with the new keys.
            lFileList = New Collection
            lFileList2 = New Collection

            Select Case Data(23)
                Case "FTP"
                    GlobalError = LogMessageEnum.eError
                    If Not FTPconnect(Data) Then Return False
                    ' Data(5) is set relative to the login directory, so the server's answer to
                    ' GetDirectory becomes both the current directory and the root used for
                    ' Subdir.
                    lCurrentDirectory = mainRoot

                    If Data(5) <> "" Then
                        dartFTP.SetDirectory(Data(5))
                    End If
                    lCurrentDirectory = dartFTP.GetDirectory()
                    lRootPath = lCurrentDirectory
                    ' Data(7) = "1" makes RetrieveFilelist go down into subdirectories.
                    RetrieveFilelist(Data(7), lFileList)

                    ' Stability check, done only when files were found and both Data(37) and
                    ' Data(38) are "1". It waits Data(39) seconds ("5" gives Sleep(5000)) and then
                    ' lists the same tree again into lFileList2.
                    If lFileList.Count > 0 AndAlso (Data(37) = "1" And Data(38) = "1") Then
                        Threading.Thread.Sleep(Integer.Parse(Data(39)) * 1000)
                        ' Goes back to the login directory first, so a relative Data(5) resolves
                        ' to the same place as in the first pass.
                        dartFTP.SetDirectory(mainRoot)
                        lCurrentDirectory = mainRoot

                        If Data(5) <> "" Then
                            dartFTP.SetDirectory(Data(5))
                        End If
                        lCurrentDirectory = dartFTP.GetDirectory()
                        lRootPath = lCurrentDirectory
                        RetrieveFilelist(Data(7), lFileList2)
                    End If
                    ' Closes the session once the listings are held in memory. The Finally block
                    ' below calls the disconnect again.
                    FTPdisconnect()


                Case "SFTP"
                    ' The SFTP client must be created before each connect because SFTPDisconnect
                    ' disposes it.
                    sFTPinit()
                    GlobalError = LogMessageEnum.eError
                    If Not SFTPconnect(Data) Then
                        Return False
                    End If
                    ' Unlike the FTP path, the SFTP path starts from Data(5) as given, and
                    ' SFTPGetListing resolves it to an absolute path.
                    currentDir = Data(5)
                    orgCurrentDir = Data(5)

                    SFTPRetrieveFilelist(Data(7), lFileList)

                    ' Same stability check as the FTP path: wait Data(39) seconds, reset the start
                    ' directory and take a second listing.
                    If lFileList.Count > 0 AndAlso (Data(37) = "1" And Data(38) = "1") Then
                        Threading.Thread.Sleep(Integer.Parse(Data(39)) * 1000)
                        currentDir = Data(5)
                        orgCurrentDir = Data(5)
                        SFTPRetrieveFilelist(Data(7), lFileList2)
                    End If
                    SFTPDisconnect()

            End Select

            'data already gathered above, can be destroyed anytime

            If Data(37) = "1" Then
                ' mData is parameters 1 to 40, each followed by MASTER_SEP_M (Data(0) is left
                ' out). It is packed into every record's fldQuickDownload.
                Dim mData As String = ""
                For i = 1 To Data.Length - 1
                    mData += Data(i) & MASTER_SEP_M
                Next
                CreateRecordSet()
                For Each lFile As clsFileInfo In lFileList
                    ' Only plain files and file links become records. Directories and folder links
                    ' are skipped.
                    If Not lFile.isDirectory And Not lFile.isFolderLink Then
                        Dim lRow As DataRow = gRecordData.NewRow
                        Dim found As Boolean = True
                        ' In hotfolder mode a file is kept only if lFileList2 has the same key
                        ' with the same Filesize and Timestamp. A missing key throws, and the
                        ' Catch marks the file as not found.
                        If Data(38) = "1" Then
                            Try
                                If Not (lFile.Filesize = CType(lFileList2("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).Filesize) Or lFile.Timestamp <> CType(lFileList2("K" & (lFile.Directory + lFile.FileName).GetHashCode.ToString), clsFileInfo).Timestamp Then
                                    found = False
                                End If
                            Catch ex As Exception
                                found = False
                            End Try
                        End If
                        If found Then
                            lRow("fldFullPath") = lFile.Directory + "/" & lFile.FileName
                            ' A root of "/" would give "//a.txt", which becomes "/a.txt".
                            lRow("fldFullPath") = lRow("fldFullPath").ToString.Replace("//", "/") ' remove double slashes due to root dir splitting
                            lRow("fldFilename") = lFile.FileName
                            lRow("fldDirectory") = lFile.Directory
                            ' Subdir is stored with backslashes, and "." means the file sits in
                            ' the root. Example: "a/b" is stored as "a\b".
                            lRow("fldSubdir") = lFile.Subdir.Replace("/", "\")
                            If lRow("fldSubdir").ToString = "" Then lRow("fldSubdir") = "."
                            lRow("fldisLink") = lFile.isLink.ToString
                            lRow("fldFilesize") = lFile.Filesize
                            lRow("fldTimestamp") = lFile.Timestamp
                            ' Packs the full path and all trigger parameters into one Base64
                            ' string using Zip.
                            lRow("fldQuickDownload") = Zip(lRow("fldFullPath").ToString & MASTER_SEP_M & mData)
                            lRow("fldRootDirectory") = mainRoot
                            gRecordData.Rows.Add(lRow)
                        End If
                    End If
                Next
                ' Names the record set and flags it to be posted, which tells the rest of the
                ' program to use gRecordData.
                gSettingsTriggersRuntime.Rows(0)("RecordDataName") = "_FTP_TRIGGER_"
                gSettingsTriggersRuntime.Rows(0)("PostRecordData") = True
            End If
            triggerFileCount = 0
            ' The count covers every non-directory entry of the first listing, including links,
            ' folder links and files that the hotfolder check dropped from the record set.
            If lFileList.Count > 0 Then
                For i = 1 To lFileList.Count
                    If Not CType(lFileList.Item(i), clsFileInfo).isDirectory Then
                        triggerFileCount += 1
                    End If
                Next
            End If
            lFileList = Nothing
            Return triggerFileCount > 0
        Catch ex As Exception
            LogMessage(">>> [Trigger " + gTriggerName + "] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Runs on success and on failure: it drops both listings and closes the active
            ' connection for the chosen protocol.
            lFileList = New Collection
            lFileList2 = New Collection
            Select Case Data(23)
                Case "FTP"
                    FTPdisconnect()
                Case "SFTP"
                    SFTPDisconnect()
            End Select
        End Try
        ' Reached only after an exception was logged, so errors count as "no files found".
        Return False
    End Function

    ''' <summary>
    ''' Returns Base64 of a 4-byte length prefix followed by GZip data. The prefix is the
    ''' uncompressed byte count in BitConverter byte order; "abc" gives 03 00 00 00 on a
    ''' little-endian machine. Empty input or any error returns "".
    ''' </summary>
    Private Function Zip(ByVal text As String) As String
        Try
            If text <> "" Then
                Dim textBytes As Byte() = System.Text.Encoding.Default.GetBytes(text)
                Dim ms As New MemoryStream()
                ' leaveOpen is True so the MemoryStream can still be read after the GZip stream is
                ' disposed. Disposing the GZip stream writes out the last compressed block.
                Using dsGZip As New GZipStream(ms, CompressionMode.Compress, True)
                    dsGZip.Write(textBytes, 0, textBytes.Length)
                End Using

                ms.Position = 0
                ' ms.Length - 1 is the upper bound of the array, so it holds exactly ms.Length
                ' bytes.
                Dim compressed As Byte() = New Byte(ms.Length - 1) {}
                ms.Read(compressed, 0, compressed.Length)

                ' Four extra bytes at the front hold the length prefix; the compressed data is
                ' copied after them at offset 4.
                Dim gzBuffer As Byte() = New Byte(compressed.Length + 3) {}
                System.Buffer.BlockCopy(compressed, 0, gzBuffer, 4, compressed.Length)
                System.Buffer.BlockCopy(BitConverter.GetBytes(textBytes.Length), 0, gzBuffer, 0, 4)
                Return Convert.ToBase64String(gzBuffer)
            End If
        Catch
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Replaces gRecordData with an empty table of the nine columns filled in TriggerFTP. Each call
    ''' discards the previous table.
    ''' </summary>
    Private Sub CreateRecordSet()
        Try
            gRecordData = New DataTable
            gRecordData.Columns.Add(New DataColumn("fldFullPath", Type.GetType("System.String")))
            gRecordData.Columns.Add(New DataColumn("fldDirectory", Type.GetType("System.String")))
            gRecordData.Columns.Add(New DataColumn("fldSubdir", Type.GetType("System.String")))
            gRecordData.Columns.Add(New DataColumn("fldFilename", Type.GetType("System.String")))
            gRecordData.Columns.Add(New DataColumn("fldFilesize", Type.GetType("System.Int64")))
            gRecordData.Columns.Add(New DataColumn("fldisLink", Type.GetType("System.String")))
            gRecordData.Columns.Add(New DataColumn("fldTimestamp", Type.GetType("System.DateTime")))
            gRecordData.Columns.Add(New DataColumn("fldQuickDownload", Type.GetType("System.String")))
            gRecordData.Columns.Add(New DataColumn("fldRootDirectory", Type.GetType("System.String")))
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateRecordSet: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
#Region "FTP"
    ''' <summary>
    ''' Builds and configures a new Dart client from the parameter array, then connects and logs in.
    ''' It records mainRoot and returns False on any failure, with the error logged.
    ''' </summary>
    Private Function FTPconnect(ByVal Data() As String) As Boolean
        Try
            lTraceLogfile = Data(11)
            dartFTP = New Dart.Ftp.Ftp
            With dartFTP
                ' Data(8) is in seconds; "30" gives 30000 ms.
                .Timeout = Integer.Parse(Data(8)) * 1000
                ' Trace handlers are attached before Connect so that the login exchange is also
                ' written to the trace file.
                If lTrace Then
                    _LogEventHandler = New EventHandler(Of DataEventArgs)(AddressOf LogHandler)
                    _StateEventHandler = New EventHandler(AddressOf StateHandler)
                    _Connection = .Connection
                    AddHandler _Connection.Log, _LogEventHandler
                    AddHandler _Connection.StateChanged, _StateEventHandler
                End If

                Dim lSession As FtpSession = .Session

                ' This is only the starting value: the Data(31) Select below replaces it. If
                ' Data(31) matches none of its cases, TLS stays.
                lSession.Security.Protocols = System.Security.Authentication.SslProtocols.Tls
                lSession.Security.ValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf remoteCertificateValidation)
                lSession.Security.SelectionCallback = New System.Net.Security.LocalCertificateSelectionCallback(AddressOf LocalCertificateSelection)

                lSession.AsciiExtensions.Enabled = False
                lSession.RemoteEndPoint = New Dart.Ftp.IPEndPoint(Data(1), Integer.Parse(Data(4)))
                lSession.Username = Data(2)
                lSession.Password = Data(3)
                ' Data(9) = "1" switches to the PASV or PORT connect type, chosen by Data(30). Any
                ' other value uses Passive.
                If Data(9) = "1" Then
                    If Data(30) = "1" Then
                        lSession.ConnectType = DataConnectType.PASV
                    Else
                        lSession.ConnectType = DataConnectType.PORT
                    End If
                Else
                    lSession.ConnectType = DataConnectType.Passive
                End If
                'proxy
                Select Case Data(18)
                    Case "None"
                        lSession.Proxy.Type = ProxyType.None
                    Case "Socks V4"
                        lSession.Proxy.Type = ProxyType.Socks4
                    Case "Socks V5"
                        lSession.Proxy.Type = ProxyType.Socks5
                    Case "SITE Hostname"
                        lSession.Proxy.Type = ProxyType.SiteHostname
                    Case "USER"
                        lSession.Proxy.Type = ProxyType.[User]
                    Case "OPEN"
                        lSession.Proxy.Type = ProxyType.[Open]
                    Case "HTTP Connect"
                        lSession.Proxy.Type = ProxyType.HttpConnect
                End Select
                ' Proxy endpoint and credentials are set only for a real proxy type. An unmatched
                ' Data(18) leaves the library's default type.
                If lSession.Proxy.Type <> ProxyType.None Then
                    lSession.Proxy.RemoteEndPoint = New Dart.Ftp.IPEndPoint(Data(19), Integer.Parse(Data(20)))
                    lSession.Proxy.Username = Data(21)
                    lSession.Proxy.Password = Data(22)
                End If
                'Security
                Select Case Data(12)
                    Case "None"
                        lSession.Security.EncryptControl = EncryptControl.None
                    Case "Explicit"
                        lSession.Security.EncryptControl = EncryptControl.Explicit
                    Case "ExplicitSSL"
                        lSession.Security.EncryptControl = EncryptControl.ExplicitSSL
                    Case "ExplicitTLS"
                        lSession.Security.EncryptControl = EncryptControl.ExplicitTLS
                    Case "ExplicitTLSC"
                        lSession.Security.EncryptControl = EncryptControl.ExplicitTLSC
                    Case "ExplicitTLSP"
                        lSession.Security.EncryptControl = EncryptControl.ExplicitTLSP
                    ' Still handles the old control-only values, though TriggerFTP already
                    ' converts them. Data(32) is cleared before it is applied on the next line.
                    Case "ExplicitControlOnly"
                        lSession.Security.EncryptControl = EncryptControl.Explicit
                        Data(32) = "0"
                    Case "Implicit"
                        lSession.Security.EncryptControl = EncryptControl.Implicit
                    Case "ImplicitControlOnly"
                        lSession.Security.EncryptControl = EncryptControl.Implicit
                        Data(32) = "0"
                End Select
                ' Data(32) is a string such as "0" or "1", converted to Boolean for the
                ' assignment.
                lSession.Security.EncryptData = Data(32)
                Select Case Data(31)
                    Case "None"
                        lSession.Security.Protocols = System.Security.Authentication.SslProtocols.None
                    Case "Default"
                        ' "Default" means TLS 1.2.
                        lSession.Security.Protocols = System.Security.Authentication.SslProtocols.Tls12
                    Case "SSL2"
                        lSession.Security.Protocols = System.Security.Authentication.SslProtocols.Ssl2
                    Case "SSL3"
                        lSession.Security.Protocols = System.Security.Authentication.SslProtocols.Ssl3
                    Case "TLS"
                        lSession.Security.Protocols = System.Security.Authentication.SslProtocols.Tls
                    Case "TLS11"
                        lSession.Security.Protocols = System.Security.Authentication.SslProtocols.Tls11
                    Case "TLS12"
                        lSession.Security.Protocols = System.Security.Authentication.SslProtocols.Tls12
                End Select
                ' Data(13) is converted from its string form to a Boolean the same way.
                lSession.Security.CheckCertificateRevocation = Data(13)
                ' A client certificate is looked up only when control encryption is on and
                ' Data(17) names a certificate.
                If Data(12) <> "None" And Data(17) <> "" Then
                    Dim lStore As X509Store = Nothing
                    Select Case Data(16)
                        Case "CurrentUser"
                            lStore = New X509Store(StoreLocation.CurrentUser)
                        Case "LocalMachine"
                            lStore = New X509Store(StoreLocation.LocalMachine)
                    End Select
                    lStore.Open(OpenFlags.OpenExistingOnly)
                    Dim lList As X509Certificate2Collection = lStore.Certificates
                    For Each lCerts As X509Certificate2 In lList
                        ' Data(17) must equal the serial number, a space, then the issuer name in
                        ' parentheses. Every certificate in the store that matches is added.
                        If lCerts.SerialNumber + " (" + lCerts.IssuerName.Name + ")" = Data(17) Then
                            lSession.Security.Certificates.Add(lCerts)
                        End If
                    Next
                    lStore.Close()
                End If
            End With
            Try
                ' Connect and Authenticate are in separate Try blocks so the log tells which step
                ' failed.
                dartFTP.Connect()
            Catch ex As Exception
                If GlobalError = LogMessageEnum.eError Then
                    LogMessage(">>> [Trigger " & gTriggerName & "][FTPconnect.Connect] ERROR: " & ex.Message, LogMessageEnum.eError, True)
                End If
                Return False
            End Try
            Try
                dartFTP.Authenticate()
            Catch ex As Exception
                If GlobalError = LogMessageEnum.eError Then
                    LogMessage(">>> [Trigger " & gTriggerName & "][FTPconnect.Authenticate] ERROR: " & ex.Message, LogMessageEnum.eError, True)
                End If
                Return False
            End Try
            ' The login directory becomes mainRoot, the base the listing passes return to.
            mainRoot = dartFTP.GetDirectory()
            'Login complete, ready to work!
            Return True
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> [Trigger " & gTriggerName & "][FTPconnect.2] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Changes to d and stores the server's resolved path, without its trailing slash, in
    ''' lCurrentDirectory. An empty d leaves everything unchanged. A failure is logged and returns
    ''' False.
    ''' </summary>
    Private Function DoCwd(ByVal d As String) As Boolean
        Try
            If d <> "" Then
                dartFTP.SetDirectory(d)
                lCurrentDirectory = dartFTP.GetDirectory
                ' Removes one trailing "/" or "\" so that Directory + "/" + FileName does not
                ' contain a doubled separator.
                If lCurrentDirectory.EndsWith("/") Or lCurrentDirectory.EndsWith("\") Then
                    lCurrentDirectory = lCurrentDirectory.Substring(0, lCurrentDirectory.Length - 1)
                End If
            End If
            Return True
        Catch ex As Exception
            LogMessage(ex.Message, GlobalError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lists lRootPath into myList. When subdir is "1" it keeps listing every directory entry not
    ''' yet read until a full pass finds none, so the tree is walked breadth first inside the same
    ''' collection.
    ''' </summary>
    Private Sub RetrieveFilelist(ByVal subdir As String, ByRef myList As Collection)
        Try
            If lRootPath <> "" Then
                dartFTP.SetDirectory(lRootPath)
                lCurrentDirectory = dartFTP.GetDirectory
                If lCurrentDirectory.EndsWith("/") Or lCurrentDirectory.EndsWith("\") Then
                    lCurrentDirectory = lCurrentDirectory.Substring(0, lCurrentDirectory.Length - 1)
                End If
            End If

            lRemoteDirectory = lCurrentDirectory

            Dim myListing As Listing
            ' MLSD is used when the server supports machine listings, because it gives structured
            ' entries. Otherwise the text LIST output is parsed.
            If dartFTP.Features.GetMachineList Then
                myListing = dartFTP.List("", "", ListType.MLSD)
                ProcessList(myListing, myList)
            Else
                myListing = dartFTP.List("", "", ListType.LIST)
                ProcessList(myListing, myList)
            End If

            '8.1.2 12/10/09: New code to catch referenced directories as this caused data to be skipped
            If subdir = "1" Then
                Dim testFlag As Boolean = True

                ' Each pass marks the directories it enters as read. New subdirectories added
                ' during the pass are picked up by later passes, and the loop ends after a pass
                ' that enters nothing.
                While testFlag
                    testFlag = False
                    For Each lFile As clsFileInfo In myList
                        If lFile.isDirectory And Not lFile.isRead Then
                            lFile.isRead = True
                            testFlag = True
                            ' The return value is ignored. If the change fails, the listing below
                            ' covers whatever directory is current and labels its entries with
                            ' lCurrentDirectory.
                            DoCwd(lFile.Directory + "/" & lFile.FileName)
                            If dartFTP.Features.GetMachineList Then
                                myListing = dartFTP.List("", "", ListType.MLSD)
                                ProcessList(myListing, myList)
                            Else
                                myListing = dartFTP.List("", "", ListType.LIST)
                                ProcessList(myListing, myList)
                            End If
                        End If
                    Next
                End While
            End If

        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> [Trigger " + gTriggerName + "][RetrieveFileList] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Turns one Dart listing into clsFileInfo entries for myList. It keeps every directory except
    ''' "." and "..", keeps links and files only when their name matches lSearchPattern, and reports
    ''' unreadable lines through InvalidList.
    ''' </summary>
    Private Sub ProcessList(ByRef myListing As Listing, ByRef myList As Collection)
        Try
            For Each entry As Dart.Ftp.ListEntry In myListing
                Dim myFileInfo As New clsFileInfo
                If entry.Type <> EntryType.Unknown Then
                    If entry.Type = EntryType.Directory Then
                        ' The "." and ".." entries are skipped so the recursive walk does not list
                        ' the same directory again or go up to the parent.
                        If entry.Name = "." Or entry.Name = ".." Then
                            'Ignore system entries as directories
                        Else
                            myFileInfo.FileName = entry.Name
                            myFileInfo.isDirectory = True
                            myFileInfo.isLink = False
                            myFileInfo.isFolderLink = False
                            myFileInfo.Directory = lCurrentDirectory
                            ' Subdir is the part of the path below the root. Example: root "/in"
                            ' and current "/in/a/b" give Substring(4, 3) = "a/b".
                            If lCurrentDirectory <> lRootPath AndAlso lCurrentDirectory.Contains(lRootPath) Then
                                myFileInfo.Subdir = lCurrentDirectory.Substring(lRootPath.Length + 1, lCurrentDirectory.Length - lRootPath.Length - 1)
                            End If
                            ' An error, such as a duplicate key, is caught by the outer Catch and
                            ' ends the processing of the rest of this listing.
                            myList.Add(myFileInfo, "K" & (myFileInfo.Directory + myFileInfo.FileName).GetHashCode.ToString)
                        End If
                    End If

                    ' Directories were already added above. Only non-directory entries whose name
                    ' matches the regular expression go further.
                    If entry.Name = "." Or entry.Name = ".." Then
                        'Ignore system entries as Files
                    ElseIf entry.Type = EntryType.Directory Then
                        'do nothing, handled above
                    ElseIf Not Regex.IsMatch(entry.Name, lSearchPattern) Then
                        'The filename was not a match for our search string
                    Else
                        Select Case entry.Type
                            Case EntryType.Link

                                myFileInfo.FileName = entry.Name
                                myFileInfo.Filesize = entry.Length
                                ' Timestamp source in order of preference: the server's
                                ' modification-time command, the MLSD fact, then the text from the
                                ' LIST line. If that text does not parse, the timestamp is left
                                ' unset.
                                If dartFTP.Features.GetModificationTime Then
                                    myFileInfo.Timestamp = dartFTP.GetModificationTime(entry.FullName)
                                ElseIf dartFTP.Features.GetMachineList Then
                                    myFileInfo.Timestamp = entry.LastWriteTime
                                Else
                                    Try
                                        myFileInfo.Timestamp = CDate(entry.TimeStamp)
                                    Catch ex As Exception
                                    End Try
                                End If
                                myFileInfo.Directory = lCurrentDirectory
                                If lCurrentDirectory <> lRootPath AndAlso lCurrentDirectory.Contains(lRootPath) Then
                                    myFileInfo.Subdir = lCurrentDirectory.Substring(lRootPath.Length + 1, lCurrentDirectory.Length - lRootPath.Length - 1)
                                End If
                                ' DoCheckLink returns True when the link target cannot be entered
                                ' as a directory or is empty; that case is a file link. A target
                                ' that can be entered is a folder link.
                                If DoCheckLink(entry.Destination) Then
                                    ' It is a linked file
                                    myFileInfo.isDirectory = False
                                    myFileInfo.isLink = True
                                    myFileInfo.isFolderLink = False
                                Else
                                    ' It is a linked folder
                                    myFileInfo.isDirectory = False
                                    myFileInfo.isLink = False
                                    myFileInfo.isFolderLink = True

                                End If
                                myList.Add(myFileInfo, "K" & (myFileInfo.Directory + myFileInfo.FileName).GetHashCode.ToString)

                            Case Else
                                myFileInfo.FileName = entry.Name
                                myFileInfo.Filesize = entry.Length
                                If dartFTP.Features.GetModificationTime Then
                                    myFileInfo.Timestamp = dartFTP.GetModificationTime(entry.FullName)
                                ElseIf dartFTP.Features.GetMachineList Then
                                    myFileInfo.Timestamp = entry.LastWriteTime
                                Else
                                    Try
                                        myFileInfo.Timestamp = CDate(entry.TimeStamp)
                                    Catch
                                    End Try
                                End If
                                myFileInfo.isDirectory = False
                                myFileInfo.isLink = False
                                myFileInfo.isFolderLink = False
                                myFileInfo.Directory = lCurrentDirectory
                                If lCurrentDirectory <> lRootPath AndAlso lCurrentDirectory.Contains(lRootPath) Then
                                    myFileInfo.Subdir = lCurrentDirectory.Substring(lRootPath.Length + 1, lCurrentDirectory.Length - lRootPath.Length - 1)
                                End If
                                myList.Add(myFileInfo, "K" & (myFileInfo.Directory + myFileInfo.FileName).GetHashCode.ToString)
                        End Select
                    End If
                Else
                    ' Ignore the "total xxx" text at the start of the listing.
                    ' Turn off to debug if we can interpret the file format
                    If entry.ToString <> "" Then
                        InvalidList(entry.ToString())
                    End If
                End If
            Next
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> [Trigger " + gTriggerName + "][ProcessList] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Tests a link target by trying to change into it, then changes back to lCurrentDirectory.
    ''' Examples: target "/data/x" can be entered, so it returns False; target "/data/f.txt" fails,
    ''' so it returns True; an empty target returns True.
    ''' </summary>
    Private Function DoCheckLink(ByVal entry As String) As Boolean
        Try
            If entry <> "" Then
                dartFTP.SetDirectory(entry)
            End If
        Catch ex As Exception
            ' The change failed, so the target is not a directory. The restore below is skipped
            ' because the directory never changed.
            Return True
        End Try
        Try
            If lCurrentDirectory <> "" Then
                dartFTP.SetDirectory(lCurrentDirectory)
            End If
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> [Trigger " + gTriggerName + "][DoCheckLick] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
        Return entry = ""
    End Function
    Private Sub InvalidList(ByVal ln As String)
        Try
            ' Logged as a warning; whether it is written follows the runtime AutoLog setting.
            ' Errors inside the logging call are ignored.
            LogMessage("Some non-UNIX or non-DOS listing were encountered. " + vbNewLine + "Here are some of the lines that failed: " + vbNewLine & vbNewLine & ln, LogMessageEnum.eWarning, gSettingsTriggersRuntime.Rows(0)("AutoLog"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Close gets a 1-second timeout. If it fails, Abort drops the connection. Dispose always runs,
    ''' so FTPconnect must create a new client before the next use.
    ''' </summary>
    Private Sub FTPdisconnect()
        Try
            dartFTP.Timeout = 1000
            dartFTP.Close()
        Catch ex As Exception
            dartFTP.Abort()
        Finally
            dartFTP.Dispose()
        End Try
    End Sub

#End Region
#Region "SFTP"

    ''' <summary>
    ''' Creates a new SFTP client and key store, sets the runtime license and attaches the event
    ''' handlers. It must run before every SFTPconnect because SFTPDisconnect disposes both objects.
    ''' </summary>
    Friend Sub sFTPinit()
        Try
            sFTPclient = New TElSimpleSFTPClient
            sFTPclient.RuntimeLicense = ReadSerial("SecureBlackbox")
            KeyStorage = New TElSSHMemoryKeyStorage
            sFTPclient.KeyStorage = KeyStorage
            AddHandler sFTPclient.MessageLoop, AddressOf sFTPclient_MessageLoop
            AddHandler sFTPclient.OnAuthenticationFailed, AddressOf sFTPclient_OnAuthenticationFailed
            AddHandler sFTPclient.OnAuthenticationSuccess, AddressOf sFTPclient_OnAuthenticationSuccess
            AddHandler sFTPclient.OnCloseConnection, AddressOf sFTPclient_OnCloseConnection
            AddHandler sFTPclient.OnError, AddressOf sFTPclient_OnError
            AddHandler sFTPclient.OnKeyValidate, AddressOf sFTPclient_OnKeyValidate
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> ERROR in SFTPinit: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets up the SFTP client's socket, block sizes, protocol versions, algorithm masks and
    ''' authentication from the parameter array, then opens the connection. mainRoot is set from
    ''' Data(5), and the function returns False after any failure.
    ''' </summary>
    Private Function SFTPconnect(ByVal Data() As String) As Boolean
        Try
            'Get rid of old empty algs
            If Data(33) = "" Then
                Data(33) = "11111100000000000000000"
            Else
                If Data(33).Length <> 23 Then Data(33) = "11111100000000000000000"
            End If
            If Data(34) = "" Then
                Data(34) = "110001110001001111110000000000000000"
            Else
                If Data(34).Length <> 36 Then Data(34) = "110001110001001111110000000000000000"
            End If
            If Data(35) = "" Then
                Data(35) = "111100011000011000"
            Else
                If Data(35).Length <> 18 Then Data(35) = "111100011000011000"
            End If
            If Data(36) = "" Then
                Data(36) = "111111110000000000000"
            Else
                If Data(36).Length <> 21 Then Data(36) = "111111110000000000000"
            End If


            ' Set the clients socket properties
            sFTPclient.UseInternalSocket = True
            ' 6000 * 10 = 60000.
            sFTPclient.SocketTimeout = (6000 * 10)
            ' Data(28) and Data(15) are strings such as "1" or "0", converted to Boolean.
            sFTPclient.AutoAdjustTransferBlock = Data(28)
            sFTPclient.CertAuthMode = SBSSHClient.TSBSSHCertAuthMode.atSBB
            sFTPclient.AutoAdjustCiphers = Data(15)
            sFTPclient.ThreadSafe = True

            ' Check the download and upload block size. We don't want these set to too low a value.
            sFTPclient.TreatZeroSizeAsUndefined = True
            ' Raises the download block size to at least 8192 and the upload block size to at
            ' least 32768. Larger existing values are kept.
            If sFTPclient.DownloadBlockSize < 8192 Then
                sFTPclient.DownloadBlockSize = 8192
            End If
            If sFTPclient.UploadBlockSize < 32768 Then
                sFTPclient.UploadBlockSize = 32768
            End If

            ' Versions is a bit mask: 7 is always set, and the first four characters of Data(27)
            ' add 8, 16, 32 and 64. Example: "1010" gives 7 + 8 + 32 = 47. An empty Data(27) gives
            ' 127, which is every bit. Data(27) must have at least four characters.
            If Data(27) <> "" Then
                sFTPclient.Versions = 7
                If Data(27).Substring(0, 1) = "1" Then sFTPclient.Versions += 8
                If Data(27).Substring(1, 1) = "1" Then sFTPclient.Versions += 16
                If Data(27).Substring(2, 1) = "1" Then sFTPclient.Versions += 32
                If Data(27).Substring(3, 1) = "1" Then sFTPclient.Versions += 64
            Else
                sFTPclient.Versions = 127
            End If

            ' Closes and disposes an active client before it is reconfigured.
            If sFTPclient.Active Then SFTPDisconnect()

            sFTPclient.SoftwareName = gInfo.Company & "_" & gInfo.LicenseHive
            sFTPclient.Username = Data(2)
            sFTPclient.Password = Data(3)

            sFTPclient.Address = Data(1)
            sFTPclient.Port = Integer.Parse(Data(4))
            sFTPclient.ASCIIMode = True

            'if the key negotiation algorithms list is not specified by administrator, then use the defaults
            If Data(33) <> "" Then
                For i As Int16 = 0 To 23
                    sFTPclient.KexAlgorithms(i) = False
                Next
                For i As Integer = 0 To Data(33).Length - 1
                    If Data(33).Substring(i, 1) = "1" Then
                        sFTPclient.KexAlgorithms(Int16.Parse(KEXlist(i).Split(":"c)(1))) = True
                    End If
                Next
            End If

            'if the encryption algorithms list is not specified by administrator, then use the defaults
            If Data(34) <> "" Then
                For i As Int16 = 0 To 36
                    sFTPclient.EncryptionAlgorithms(i) = False
                Next
                For i As Integer = 0 To Data(34).Length - 1
                    If Data(34).Substring(i, 1) = "1" Then
                        sFTPclient.EncryptionAlgorithms(Int16.Parse(ENClist(i).Split(":"c)(1))) = True
                    End If
                Next
            End If

            'if the MAC algorithms list is not specified by administrator, then use the defaults
            If Data(35) <> "" Then
                For i As Int16 = 0 To 20
                    sFTPclient.MacAlgorithms(i) = False
                Next
                For i As Integer = 0 To Data(35).Length - 1
                    If Data(35).Substring(i, 1) = "1" Then
                        sFTPclient.MacAlgorithms(Int16.Parse(MAClist(i).Split(":"c)(1))) = True
                    End If
                Next
            End If

            'if the public key algorithms list is not specified by administrator, then use the defaults
            If Data(36) <> "" Then
                For i As Int16 = 0 To 38
                    sFTPclient.PublicKeyAlgorithms(i) = False
                Next
                For i As Integer = 0 To Data(36).Length - 1
                    If Data(36).Substring(i, 1) = "1" Then
                        sFTPclient.PublicKeyAlgorithms(Int16.Parse(PKlist(i).Split(":"c)(1))) = True
                    End If
                Next
            End If

            'Clear the keystore 
            KeyStorage.Clear()

            'Check if the private key is present and load it
            Dim pKey As New TElSSHKey()
            Dim lPubkeyFlag = False
            ' Public key authentication is used only when Data(24) is "PUBLICKEY", the key file in
            ' Data(25) exists and it loads with the passphrase in Data(26). In every other case
            ' bit 2 is cleared from AuthenticationTypes.
            If (Data(24) = "PUBLICKEY") Then
                If (FileExists(Data(25))) Then
                    ' A result of 0 means the key loaded. Any other code is logged together with
                    ' the file path.
                    Dim lResult As Integer = pKey.LoadPrivateKey(Data(25), Data(26))
                    If lResult = 0 Then
                        KeyStorage.Add(pKey)
                        'public key authentication
                        sFTPclient.AuthenticationTypes = sFTPclient.AuthenticationTypes Or 2
                        lPubkeyFlag = True
                    Else
                        LogMessage(">>> ERROR: Private key file could not be loaded due to error " & lResult.ToString, LogMessageEnum.eError, True)
                        LogMessage(">>> ERROR: Private key file: " & Data(25), LogMessageEnum.eError, True)
                    End If
                End If
            End If
            If Not lPubkeyFlag Then
                sFTPclient.AuthenticationTypes = sFTPclient.AuthenticationTypes And (Not 2)
            End If

            ' On a failed Open the exception is logged, the server's software name is logged if it
            ' sent one, and the client is closed before returning False.
            Try
                sFTPclient.Open()
            Catch ex As Exception
                If ex.Message.Trim() <> "" Then
                    If GlobalError = LogMessageEnum.eError Then
                        LogMessage(">>> ERROR: Connection failed due to exception: " & ex.Message, LogMessageEnum.eError, True)
                    End If
                End If
                If sFTPclient.ServerSoftwareName.Length > 0 Then
                    LogMessage("Server software identified itself as: " & sFTPclient.ServerSoftwareName, LogMessageEnum.eError, True)
                End If
                Try
                    sFTPclient.Close(True)
                Catch
                End Try
                Return False
            End Try

            ' Resolves Data(5) on the server; this absolute path is stored as mainRoot and written
            ' to each record.
            mainRoot = sFTPclient.RequestAbsolutePath(Data(5))

            'Login complete, ready to work!
            Return True
        Catch ex As Exception
            If ex.Message.Trim() <> "" Then
                If GlobalError = LogMessageEnum.eError Then
                    LogMessage(">>> ERROR in SFTPconnect: " & ex.Message, LogMessageEnum.eError, True)
                End If
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the session only if it is active, and always disposes the client and the key store.
    ''' After this, sFTPinit must run again before the next connect.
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
    ''' Lists currentDir into myList. When Subdir is "1" it repeats passes over the collection,
    ''' listing each directory entry not yet read, until a pass finds none. Returns False as soon as
    ''' a listing fails.
    ''' </summary>
    Private Function SFTPRetrieveFilelist(ByVal Subdir As String, ByRef myList As Collection) As Boolean
        Try
            If Not SFTPGetListing(currentDir, myList) Then
                Return False
            End If

            '8.1.2 12/10/09: New code to catch referenced directories as this caused data to be skipped
            '8.2.0 5/10/11:  New code to correctly handle subdirectories
            If Subdir = "1" Then
                If myList.Count > 0 Then
                    Dim testFlag As Boolean = True
                    While testFlag
                        testFlag = False

                        For Each lFile As clsFileInfo In myList
                            If lFile.isDirectory And Not lFile.isRead Then
                                lFile.isRead = True
                                testFlag = True

                                'Change current folder and get the Subdir listing
                                currentDir = sFTPclient.RequestAbsolutePath(lFile.Directory + "/" & lFile.FileName)
                                If Not SFTPGetListing(currentDir, myList) Then
                                    Return False
                                End If
                            End If
                        Next
                    End While
                End If
            End If

            Return True
        Catch ex As Exception
            If GlobalError = LogMessageEnum.eError Then
                LogMessage(">>> ERROR in SFTPRetrieveFileList: " & ex.Message, LogMessageEnum.eError, True)
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resolves strDir to an absolute path, lists it, sorts directories before files by ordinal
    ''' name, and adds every directory plus each file whose name matches lSearchPattern. Returns
    ''' False when the client is inactive or the listing fails.
    ''' </summary>
    Private Function SFTPGetListing(ByVal strDir As String, ByRef myList As Collection) As Boolean
        ' The start directory is restored first, so when the call below throws, currentDir is set
        ' to strDir as given.
        currentDir = orgCurrentDir

        If Not sFTPclient.Active Then
            Return False
        End If

        ' Call the method to receive the listing
        Try
            'If we stepped up a level, use the Global variable
            '  to set the current Source directory
            currentDir = sFTPclient.RequestAbsolutePath(strDir)
        Catch ex As Exception
            currentDir = strDir
        End Try
        Try
            Dim dirlist As New ArrayList()
            Dim fi As TElSftpFileInfo
            sFTPclient.ListDirectory(currentDir, dirlist)
            Dim fileinfocomparer As New FileInfoComparer()
            dirlist.Sort(fileinfocomparer)
            For i As Int32 = 0 To dirlist.Count - 1
                fi = New TElSftpFileInfo()
                ' Copies each entry into a new object before reading its attributes.
                DirectCast(dirlist(i), TElSftpFileInfo).CopyTo(fi)

                If fi.Name <> "." And fi.Name <> ".." Then
                    Dim myFileInfo As New clsFileInfo
                    myFileInfo.FileName = fi.Name
                    myFileInfo.isDirectory = fi.Attributes.Directory
                    ' Timestamp and size are read only for files; directory entries keep their
                    ' defaults.
                    If Not myFileInfo.isDirectory Then
                        myFileInfo.Timestamp = fi.Attributes.MTime
                        myFileInfo.Filesize = fi.Attributes.Size
                    End If
                    ' A symbolic link is marked as a folder link when its attributes say
                    ' directory, and as a file link otherwise.
                    If fi.Attributes.FileType = TSBSftpFileType.ftSymblink Then
                        If myFileInfo.isDirectory Then
                            myFileInfo.isFolderLink = True
                        Else
                            myFileInfo.isLink = True
                        End If
                    End If
                    myFileInfo.Directory = currentDir
                    If currentDir <> lRootPath AndAlso currentDir.Contains(lRootPath) Then
                        ' Unlike the FTP path, separators are trimmed after removing the root.
                        ' Example: root "/in" and current "/in/a/b" give "/a/b", which becomes
                        ' "a/b".
                        myFileInfo.Subdir = currentDir.Substring(lRootPath.Length, currentDir.Length - lRootPath.Length).TrimStart("/"c, "\"c)
                    End If
                    ' Directories are always kept so the recursive walk can enter them. Files must
                    ' match the regular expression.
                    If myFileInfo.isDirectory Or (Not myFileInfo.isDirectory And Regex.IsMatch(myFileInfo.FileName, lSearchPattern)) Then
                        myList.Add(myFileInfo, "K" & (myFileInfo.Directory + myFileInfo.FileName).GetHashCode.ToString)
                    End If
                End If

            Next
        Catch ex As Exception
            If ex.Message.Trim() <> "" Then
                If GlobalError = LogMessageEnum.eError Then
                    LogMessage(">>> ERROR: Failed to retrieve file list: " & ex.Message, LogMessageEnum.eError, True)
                End If
            End If
            Return False
        End Try

        Return True
    End Function

    ' This is used to sort a dir listing into names in Alphabetical order
    Private Class FileInfoComparer
        Implements IComparer

        ''' <summary>
        ''' Directories sort before files. Inside each group names are compared by ordinal character
        ''' codes, so "B" comes before "a". Example: directory "b" against file "a" returns -1. If
        ''' either object cannot be cast, the result is 0.
        ''' </summary>
        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Try
                Dim fi1 As TElSftpFileInfo = DirectCast(x, TElSftpFileInfo)
                Dim fi2 As TElSftpFileInfo = DirectCast(y, TElSftpFileInfo)

                If (fi1.Attributes.Directory = fi2.Attributes.Directory) Then
                    Return String.Compare(fi1.Name, fi2.Name, StringComparison.Ordinal)
                Else
                    If fi1.Attributes.Directory Then
                        Return -1
                    Else
                        Return 1
                    End If
                End If
            Catch
                Return 0
            End Try
        End Function
    End Class
#End Region

    Friend Sub SetUserVar(ByVal Dummy1 As String, ByVal Dummy2 As String)

    End Sub

End Module
