' Runs FTP jobs (upload, download, rename and lists of raw commands) over one module-level
' Dart.Ftp connection, steered by a positional string array Data() whose slots hold the host,
' credentials, paths and option flags. Each Friend Retry* routine resets the shared module state
' through FTPinit and then calls its Run* worker up to Data(13)+1 times, stopping at the first
' True result. Every worker sets the trace options, calls FTPconnect, does its job, and then
' closes with a short timeout, falling back to Abort and always disposing. Downloads list the
' remote tree through RetrieveFilelist and ProcessList into keyed Collections. They can relist
' after a wait to skip files that are still changing, and they pass each file to GetFile. Fields
' such as lCurrentDirectory, lRemoteDirectory and lRootPath carry the working directory between
' these steps, so the order of DoCwd, listing and path building matters.
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Dart.Ftp

Module modFTPcommon
    ''' <summary>
    ''' Download candidates keyed by "K" plus the hash code of Directory &amp; FileName; ProcessList
    ''' adds to it and RunFTPdownload walks it in insertion order. Adding a second entry with an
    ''' existing key raises an error.
    ''' </summary>
    Private lFileList As New Collection
    ''' <summary>
    ''' Second listing, taken after the stable-time wait; RunFTPdownload looks entries up here by
    ''' the same key to compare size and modification time with lFileList.
    ''' </summary>
    Private lStableList As New Collection
    ''' <summary>
    ''' Counts files GetFile actually downloaded whose listed size was known (not -1); skipped files
    ''' and files of unknown size are not counted.
    ''' </summary>
    Private lFileCounter As Integer = 0
    Private lCheckStableTime As Boolean = False
    ''' <summary>
    ''' Stable wait in seconds, from Data(32); RunFTPdownload sleeps lStableTime * 1000
    ''' milliseconds, so "10" waits ten seconds.
    ''' </summary>
    Private lStableTime As Integer = 0
    ''' <summary>
    ''' Remote working directory as last read back from the server. ProcessList stamps it into each
    ''' entry's Directory, so DoCwd must update it before every listing.
    ''' </summary>
    Private lCurrentDirectory As String = ""
    ''' <summary>
    ''' Directory the job started from. GetSubdir measures KeepDir subfolders relative to it, and
    ''' GetFile compares entry directories against it.
    ''' </summary>
    Private lRemoteDirectory As String = ""
    ''' <summary>
    ''' Regular expression, not a wildcard, tested against file and link names in ProcessList; an
    ''' empty pattern matches every name, and an invalid one makes the listing step fail.
    ''' </summary>
    Private lSearchPattern As String
    ''' <summary>
    ''' Server directory right after login for a download; RemoveDirectory refuses to delete this
    ''' path. FTPinit does not reset it.
    ''' </summary>
    Private mainRoot As String = ""

    ''' <summary>
    ''' Read only when FTPconnect builds the connection, so each Run* routine sets it from Data(19)
    ''' before calling FTPconnect; FTPinit turns it off before every attempt.
    ''' </summary>
    Private lTrace As Boolean = False
    Private lTraceLogfile As String = ""


    ''' <summary>
    ''' Root path from Data: the remote target for uploads and the remote source for downloads.
    ''' After a successful DoCwd it is replaced by the resolved directory, or "/" when that is
    ''' empty.
    ''' </summary>
    Private lRootPath As String = ""
    Friend lCertificateInfo As String = ""
    ''' <summary>
    ''' Severity for failures inside an attempt: the Retry* routines set it to warning while retries
    ''' remain and to error for the final attempt, so only the last failure is reported as an error.
    ''' </summary>
    Private GlobalError As LogMessageEnum = LogMessageEnum.eError

    ''' <summary>
    ''' 512 * 1024 = 524288 bytes, applied to both the send and receive buffers of each new session.
    ''' </summary>
    Private _FTP_BUFFERSIZE_ As Integer = 524288 ' 512k buffer

    ''' <summary>
    ''' Clears per-attempt state so directories, lists, counters and trace settings from one attempt
    ''' do not carry into the next. mainRoot and GlobalError are left as they are.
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
            lRootPath = ""
            lCertificateInfo = ""

            lFileList = New Collection
            lStableList = New Collection

        Catch ex As Exception
            ' Exceptions with an empty or blank message are not logged.
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in FTPinit:" & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Declared WithEvents so dartFTP_Error is wired to whichever instance is current; FTPconnect
    ''' replaces it with a new Ftp object on every attempt.
    ''' </summary>
    Private WithEvents dartFTP As Ftp
    ''' <summary>
    ''' Logs errors that the library raises through its Error event rather than by throwing; a
    ''' failure while logging is ignored.
    ''' </summary>
    Private Sub dartFTP_Error(sender As Object, e As Dart.Ftp.ErrorEventArgs) Handles dartFTP.Error
        Try
            LogMessage(">>> ERROR in FTP: " & e.GetException.Message, LogMessageEnum.eError, True)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The connection and both delegates are kept so DisableLogEvents can remove exactly the
    ''' handlers FTPconnect attached.
    ''' </summary>
    Private _Connection As TcpBase
    Private _LogEventHandler As EventHandler(Of DataEventArgs)
    Private _StateEventHandler As EventHandler

    ''' <summary>
    ''' Called when a trace write fails, so a bad log path stops further write attempts on this
    ''' connection instead of failing on every protocol line.
    ''' </summary>
    Private Sub DisableLogEvents()
        lTrace = False
        RemoveHandler _Connection.Log, _LogEventHandler
        RemoveHandler _Connection.StateChanged, _StateEventHandler
    End Sub
    ''' <summary>
    ''' Appends each control-channel line to the trace file, prefixed with date and time and an
    ''' arrow: &lt;--- for server replies and ---&gt; for commands sent.
    ''' </summary>
    Private Sub LogHandler(ByVal obj As Object, ByVal e As DataEventArgs)
        Try
            Dim str As String
            If e.Data.Direction = DataDirection.Received Then
                str = "[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] <--- "
            Else
                str = "[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] ---> "
            End If
            Dim dataText As String = e.Data.ToString
            ' Outgoing PASS commands are rewritten before writing, so the trace never holds the
            ' password. The test ignores case, so "pass xyz" is masked as well.
            If e.Data.Direction <> DataDirection.Received AndAlso dataText IsNot Nothing AndAlso dataText.StartsWith("PASS ", StringComparison.OrdinalIgnoreCase) Then
                dataText = "PASS ********" & vbCrLf
            End If
            str += dataText
            ' The file is opened in append mode and closed again for each line, so nothing
            ' buffered is lost if the job ends abruptly.
            Using oWriter As New StreamWriter(lTraceLogfile, True)
                oWriter.Write(str)
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in LogHandler: " & ex.Message, LogMessageEnum.eError, True)
            DisableLogEvents()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the [DEBUG] lines that the stable-time comparison produces. Unlike the event
    ''' handlers, a failure here only logs and leaves tracing on.
    ''' </summary>
    Private Sub Log2Trace(ByVal strMessage As String)
        Try
            Using oWriter As New StreamWriter(lTraceLogfile, True)
                oWriter.Write("[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "][DEBUG] " & strMessage & vbNewLine)
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in Log2Trace: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
    ''' <summary>
    ''' Records every connection state change in the trace file, reading the state from the current
    ''' dartFTP instance.
    ''' </summary>
    Private Sub StateHandler(ByVal obj As Object, ByVal e As System.EventArgs)
        Try
            Using oWriter As New StreamWriter(lTraceLogfile, True)
                oWriter.WriteLine("[" & Now.ToShortDateString & " " & Now.TimeOfDay.ToString & "] [StateChange] " & dartFTP.Connection.State.ToString)
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in StateHandler: " & ex.Message, LogMessageEnum.eError, True)
            DisableLogEvents()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a fresh Ftp object from Data, connects, authenticates and negotiates UTF-8, and
    ''' returns True only when the session is ready. Failures during connect or login close the
    ''' session and log at GlobalError severity. On success, outside secure mode, lCurrentDirectory
    ''' holds the login directory.
    ''' </summary>
    Friend Function FTPconnect(ByVal Data() As String, ByVal DataOrg() As String) As Boolean
        Try
            dartFTP = New Ftp
            Dim strHostName As String = ""
            Dim strHostIP As String = ""
            With dartFTP
                ' Data(12) is in seconds; for example "30" gives 30000. Text that is not a number
                ' throws here and the outer handler returns False.
                .Timeout = Integer.Parse(Data(12)) * 1000

                ' Handlers are attached only if the caller set lTrace and lTraceLogfile
                ' beforehand; the Run* routines do that just before calling here.
                If lTrace Then
                    _LogEventHandler = AddressOf LogHandler
                    _StateEventHandler = AddressOf StateHandler
                    _Connection = .Connection
                    AddHandler _Connection.Log, _LogEventHandler
                    AddHandler _Connection.StateChanged, _StateEventHandler
                    LogMessage(" • tracelog is enabled: " & lTraceLogfile, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                End If

                ' Configure
                If Not Regex.IsMatch(Data(1), "\b\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}\b") Then
                    LogMessage(" • resolving host [" & Data(1) & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                    ' Name resolution only supplies the host name and address for the log message;
                    ' the endpoint below is still built from Data(1) itself. The IPv4 test only
                    ' needs four dotted number groups somewhere in the text. An empty address list
                    ' throws, which ends the connect with False.
                    Dim strHostEntry = Net.Dns.GetHostEntry(Data(1))
                    strHostIP = strHostEntry.AddressList(0).ToString
                    strHostName = strHostEntry.HostName
                Else
                    strHostName = Data(1)
                    strHostIP = Data(1)
                End If
                With .Session
                    .AsciiExtensions.Enabled = False
                    .ProgressSize = Integer.MaxValue
                    .ReceiveBufferSize = _FTP_BUFFERSIZE_
                    .SendBufferSize = _FTP_BUFFERSIZE_
                    ' InterNetwork limits the endpoint to IPv4; Data(4) is the port number.
                    .RemoteEndPoint = New Dart.Ftp.IPEndPoint(Data(1), Net.Sockets.AddressFamily.InterNetwork, Integer.Parse(Data(4)))

                    ' Data(29) is multiplied by 1024; for example "100" gives 102400.
                    .MaxRate = Integer.Parse(Data(29)) * 1024
                    ' Data(35) is consulted only when Data(15) is "1"; any other Data(15) value
                    ' selects active mode without a log line.
                    If Data(15) = "1" Then ' passive mode
                        If Data(35) = "1" Then ' secure-passive
                            .ConnectType = DataConnectType.SecurePassive
                            LogMessage(" • connection type: secure-passive", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        Else
                            .ConnectType = DataConnectType.Passive
                            LogMessage(" • connection type: passive", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        End If
                    Else
                        .ConnectType = DataConnectType.Active
                    End If

                    .Username = Data(2)
                    .Password = Data(3)
                    ' A label not listed here leaves Proxy.Type unchanged, and the proxy endpoint
                    ' and credentials are set only when the resulting type is not None.
                    Select Case Data(24)
                        Case "None"
                            .Proxy.Type = ProxyType.None
                        Case "Socks V4"
                            .Proxy.Type = ProxyType.SocksV4
                        Case "Socks V5"
                            .Proxy.Type = ProxyType.SocksV5
                        Case "SITE Hostname"
                            .Proxy.Type = ProxyType.FtpSiteHostname
                        Case "USER"
                            .Proxy.Type = ProxyType.FtpUser
                        Case "OPEN"
                            .Proxy.Type = ProxyType.FtpOpen
                        Case "HTTP Connect"
                            .Proxy.Type = ProxyType.HttpConnect
                    End Select
                    If .Proxy.Type <> ProxyType.None Then
                        .Proxy.RemoteEndPoint = New Dart.Ftp.IPEndPoint(Data(25), Integer.Parse(Data(26)))
                        .Proxy.Username = Data(27)
                        .Proxy.Password = Data(28)
                    End If
                    ' Encryption of both the control and data channels is switched off here;
                    ' Data(35) only chooses the data connection type.
                    .Security.EncryptControl = EncryptControl.False
                    .Security.EncryptData = False

                End With

                If strHostName = strHostIP Then
                    LogMessage(" • connecting to " & strHostName & "...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                Else
                    LogMessage(" • connecting to " & strHostName & " [" & strHostIP & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                End If

                ' Connect and print out the banner.
                Try
                    ' Connect opens the control channel. Authenticate sends the login and returns
                    ' the server replies, and each reply's text is logged, banner included.
                    .Connect()
                    For Each r As Response In .Authenticate()
                        LogMessage(r.Text, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                    Next
                    ' Set when the server answers the first OPTS UTF8 ON with a non-success code,
                    ' so that the request is repeated once below.
                    Dim resetUTF8 As Boolean = False

                    Try
                        ' UTF8 STATUS
                        If .Features.Utf8Encoding Then
                            ' Codes above 299 mean the server did not accept the request. Any
                            ' exception in this first block, including one from GetEncoding, is
                            ' swallowed so that it does not fail the connection.
                            If .Send("OPTS UTF8 ON").Code > 299 Then
                                resetUTF8 = True
                            End If
                            ' Data(45) names the text encoding for the session; when empty, UTF-8
                            ' is used.
                            If Data(45) <> "" Then
                                .Encoding = GetEncoding(Data(45), "")
                                LogMessage(" • encoding set to [" & Data(45) & "]", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            Else
                                .Encoding = System.Text.Encoding.UTF8
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    ' The second OPTS UTF8 ON is sent only after a refusal and its reply is not
                    ' checked; the encoding is then set the same way as above.
                    If .Features.Utf8Encoding Then
                        If resetUTF8 Then
                            .Send("OPTS UTF8 ON")
                            If Data(45) <> "" Then
                                .Encoding = GetEncoding(Data(45), "")
                            Else
                                .Encoding = System.Text.Encoding.UTF8
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' A session that connected but then failed is closed before False is returned;
                    ' the calling Run* routine still runs its own close sequence.
                    If .Connected Then
                        .Close()
                    End If
                    LogMessage(">>> ERROR in FTPconnect: " & ex.Message, GlobalError, True)
                    Return False
                End Try
                ' In secure mode (Data(36) = "1") the login directory is not queried, so
                ' lCurrentDirectory keeps what the caller set. Otherwise one trailing slash is
                ' trimmed, for example "/home/u/" becomes "/home/u" and "/" becomes "", which
                ' later path building treats as no prefix.
                If Data(36) <> "1" Then
                    lCurrentDirectory = .GetDirectory
                    If lCurrentDirectory.EndsWith("/") Or lCurrentDirectory.EndsWith("\") Then
                        lCurrentDirectory = lCurrentDirectory.Substring(0, lCurrentDirectory.Length - 1)
                    End If
                Else
                    LogMessage(" • secure mode is ON", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                End If
            End With
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in FTPconnect: " & ex.Message, GlobalError, True)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Upload entry point. Data(13) is the retry count; each attempt starts from FTPinit and stops
    ''' at the first True returned by RunFTPupload.
    ''' </summary>
    Friend Sub RetryFTPupload(ByVal Data() As String, ByVal DataOrg() As String)
        Try
            'Connect,logon,set dir
            LogMessage("-- Uploading to [" & Data(1) & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            GlobalError = LogMessageEnum.eError
            ' Any Data(13) text other than "0" makes failures warnings. With "2" there are
            ' attempts 1 to 3, and only attempt 3 logs at error level. With "0" a single attempt
            ' runs at error level. A negative value also gives a single attempt, but it stays at
            ' warning level. Text that is not a number throws in Integer.Parse and is logged by
            ' the outer handler.
            If Data(13) <> "0" Then GlobalError = LogMessageEnum.eWarning
            If Integer.Parse(Data(13)) < 1 Then
                'only 1 attempt
                FTPinit()
                RunFTPupload(Data, DataOrg)
            Else
                For i As Integer = 1 To Integer.Parse(Data(13)) + 1
                    If i > 1 Then
                        LogMessage("-- retry " & (i - 1).ToString & "/" & Data(13) & "...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        ' Only retries reset gError; the first attempt leaves it as the caller had
                        ' it.
                        gError = False
                    End If
                    If i = (Integer.Parse(Data(13)) + 1) Then GlobalError = LogMessageEnum.eError
                    FTPinit()
                    ' The loop runs Data(13)+1 times at most and stops at the first True.
                    If RunFTPupload(Data, DataOrg) Then Exit For
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Retry" & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#Region "FTP RENAME"
    ''' <summary>
    ''' Connects, optionally sends one pre-command, renames Data(5) to Data(6) on the server and
    ''' disconnects. A failed connect jumps to label 6, and any exception falls through to it from
    ''' the Catch. Label 6 closes and returns False, which makes RetryFTPrename try again.
    ''' </summary>
    Private Function RunFTPrename(ByVal Data() As String, ByVal DataOrg() As String) As Boolean
        Try
            If Data(19) = "1" Then
                lTrace = True
            End If
            lTraceLogfile = Data(30)

            If FTPconnect(Data, DataOrg) Then
                ' execute pre-command
                If Data(44) <> "" Then
                    Try
                        ' The Data(44) pre-command goes out as raw text. If it fails, the error is
                        ' logged and the job continues anyway.
                        Dim rs2 As Response = dartFTP.Send(Data(44))
                        Dim str As String = " • pre-command [" & Data(44) & "] executed"
                        If rs2.Text <> "" Then str += ", response is : " & rs2.Text
                        LogMessage(str, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                    Catch ex As Exception
                        LogMessage(">>> ERROR: command [" & Data(44) & "] could not be executed: " & ex.Message, GlobalError, True)
                    End Try
                End If
                LogMessage(" • renaming [" & Data(5) & "] to [" & Data(6) & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                ' A server refusal surfaces as an exception, so the attempt ends through the Catch
                ' and label 6 with False.
                dartFTP.Rename(Data(5), Data(6))
                LogMessage(" • renamed [" & Data(5) & "] to [" & Data(6) & "]", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Else
                GoTo 6
            End If
            'Disconnect from remote server
            ' Disconnect from FTP-server
            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Try
                ' The one-second timeout bounds the wait for the server's answer while closing. If
                ' Close throws, Abort drops the connection, and Dispose runs in every case.
                dartFTP.Timeout = 1000
                dartFTP.Close()
            Catch ex As Exception
                dartFTP.Abort()
            Finally
                dartFTP.Dispose()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, GlobalError, True)
        End Try
6:
        ' Close sequence for the failure path. It is the same as the normal disconnect but without
        ' the log lines, and it returns False.
        Try
            dartFTP.Timeout = 1000
            dartFTP.Close()
        Catch ex As Exception
            dartFTP.Abort()
        Finally
            dartFTP.Dispose()
        End Try
        Return False

    End Function
#End Region

#Region "FTP UPLOAD"
    ''' <summary>
    ''' Uploads one local file (Data(5)) or, with Data(16) = "1", a set of files, and can upload
    ''' under a temporary name and rename it afterwards. Remote names are built from
    ''' lCurrentDirectory after FTPconnect and DoCwd have settled it. Failures jump to label 6,
    ''' which closes and returns False for the retry loop. Returns True once the transfer and the
    ''' disconnect have run.
    ''' </summary>
    Private Function RunFTPupload(ByVal Data() As String, ByVal DataOrg() As String) As Boolean
        Dim objLocalFile As IO.FileInfo = Nothing
        Dim strToPut As String
        Dim strToPutRename As String
        Dim strToPutRandomRename As String
        Try
            strToPut = ""
            strToPutRename = ""
            strToPutRandomRename = ""

            Dim resTransferTime As Long
            Dim bMultiUpload As Boolean = False
            Dim resSpeed As String = ""

            ' lCurrentDirectory starts as Data(6) with its trailing slash trimmed. FTPconnect
            ' replaces it with the login directory unless secure mode is on, so in secure mode the
            ' remote paths below are built from Data(6) directly.
            lRootPath = Data(6)
            lCurrentDirectory = lRootPath
            If lCurrentDirectory.EndsWith("/") Or lCurrentDirectory.EndsWith("\") Then
                lCurrentDirectory = lCurrentDirectory.Substring(0, lCurrentDirectory.Length - 1)
            End If

            If Data(19) = "1" Then
                lTrace = True
            End If
            lTraceLogfile = Data(30)

            ' Trace settings must already be set at this point, because FTPconnect decides whether
            ' to attach the log handlers.
            If FTPconnect(Data, DataOrg) Then
                ' execute pre-command
                If Data(44) <> "" Then
                    Try
                        Dim rs2 As Response = dartFTP.Send(Data(44))
                        Dim str As String = " • pre-command [" & Data(44) & "] executed"
                        If rs2.Text <> "" Then str += ", response is : " & rs2.Text
                        LogMessage(str, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                    Catch ex As Exception
                        LogMessage(">>> ERROR: command [" & Data(44) & "] could not be executed: " & ex.Message, GlobalError, True)
                    End Try
                End If
                ' CreateDirectoryTree
                If Data(36) = "1" OrElse Data(7) <> "1" OrElse lRootPath = "" OrElse CreateDirectoryTree(lRootPath) Then

                    ' CreateDirectoryTree ran only if secure mode is off, Data(7) is "1" and a
                    ' root is given; if it returned False the job jumped to label 6. Multi-file
                    ' mode clears Data(7), Data(37), Data(39) and Data(8) in the caller's own
                    ' array, so later retries that reuse it also skip tree creation, temporary
                    ' names and renaming.
                    If Data(16) = "1" Then
                        bMultiUpload = True
                        Data(7) = "0"
                        Data(37) = "0"
                        Data(39) = "0"
                        Data(8) = ""
                    Else
                        ' FileInfo of the single source file, used only for the size log and the
                        ' speed figure; in multi-file mode it stays Nothing.
                        objLocalFile = New IO.FileInfo(Data(5))
                    End If

                    ' changeWorkingDirectory
                    If Not (lRootPath <> "" And Data(36) <> "1" And Data(16) <> "1") OrElse DoCwd(lRootPath) Then
                        ' lRootPath now holds the resolved server directory, with "" mapped to
                        ' "/".
                        lRootPath = lCurrentDirectory
                        If lRootPath = "" Then lRootPath = "/"
                        If Data(36) <> "1" And Data(16) <> "1" Then LogMessage(" • working directory is " & lCurrentDirectory, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        ' now upload the files
                        If Data(8) <> "" And Data(37) = "1" Then LogMessage(" • file will be renamed after upload", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        If Data(39) = "1" Then LogMessage(" • using random temporary filename", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        If objLocalFile IsNot Nothing Then
                            ' Sizes are logged in whole kilobytes, for example 5000 bytes shows as
                            ' 4 kb; files under 1024 bytes get no size line.
                            If Int(objLocalFile.Length / 1024) > 0 Then LogMessage(" • filesize is " & Int(objLocalFile.Length / 1024).ToString & " kb", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        End If
                        ' The upload directory is remembered in lRemoteDirectory as well.
                        lRemoteDirectory = lCurrentDirectory
                        If lCurrentDirectory <> "" Then
                            ' Only the file name of the local path is kept. For example
                            ' lCurrentDirectory "/in" and Data(5) "C:\out\a.txt" give "/in/a.txt".
                            strToPut = lCurrentDirectory & "/" & Path.GetFileName(Data(5))
                        Else
                            strToPut = Path.GetFileName(Data(5))
                        End If
                        If Data(16) = "1" Then
                            ' In multi-file mode the remote target is the whole Data(6) path
                            ' rather than a file name.
                            strToPut = Data(6)
                        End If
                        ' fehler bei / im dateinamen 
                        strToPut = Replace(strToPut, "//", "/")

                        ' Data(8) is the final remote name, placed in the same directory as the
                        ' upload.
                        If Data(8) <> "" Then
                            If lCurrentDirectory <> "" Then
                                strToPutRename = lCurrentDirectory & "/" & Data(8)
                            Else
                                strToPutRename = Data(8)
                            End If

                            ' fehler bei / im dateinamen 
                            strToPutRename = Replace(strToPutRename, "//", "/")
                        End If
                        ' A fixed temporary name from Data(38) is used unless Data(39) = "1",
                        ' which asks for a generated 20-character .tmp name instead. The Replace
                        ' that follows turns a double slash into one, for example "//x.tmp"
                        ' becomes "/x.tmp" when the directory is "/".
                        If Data(38) <> "" And Data(39) <> "1" Then
                            ' fehler bei rename random file
                            If lCurrentDirectory <> "" Then
                                strToPutRandomRename = lCurrentDirectory & "/" & Data(38)
                            Else
                                strToPutRandomRename = Data(38)
                            End If
                            ' fehler bei / im dateinamen 
                            strToPutRandomRename = Replace(strToPutRandomRename, "//", "/")
                        ElseIf Data(39) = "1" Then
                            If lCurrentDirectory <> "" Then
                                strToPutRandomRename = lCurrentDirectory & "/" & RandomFilename()
                            Else
                                strToPutRandomRename = RandomFilename()
                            End If
                            ' fehler bei / im dateinamen 
                            strToPutRandomRename = Replace(strToPutRandomRename, "//", "/")

                        End If
                        ' When a temporary name exists, the log shows it, because that is where
                        ' the bytes are written first.
                        If strToPutRandomRename <> "" Then
                            LogMessage(" • uploading [" & Data(5) & "] to [" & strToPutRandomRename & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        Else
                            LogMessage(" • uploading [" & Data(5) & "] to [" & strToPut & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        End If
                        Try
                            ' Data(14) selects the transfer type; unknown labels fall back to
                            ' binary image mode.
                            Select Case Data(14)
                                Case "Ascii"
                                    dartFTP.SetType(FileType.Netascii)
                                Case "Image"
                                    dartFTP.SetType(FileType.Image)
                                Case "EBCDIC"
                                    dartFTP.SetType(FileType.Ebcdic)
                                Case Else
                                    dartFTP.SetType(FileType.Image)
                            End Select

                        Catch ex As Exception
                            ' In secure mode a failed SetType is ignored and the upload continues;
                            ' otherwise the attempt ends at label 6.
                            If Data(36) <> "1" Then
                                GoTo 6
                            End If
                        End Try

                        Dim d1 As DateTime = Date.Now
                        ' With a final name in Data(8), the file is written to the temporary name
                        ' (or to strToPut when there is none) and then renamed to Data(8). The
                        ' exception is no temporary name with Data(37) not "1", where the file is
                        ' written straight to the final name. Without Data(8), a temporary name is
                        ' renamed to strToPut, and otherwise the file is sent directly. Data(40) =
                        ' "1" passes SkipSame to each Put. Data(40) = "0" deletes the existing
                        ' target before each rename. Any other value does neither.
                        If Data(8) <> "" Then
                            ' RENAME
                            If Data(37) = "1" Then
                                ' RANDOM FILENAME
                                If strToPutRandomRename <> "" Then
                                    'PUT
                                    If Data(40) = "1" Then
                                        dartFTP.Put(Data(5), strToPutRandomRename, Dart.Ftp.Synchronize.SkipSame)
                                    Else
                                        dartFTP.Put(Data(5), strToPutRandomRename)
                                    End If
                                    If Data(40) = "0" Then
                                        ' delete file before renaming (OVERWRITE SWITCH)
                                        Try
                                            ' The existing target is deleted before the rename,
                                            ' and its reply is logged only when the delete
                                            ' succeeds. A failed delete, for example when no such
                                            ' file exists, is ignored.
                                            Dim resp As Response = dartFTP.Delete(strToPutRename)
                                            LogMessage(" • file exists, " & resp.ToString, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                        Catch ex As Exception

                                        End Try
                                    End If
                                    LogMessage(" • renaming [" & strToPutRandomRename & "] to [" & strToPutRename & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                    ' Writing under another name first and renaming afterwards
                                    ' means the final name appears on the server only after the
                                    ' transfer has finished.
                                    dartFTP.Rename(strToPutRandomRename, strToPutRename)
                                Else
                                    ' NO RANDOM FILENAME
                                    'PUT
                                    If Data(40) = "1" Then
                                        dartFTP.Put(Data(5), strToPut, Dart.Ftp.Synchronize.SkipSame)
                                    Else
                                        dartFTP.Put(Data(5), strToPut)
                                    End If
                                    If Data(40) = "0" Then
                                        ' delete file before renaming (OVERWRITE SWITCH)
                                        Try
                                            Dim resp As Response = dartFTP.Delete(strToPutRename)
                                            LogMessage(" • file exists, " & resp.ToString, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                        Catch ex As Exception

                                        End Try
                                    End If
                                    LogMessage(" • renaming [" & strToPut & "] to [" & strToPutRename & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                    dartFTP.Rename(strToPut, strToPutRename)
                                End If
                            Else
                                'RANDOM FILENAME
                                If strToPutRandomRename <> "" Then
                                    'PUT
                                    If Data(40) = "1" Then
                                        dartFTP.Put(Data(5), strToPutRandomRename, Dart.Ftp.Synchronize.SkipSame)
                                    Else
                                        dartFTP.Put(Data(5), strToPutRandomRename)
                                    End If
                                    If Data(40) = "0" Then
                                        ' delete file before renaming (OVERWRITE SWITCH)
                                        Try
                                            Dim resp As Response = dartFTP.Delete(strToPutRename)
                                            LogMessage(" • file exists, " & resp.ToString, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                        Catch ex As Exception

                                        End Try
                                    End If
                                    LogMessage(" • renaming [" & strToPutRandomRename & "] to [" & strToPutRename & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                    dartFTP.Rename(strToPutRandomRename, strToPutRename)
                                Else
                                    ' PUT NORMAL
                                    ' NO RANDOM FILENAME
                                    If Data(40) = "1" Then
                                        ' No temporary name is involved here, so the data is
                                        ' written directly under the final name from Data(8).
                                        dartFTP.Put(Data(5), strToPutRename, Dart.Ftp.Synchronize.SkipSame)
                                    Else
                                        dartFTP.Put(Data(5), strToPutRename)
                                    End If
                                End If
                            End If
                        Else
                            ' NO RENAME
                            If strToPutRandomRename <> "" Then
                                'PUT
                                If Data(40) = "1" Then
                                    dartFTP.Put(Data(5), strToPutRandomRename, Dart.Ftp.Synchronize.SkipSame)
                                Else
                                    dartFTP.Put(Data(5), strToPutRandomRename)
                                End If
                                If Data(40) = "0" Then
                                    ' delete file before renaming (OVERWRITE SWITCH)
                                    Try
                                        Dim resp As Response = dartFTP.Delete(strToPut)
                                        LogMessage(" • file exists, " & resp.ToString, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                    Catch ex As Exception

                                    End Try
                                End If
                                LogMessage(" • renaming [" & strToPutRandomRename & "] to [" & strToPut & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                ' Without Data(8), the temporary file is renamed to the plain
                                ' target built from the local file name.
                                dartFTP.Rename(strToPutRandomRename, strToPut)
                            Else
                                ' NO RANDOM FILENAME
                                ' NO RENAME
                                ' PUT IT
                                If bMultiUpload Then
                                    ' Multi-file mode reaches this branch because Data(8),
                                    ' Data(37) and Data(39) were cleared earlier, which leaves
                                    ' strToPutRandomRename empty.
                                    LogMessage(" • multi-file upload", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                    ' multi-file-upload
                                    Dim lResCopy = New List(Of CopyResult)()

                                    ' 1. get list of files to upload 
                                    Dim Entries As New List(Of FileSystemInfo)
                                    ' Data(41) is the local search pattern and Data(42) = "1"
                                    ' includes subfolders. GetFileSystemInfos returns folders as
                                    ' well as files.
                                    Dim SearchOption As SearchOption = IO.SearchOption.TopDirectoryOnly
                                    If Data(42) = "1" Then SearchOption = IO.SearchOption.AllDirectories
                                    For Each stFsi As FileSystemInfo In New DirectoryInfo(Data(5)).GetFileSystemInfos(Data(41), SearchOption)
                                        Entries.Add(stFsi)
                                    Next

                                    ' 2. upload files
                                    If Data(40) = "1" Then
                                        ' Data(5) is passed as the local base and Data(6) as the
                                        ' remote base for the collected entries. The call returns
                                        ' one CopyResult per transferred item, and each is logged
                                        ' below.
                                        lResCopy = dartFTP.Put(Entries, Data(5), Data(6), Dart.Ftp.Synchronize.SkipSame)
                                    Else
                                        lResCopy = dartFTP.Put(Entries, Data(5), Data(6))
                                    End If
                                    For Each stCopyResult As CopyResult In lResCopy
                                        Dim resSpeed2 As String = ""
                                        Try
                                            resSpeed2 = stCopyResult.Length.ToString & " bytes"
                                            ' Sizes of 1024 bytes or more are shown in kilobytes
                                            ' to two decimals, for example 1536 bytes shows as
                                            ' "1.5kb". Smaller sizes stay in bytes.
                                            If Int(stCopyResult.Length / 1024) > 0 Then resSpeed2 = Math.Round(stCopyResult.Length / 1024, 2, MidpointRounding.AwayFromZero).ToString & "kb"
                                        Catch ex As Exception

                                        End Try
                                        If resSpeed2 <> "" Then
                                            LogMessage(" • " & stCopyResult.LocalPath & " (" & resSpeed2 & ") successfully uploaded", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))

                                        Else
                                            LogMessage(" • " & stCopyResult.LocalPath & " successfully uploaded", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                        End If
                                    Next

                                Else
                                    ' Plain single-file upload under the local file's name in the
                                    ' working directory.
                                    dartFTP.Put(Data(5), strToPut)
                                End If
                            End If
                        End If

                        ' DateDiff counts whole seconds, so a transfer shorter than one second
                        ' yields 0 and no speed figure.
                        resTransferTime = DateDiff(DateInterval.Second, d1, Date.Now)
                        resSpeed = ""
                        If Not objLocalFile Is Nothing Then
                            If resTransferTime > 0 Then
                                ' Speed is local size divided by seconds and 1024. For example
                                ' 10485760 bytes in 8 seconds gives 1280 kbps. A result that
                                ' rounds to "0" is dropped. Multi-file uploads never get a figure,
                                ' because objLocalFile is Nothing.
                                resSpeed = Math.Round(objLocalFile.Length / resTransferTime / 1024, 2, MidpointRounding.AwayFromZero).ToString
                                If resSpeed = "0" Then
                                    resSpeed = ""
                                Else
                                    resSpeed = " " & resSpeed & " kbps"
                                End If
                            Else
                                resSpeed = ""
                            End If
                        End If

                        ' Multi-file uploads already logged each file above; single uploads report
                        ' the final remote name, which is the Data(8) target when renaming was
                        ' requested.
                        If bMultiUpload = False Then
                            If Data(8) <> "" Then
                                LogMessage(" • uploaded [" & strToPutRename & "]" & resSpeed, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            Else
                                LogMessage(" • uploaded [" & strToPut & "]" & resSpeed, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            End If
                        End If
                    Else
                        ' Reached when the working directory could not be entered.
                        GoTo 6
                    End If
                Else
                    ' Reached when CreateDirectoryTree returned False.
                    GoTo 6
                End If
            Else
                ' Reached when FTPconnect returned False.
                GoTo 6
            End If

            'Disconnect from remote server
            ' Disconnect from FTP-server
            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Try
                dartFTP.Timeout = 1000
                dartFTP.Close()
            Catch ex As Exception
                dartFTP.Abort()
            Finally
                dartFTP.Dispose()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, GlobalError, True)
        End Try
6:
        Try
            dartFTP.Timeout = 1000
            dartFTP.Close()
        Catch ex As Exception
            dartFTP.Abort()
        Finally
            dartFTP.Dispose()
        End Try
        Return False
    End Function
#End Region

    ''' <summary>
    ''' Builds a 20-character name from a 62-character pool (26 lowercase letters, the same 26 in
    ''' uppercase, 10 digits) and appends ".tmp". r.Next(1, 63) yields 1 to 62, and subtracting 1
    ''' gives a valid index from 0 to 61.
    ''' </summary>
    Private Function RandomFilename() As String
        Try
            RandomFilename = ""
            Dim lowChar As String = "abcdefghijklmnopqrstuvwxyz"
            Dim uppChar As String = "0123456789"
            Dim sourceString = ""
            sourceString += lowChar
            sourceString += lowChar.ToUpper
            sourceString += uppChar
            Dim r As New Random
            For i As Integer = 1 To 20
                RandomFilename += sourceString.Substring(r.Next(1, sourceString.Length + 1) - 1, 1)
            Next
            RandomFilename += ".tmp"
        Catch ex As Exception
            LogMessage(">>> ERROR in RandomFilename: " & ex.Message, LogMessageEnum.eError, True)
            ' On any error the result is "", which the upload code treats as no temporary name.
            RandomFilename = ""
        End Try
    End Function
#Region "Directory Functions"
    ''' <summary>
    ''' Walks the path one segment at a time from the current server directory, entering each
    ''' segment and creating it when entering fails, then returns to the starting directory.
    ''' Backslashes become slashes and empty segments are skipped. For example "/a//b" is walked as
    ''' "a" then "b", relative to the current directory.
    ''' </summary>
    Private Function CreateDirectoryTree(ByVal strDirectory As String) As Boolean
        Try
            Dim resetDirectory As String = dartFTP.GetDirectory()
            strDirectory = strDirectory.Replace("\", "/")
            Dim dirs As String() = strDirectory.Split(New Char() {"/"c})

            Dim i As Integer
            For i = 0 To (dirs.Length - 1)
                If dirs(i) <> "" Then
                    Try
                        ' A failed change of directory is taken to mean the segment does not exist
                        ' yet, so creation is attempted next.
                        dartFTP.SetDirectory(dirs(i))
                    Catch ex As Exception
                        Try
                            dartFTP.CreateDirectory(dirs(i))
                            dartFTP.SetDirectory(dirs(i))
                            LogMessage(" • created directory [" & dirs(i) & "]", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        Catch exx As Exception
                            LogMessage(">>> ERROR creating directory [" & dirs(i) & "] " & exx.Message, GlobalError, True)
                            ' A segment that can neither be entered nor created stops the walk
                            ' with False, and the server stays in the last directory reached.
                            Return False
                        End Try
                    End Try
                End If
            Next
            ' Restoring the starting directory matters because the later DoCwd in RunFTPupload
            ' receives the full root path.
            If resetDirectory <> "" Then
                dartFTP.SetDirectory(resetDirectory)
            End If
        Catch
        End Try
        ' An exception outside the per-segment handling, such as a failed GetDirectory, is
        ' swallowed and the function still returns True.
        Return True
    End Function
    Private Function DoCheckRestart() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Changes the server directory and reads the resulting path back into lCurrentDirectory, so
    ''' later path building and ProcessList use the server's own form of the path. An empty argument
    ''' falls back to lRootPath; if both are empty nothing changes and True is returned. Failures
    ''' are logged at GlobalError severity and return False.
    ''' </summary>
    Private Function DoCwd(ByVal strDirectory As String) As Boolean
        Try
            If strDirectory = "" Then strDirectory = lRootPath
            If strDirectory <> "" Then
                dartFTP.SetDirectory(strDirectory)
                lCurrentDirectory = dartFTP.GetDirectory()
            End If
            Return True
        Catch ex As Exception
            LogMessage(ex.Message, GlobalError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes a remote directory after a download only when a listing of its tree is empty. Empty
    ''' paths and mainRoot are never touched, and every error is ignored.
    ''' </summary>
    Private Sub RemoveDirectory(ByVal strDirectory As String)
        Try
            If strDirectory = "" Then Exit Sub
            If strDirectory = mainRoot Then Exit Sub
            ' The tree listing with an empty pattern decides emptiness, so a directory that still
            ' holds any file or subfolder is kept.
            Dim l As Listing = dartFTP.ListDirectoryTree(strDirectory, "", False)
            If l.Count = 0 Then
                dartFTP.DeleteDirectory(strDirectory)
                LogMessage(" • removed directory [" & strDirectory & "]", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "FTP COMMAND"

    ''' <summary>
    ''' Same retry scheme as RetryFTPupload, applied to RunFTPcommand.
    ''' </summary>
    Friend Sub RetryFTPcommand(ByVal Data() As String, ByVal DataOrg() As String)
        Try
            'Connect,logon,set dir
            LogMessage("-- Executing FTP command(s) on [" & Data(1) & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            GlobalError = LogMessageEnum.eError
            If Data(13) <> "0" Then GlobalError = LogMessageEnum.eWarning
            If Integer.Parse(Data(13)) < 1 Then
                'only 1 attempt
                FTPinit()
                RunFTPcommand(Data, DataOrg)
            Else
                For i As Integer = 1 To Integer.Parse(Data(13)) + 1
                    If i > 1 Then
                        LogMessage("-- retry " & (i - 1).ToString & "/" & Data(13) & "...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        gError = False
                    End If
                    If i = (Integer.Parse(Data(13)) + 1) Then GlobalError = LogMessageEnum.eError
                    FTPinit()
                    If RunFTPcommand(Data, DataOrg) Then Exit For
                Next
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in Retry" & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
#End Region

#Region "FTP RENAME"

    ''' <summary>
    ''' Same retry scheme as RetryFTPupload, applied to RunFTPrename.
    ''' </summary>
    Friend Sub RetryFTPrename(ByVal Data() As String, ByVal DataOrg() As String)
        Try
            'Connect,logon,set dir
            LogMessage("-- Renaming file on [" & Data(1) & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            GlobalError = LogMessageEnum.eError
            If Data(13) <> "0" Then GlobalError = LogMessageEnum.eWarning
            If Integer.Parse(Data(13)) < 1 Then
                'only 1 attempt
                FTPinit()
                RunFTPrename(Data, DataOrg)
            Else
                For i As Integer = 1 To Integer.Parse(Data(13)) + 1
                    If i > 1 Then
                        LogMessage("-- retry " & (i - 1).ToString & "/" & Data(13) & "...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        gError = False
                    End If
                    If i = (Integer.Parse(Data(13)) + 1) Then GlobalError = LogMessageEnum.eError
                    FTPinit()
                    If RunFTPrename(Data, DataOrg) Then Exit For
                Next
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in Retry" & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

#Region "FTP DOWNLOAD"

    ''' <summary>
    ''' Same retry scheme as RetryFTPupload, applied to RunFTPdownload.
    ''' </summary>
    Friend Sub RetryFTPdownload(ByVal Data() As String, ByVal DataOrg() As String)
        Try
            'Connect,logon,set dir
            LogMessage("-- Downloading from [" & Data(1) & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            GlobalError = LogMessageEnum.eError
            If Data(13) <> "0" Then GlobalError = LogMessageEnum.eWarning
            If Integer.Parse(Data(13)) < 1 Then
                'only 1 attempt
                FTPinit()
                RunFTPdownload(Data, DataOrg)
            Else
                For i As Integer = 1 To Integer.Parse(Data(13)) + 1
                    If i > 1 Then
                        LogMessage("-- retry " & (i - 1).ToString & "/" & Data(13) & "...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        gError = False
                    End If
                    If i = (Integer.Parse(Data(13)) + 1) Then GlobalError = LogMessageEnum.eError
                    FTPinit()
                    If RunFTPdownload(Data, DataOrg) Then Exit For
                Next
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in Retry" & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads matching files from the Data(5) directory. It lists them, optionally waits and
    ''' relists to leave out files whose size or time changed, and passes the stable ones to
    ''' GetFile. Label 1 disconnects and returns True, also when nothing was found or the second CWD
    ''' failed. Label 2 returns False so the retry loop runs again. The Finally block empties both
    ''' lists on every exit from the Try.
    ''' </summary>
    Private Function RunFTPdownload(ByVal Data() As String, ByVal DataOrg() As String) As Boolean
        Dim counter As Integer
        Dim ObjFileInfo As clsFileInfo
        Try
            ' Empty option slots default to "0" so the CBool call and the later "1" tests below
            ' see valid text. Data(32) gets no default, so empty text there throws in CInt and the
            ' attempt fails.
            If Data(31) = "" Then Data(31) = "0"
            If Data(35) = "" Then Data(35) = "0"
            If Data(43) = "" Then Data(43) = "0"
            counter = 0
            ObjFileInfo = New clsFileInfo

            lRootPath = Data(5)
            lSearchPattern = Data(6)
            If Data(19) = "1" Then
                lTrace = True
            End If
            lTraceLogfile = Data(30)
            ' CBool accepts numeric text here, so "0" gives False and "1" gives True.
            lCheckStableTime = CBool(Data(31))
            lStableTime = CInt(Data(32))

            lFileList = New Collection
            lStableList = New Collection

            If FTPconnect(Data, DataOrg) Then
                ' execute pre-command
                If Data(44) <> "" Then
                    Try
                        Dim rs2 As Response = dartFTP.Send(Data(44))
                        Dim str As String = " • pre-command [" & Data(44) & "] executed"
                        If rs2.Text <> "" Then str += ", response is : " & rs2.Text
                        LogMessage(str, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                    Catch ex As Exception
                        LogMessage(">>> ERROR: command [" & Data(44) & "] could not be executed: " & ex.Message, GlobalError, True)
                    End Try
                End If

                ' GetDir current working directory
                If Data(36) = "1" Then
                    LogMessage(" • secure mode is enabled, performing direct download without additional options...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                    ' Secure mode skips listing, CWD and the stability check. It downloads exactly
                    ' Data(6) from Data(5), and empty directories are never removed, because "0"
                    ' is passed for that option.
                    GetFile(New clsFileInfo() With {.Directory = Data(5), .FileName = Data(6), .isDirectory = False, .isFolderLink = False, .isLink = False}, Data(9), Data(18), Data(10), Data(14), Data(17), "0")
                Else
                    ' mainRoot is the login directory; the second listing returns here first
                    ' because the recursive listing leaves the server in the last subfolder it
                    ' visited.
                    mainRoot = dartFTP.GetDirectory
                    lCurrentDirectory = mainRoot
                    If lRootPath = "" OrElse DoCwd(lRootPath) Then
                        lRootPath = lCurrentDirectory
                        If lRootPath = "" Then lRootPath = "/"
                        LogMessage(" • working directory is " & lCurrentDirectory, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        ' get the files to download
                        lRemoteDirectory = lCurrentDirectory
                        ' Data(7) = "1" also lists subfolders recursively; the first listing logs
                        ' its progress and the second does not.
                        RetrieveFilelist(Data(7), lFileList, True)
                        ' The wait and the second listing happen only when the stability check is
                        ' on and the first listing found something.
                        If lCheckStableTime And lFileList.Count > 0 Then
                            ' lets sleep for some time...
                            System.Threading.Thread.Sleep(lStableTime * 1000)
                            ' get file list again and compare
                            dartFTP.SetDirectory(mainRoot)
                            lCurrentDirectory = mainRoot
                            lRootPath = Data(5)
                            If lRootPath <> "" Then
                                If Not DoCwd(lRootPath) Then
                                    ' Failing to re-enter the root ends the job through label 1,
                                    ' which counts as success with nothing downloaded.
                                    GoTo 1
                                End If
                            End If
                            lRootPath = lCurrentDirectory
                            If lRootPath = "" Then lRootPath = "/"
                            lRemoteDirectory = lCurrentDirectory
                            RetrieveFilelist(Data(7), lStableList, False) 'fills the stable list
                        End If
                        ' The count covers files and links but not directories, which are also
                        ' stored in the list.
                        If lFileList.Count > 0 Then
                            For i As Integer = 1 To lFileList.Count
                                If CType(lFileList(i), clsFileInfo).isDirectory = False Then counter += 1
                            Next
                            LogMessage(" • number of matching files found: " & counter.ToString, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        Else
                            LogMessage(" • no files found.", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            ' An empty listing is still a successful run, so no retry follows.
                            GoTo 1
                        End If
                        Dim intNotStable As Integer = 0


                        ' Data(8) = "1" tries every file. Otherwise the loop ends at the first
                        ' file for which GetFile returns True, so at most one file is fetched per
                        ' run; a skipped existing file also returns True and ends it.
                        If Data(8) = "1" Then
                            For Each ObjFileInfo In lFileList
                                If ObjFileInfo.isDirectory = False Then
                                    Dim stablestate As Boolean = True
                                    If lCheckStableTime Then
                                        ' With tracing on, the old and new size and time are
                                        ' written to the trace for each file that also appears in
                                        ' the second listing.
                                        If lTrace AndAlso lStableList.Contains("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString) Then
                                            Log2Trace("StableTimer: fileName=" & ObjFileInfo.FileName & ", oldFilesize=" & ObjFileInfo.FileSize.ToString & ", newFilesize=" & CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).FileSize.ToString)
                                            Log2Trace("StableTimer: fileName=" & ObjFileInfo.FileName & ", oldLastWrite=" & ObjFileInfo.ModificationTime & ", newLastWrite=" & CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime)
                                        End If
                                        Try
                                            ' A file is stable only if size and modification time
                                            ' are equal in both listings. For example 1000 bytes
                                            ' before the wait and 1500 bytes after means it is
                                            ' skipped. A file missing from the second listing
                                            ' makes the lookup throw, which also marks it
                                            ' unstable.
                                            If ObjFileInfo.FileSize <> CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).FileSize Or ObjFileInfo.ModificationTime <> CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime Then stablestate = False
                                        Catch ex As Exception
                                            stablestate = False
                                        End Try
                                    End If
                                    If stablestate Then
                                        GetFile(ObjFileInfo, Data(9), Data(18), Data(10), Data(14), Data(17), Data(43))
                                    Else
                                        intNotStable += 1
                                    End If
                                    ' gAbort stops the loop between files; the file already in
                                    ' progress finishes first.
                                    If gAbort Then
                                        LogMessage(" • download aborted!", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                        Exit For
                                    End If
                                End If
                            Next
                        Else
                            For Each ObjFileInfo In lFileList
                                If ObjFileInfo.isDirectory = False Then
                                    Dim stablestate As Boolean = True
                                    If lCheckStableTime Then
                                        If lTrace AndAlso lStableList.Contains("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString) Then
                                            Log2Trace("StableTimer: fileName=" & ObjFileInfo.FileName & ", oldFilesize=" & ObjFileInfo.FileSize.ToString & ", newFilesize=" & CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).FileSize.ToString)
                                            Log2Trace("StableTimer: fileName=" & ObjFileInfo.FileName & ", oldLastWrite=" & ObjFileInfo.ModificationTime & ", newLastWrite=" & CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime)
                                        End If
                                        Try
                                            If ObjFileInfo.FileSize <> CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).FileSize Or ObjFileInfo.ModificationTime <> CType(lStableList("K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString), clsFileInfo).ModificationTime Then stablestate = False
                                        Catch ex As Exception
                                            stablestate = False
                                        End Try
                                    End If
                                    If stablestate Then
                                        ' A failed download moves on to the next file; the first
                                        ' success ends the loop.
                                        If Not GetFile(ObjFileInfo, Data(9), Data(18), Data(10), Data(14), Data(17), Data(43)) Then
                                            Continue For
                                        Else
                                            Exit For
                                        End If
                                    Else
                                        ' In this mode, unstable files are logged one by one as
                                        ' warnings instead of being counted.
                                        LogMessage(" • file [" & ObjFileInfo.FileName & "] is not stable!", LogMessageEnum.eWarning, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                                    End If
                                End If
                            Next
                        End If
                        ' The count comes from GetFile, so it excludes skipped files and files
                        ' whose listed size was -1.
                        If lFileCounter = 1 Then
                            LogMessage(" • downloaded " & lFileCounter.ToString & " file", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        Else
                            LogMessage(" • downloaded " & lFileCounter.ToString & " files", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        End If
                        If lCheckStableTime AndAlso intNotStable > 0 Then
                            If intNotStable = 1 Then
                                LogMessage(" • there is 1 file not stable", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            Else
                                LogMessage(" • there are " & intNotStable.ToString & " files not stable", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            End If
                        End If
                    Else
                        ' Reached when the root directory could not be entered.
                        GoTo 2
                    End If
                End If
            Else
                ' Reached when FTPconnect returned False.
                GoTo 2
            End If
1:
            ' Normal disconnect, also reached by GoTo 1 when there was nothing to download.
            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Try
                dartFTP.Timeout = 1000
                dartFTP.Close()
            Catch ex As Exception
                dartFTP.Abort()
            Finally
                dartFTP.Dispose()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, GlobalError, True)
        Finally
            ' The lists are replaced on every exit, success or failure, so a retry never sees
            ' stale entries.
            lFileList = New Collection
            lStableList = New Collection
        End Try
2:
        ' Label 2 is reached when the connection failed, the root path could not be entered or
        ' an exception was caught. It returns False, so RetryFTPdownload makes another attempt.
        Try
            dartFTP.Timeout = 1000
            dartFTP.Close()
        Catch ex As Exception
            dartFTP.Abort()
        Finally
            dartFTP.Dispose()
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Downloads one listed entry to the local folder, optionally mirroring its remote subfolder.
    ''' It refuses local targets outside LocalDir, handles overwrite or skip, sets the transfer
    ''' type, fetches the file, and can then delete the remote file and its emptied directory.
    ''' Returns True for success and for a skipped existing file, and False after a logged error.
    ''' </summary>
    Private Function GetFile(ByVal lFile As clsFileInfo, ByVal LocalDir As String, ByVal KeepDir As String, ByVal Overwrite As String, ByVal TransferMode As String, ByVal AutoDelete As String, ByVal DeleteEmptyDir As String) As Boolean
        Dim strFromGet As String
        Dim strToGet As String
        Dim strLocalDir As String
        Try

            strFromGet = ""
            strToGet = ""
            strLocalDir = LocalDir
            Dim resTransferTime As Long
            Dim resSpeed As String = ""

            ' An entry in the root directory already ends with a separator, so no extra slash is
            ' added, for example "/" and "a.txt" give "/a.txt".
            If lFile.Directory = "/" Or lFile.Directory = "\" Then
                strFromGet = lFile.Directory & lFile.FileName
            Else
                strFromGet = lFile.Directory & "/" & lFile.FileName
            End If
            ' KeepDir = "1" recreates the subfolder below the listing root. For example root
            ' "/pub", entry directory "/pub/x/y" and LocalDir "C:\in" give "C:\in\x\y". Forward
            ' slashes are converted to backslashes.
            If KeepDir = "1" AndAlso lRemoteDirectory <> lFile.Directory Then
                If lFile.Directory = "/" Or lFile.Directory = "\" Then
                    LocalDir = Replace(strLocalDir & GetSubdir(lFile.Directory), "/", "\")
                Else
                    LocalDir = Replace(strLocalDir & "\" & GetSubdir(lFile.Directory), "/", "\")
                End If
            End If

            strToGet = LocalDir & "\" & lFile.FileName

            ' Both the target folder and the target file must resolve inside the original
            ' LocalDir, so a remote name such as "..\evil" cannot write outside it; the exception
            ' ends the call with False.
            If Not IsBelowFolder(strLocalDir, LocalDir) OrElse Not IsBelowFolder(strLocalDir, strToGet) Then
                Throw New IOException("local path [" & strToGet & "] is outside of [" & strLocalDir & "]")
            End If

            If FileExists(strToGet) Then
                Dim fi As New FileInfo(strToGet)
            ElseIf Not DirectoryExists(LocalDir) Then
                IO.Directory.CreateDirectory(LocalDir)
                LogMessage(" • created directory [" & LocalDir & "]", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            End If

            ' Any Overwrite value other than "OVERWRITE" keeps an existing local file and returns
            ' True without downloading. With "OVERWRITE" the old file is deleted before the
            ' transfer.
            If Overwrite <> "OVERWRITE" Then
                If FileExists(strToGet) Then
                    LogMessage(" • skipped file [" & strFromGet & "] - file exists and OVERWRITE=Off", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                    Return True
                End If
            Else
                If FileExists(strToGet) Then IO.File.Delete(strToGet)
            End If

            If lFile.isLink Then
                LogMessage(" • downloading linked file [" & strFromGet & "] to [" & strToGet & "] (" & CStr(lFile.FileSize) & " Bytes) ...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Else
                ' A FileSize of -1 marks an unknown size, so no byte count is logged and no speed
                ' is computed.
                If lFile.FileSize = -1 Then
                    LogMessage(" • downloading [" & strFromGet & "] to [" & strToGet & "] ...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                Else
                    LogMessage(" • downloading [" & strFromGet & "] to [" & strToGet & "] (" & CStr(lFile.FileSize) & " Bytes) ...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                End If
            End If

            'BINARY: Uses image mode (no conversions) when transferring files. This mode is the most reliable and useful for transferring data.
            'ASCII: Uses netascii mode when transferring files. This mode is appropriate when transferring text and logging on the screen when a listing is received or when an FTP command is sent, without using Send.
            'EBCDIC: Uses EBCDIC mode when transferring files. This mode is not recommended and has been kept for historical reasons.

            Select Case TransferMode
                Case "Ascii"
                    dartFTP.SetType(FileType.Netascii)
                Case "Image"
                    dartFTP.SetType(FileType.Image)
                Case "EBCDIC"
                    dartFTP.SetType(FileType.Ebcdic)
                Case Else
                    dartFTP.SetType(FileType.Image)
            End Select

            Dim d1 As DateTime = Date.Now
            ' Synchronize.None transfers the file without comparing it to the local copy first.
            dartFTP.Get(strFromGet, strToGet, Dart.Ftp.Synchronize.None)
            ' Speed is size divided by seconds and 1024. For example 2048000 bytes in 4 seconds
            ' gives 500 kBps. Transfers under one second show no figure.
            If lFile.FileSize <> -1 Then
                Dim d2 As DateTime = Date.Now
                resTransferTime = DateDiff(DateInterval.Second, d1, d2)
                If resTransferTime > 0 Then
                    resSpeed = Math.Round(lFile.FileSize / resTransferTime / 1024, 2, MidpointRounding.AwayFromZero).ToString
                Else
                    resSpeed = ""
                End If
                If resSpeed <> "0" And resSpeed <> "" Then resSpeed &= " kBps"
                ' Only files of known size are counted.
                lFileCounter = lFileCounter + 1
                If resSpeed <> "" Then resSpeed = " (" & resSpeed & ")"
            End If

            LogMessage(" • download complete" & resSpeed, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))

            ' The remote file is deleted only after a successful download; a failed delete is
            ' logged as an error but the download still counts as successful.
            If AutoDelete = "1" Then
                Try
                    dartFTP.Delete(strFromGet)
                    LogMessage(" • deleted remote file [" & strFromGet & "]", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                Catch ex As Exception
                    LogMessage(">>> ERROR deleting file [" & strFromGet & "] " & ex.Message, LogMessageEnum.eError, True)
                End Try
            End If

            ' Removes the entry's remote directory only if it is now empty; RemoveDirectory
            ' protects mainRoot.
            If DeleteEmptyDir = "1" Then RemoveDirectory(lFile.Directory)
            Return True
        Catch ex As Exception 'Error
            LogMessage(">>> ERROR in GetFile: " & ex.Message, GlobalError, True)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Compares full absolute paths with a trailing separator added to both. This means "C:\inbox"
    ''' is not treated as inside "C:\in", and "C:\in\..\x" resolves to "C:\x" and is rejected. The
    ''' comparison ignores case.
    ''' </summary>
    Private Function IsBelowFolder(ByVal strBase As String, ByVal strPath As String) As Boolean
        Dim strBaseFull As String = Path.GetFullPath(strBase & "\")
        If Not strBaseFull.EndsWith(Path.DirectorySeparatorChar) Then strBaseFull &= Path.DirectorySeparatorChar
        Dim strFull As String = Path.GetFullPath(strPath)
        If Not strFull.EndsWith(Path.DirectorySeparatorChar) Then strFull &= Path.DirectorySeparatorChar
        Return strFull.StartsWith(strBaseFull, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Returns strDir relative to lRemoteDirectory after one trailing slash is removed from each.
    ''' Examples: remote "/pub" and "/pub/a/b" give "a/b" (8 - 4 - 1 = 3 characters from the right);
    ''' remote "/" and "/a/b" give "a/b"; equal paths give "". On error it logs and returns strDir
    ''' unchanged.
    ''' </summary>
    Private Function GetSubdir(ByVal strDir As String) As String
        Try
            If Right(strDir, 1) = "\" Or Right(strDir, 1) = "/" Then
                If strDir.Length > 1 Then
                    strDir = Left(strDir, strDir.Length - 1)
                Else
                    strDir = "/"
                End If
            End If
            Dim strRemoteDir As String = lRemoteDirectory
            If Right(strRemoteDir, 1) = "\" Or Right(strRemoteDir, 1) = "/" Then
                If strRemoteDir.Length > 1 Then
                    strRemoteDir = Left(strRemoteDir, strRemoteDir.Length - 1)
                Else
                    strRemoteDir = "/"
                End If
            End If
            If strRemoteDir = "/" Then
                If strDir <> "" Then
                    If strDir <> strRemoteDir Then
                        Return Right(strDir, strDir.Length - strRemoteDir.Length)
                    Else
                        Return ""
                    End If
                Else
                    Return ""
                End If
            Else
                If strDir <> "" Then
                    If strDir <> strRemoteDir Then
                        Return Right(strDir, strDir.Length - strRemoteDir.Length - 1)
                    Else
                        Return ""
                    End If
                Else
                    Return ""
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetSubdir: " & ex.Message, GlobalError, True)
            Return strDir
        End Try
    End Function
    ''' <summary>
    ''' Lists the current server directory into myList and, with Subdir = "1", keeps descending into
    ''' directories found, which changes the server's working directory along the way. bLog controls
    ''' only the progress message.
    ''' </summary>
    Private Sub RetrieveFilelist(ByVal Subdir As String, ByRef myList As Collection, ByVal bLog As Boolean)
        Dim myListing As Dart.Ftp.Listing
        Dim IsOK As Boolean
        'Retrieve filelist from ftp root
        Try
            If bLog Then
                If lCheckStableTime Then
                    LogMessage(" • retrieving filelist (stabletime is " & lStableTime.ToString & " sec.) ...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                Else
                    LogMessage(" • retrieving filelist ...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                End If
            End If
            ' A machine listing is used when the server supports it; otherwise the full listing is
            ' used.
            If dartFTP.Features.GetMachineList Then
                myListing = dartFTP.List("", "", Dart.Ftp.ListType.Machine)
                ProcessList(myListing, myList)
            Else
                myListing = dartFTP.List("", "", Dart.Ftp.ListType.Full)
                ProcessList(myListing, myList)
            End If
            'search subdirs
            If Subdir = "1" Then
                ' Each pass marks unread directories as read, enters each one and appends its
                ' entries to the same list. Passes repeat until one finds no unread directory, so
                ' nested folders found during a pass are handled on a later pass.
                IsOK = True
                While IsOK
                    IsOK = False
                    For Each lFile As clsFileInfo In myList
                        If lFile.isDirectory And lFile.isRead = False Then
                            lFile.isRead = True
                            IsOK = True
                            ' If a subfolder cannot be entered, listing stops there and the caller
                            ' receives the entries gathered so far.
                            If DoCwd(lFile.Directory & "/" & lFile.FileName) = False Then
                                Exit Sub
                            End If
                            If dartFTP.Features.GetMachineList Then
                                myListing = dartFTP.List("", "", Dart.Ftp.ListType.Machine)
                                ProcessList(myListing, myList)
                            Else
                                myListing = dartFTP.List("", "", Dart.Ftp.ListType.Full)
                                ProcessList(myListing, myList)
                            End If
                        End If
                    Next
                End While
            End If
        Catch ex As Exception 'Error
            LogMessage(">>> ERROR in RetrieveFileList: " & ex.Message, GlobalError, True)
        End Try
    End Sub
    ''' <summary>
    ''' Converts one listing into clsFileInfo entries stamped with lCurrentDirectory. Directories
    ''' other than "." and ".." are always added so the recursive listing can descend. Files and
    ''' links are added only when their name matches lSearchPattern. Any exception, including a
    ''' duplicate key, ends the conversion with a warning and keeps the entries already added.
    ''' </summary>
    Private Sub ProcessList(ByRef myListing As Listing, ByRef myList As Collection)
        ' Step through each Ftp.ListEntry.
        Dim ObjFileInfo As clsFileInfo
        Try
            For Each entry As ListEntry In myListing
                ObjFileInfo = New clsFileInfo
                ' Entries of unknown type are passed to InvalidList when their text is not empty;
                ' other entries are converted.
                If entry.Type <> EntryType.Unknown Then
                    If entry.Type = EntryType.Directory AndAlso (entry.Name <> "." And entry.Name <> "..") Then
                        ' This entry is a directory other than the current or parent directory.
                        If lCheckStableTime Then
                            If dartFTP.Features.GetMachineList Then
                                ' Modification times are recorded only when the stability check is
                                ' on, because only that comparison reads them.
                                ObjFileInfo.ModificationTime = entry.LastWriteTime.ToString
                            Else
                                ObjFileInfo.ModificationTime = entry.TimeStamp
                            End If
                        End If
                        ObjFileInfo.FileName = entry.Name
                        ObjFileInfo.FileSize = entry.Length
                        ObjFileInfo.Timestamp = entry.TimeStamp
                        ObjFileInfo.LastWrite = entry.LastWriteTime
                        ObjFileInfo.isDirectory = True
                        ObjFileInfo.isLink = False
                        ObjFileInfo.isFolderLink = False
                        ObjFileInfo.Directory = lCurrentDirectory
                        ' The key is "K" plus the hash code of Directory & FileName, the same key
                        ' RunFTPdownload uses to find the entry in the second listing.
                        myList.Add(ObjFileInfo, "K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString)
                    End If
                    ' This test never matches a directory, so an entry is added at most once per
                    ' listing pass.
                    If entry.Name <> "." And entry.Name <> ".." And Not (entry.Type = EntryType.Directory) AndAlso Regex.IsMatch(entry.Name, lSearchPattern) Then
                        Select Case entry.Type
                            Case EntryType.Link
                                If lCheckStableTime Then
                                    ' The most exact source is chosen: the server's MDTM when
                                    ' supported, then the machine listing's write time, then the
                                    ' raw listing timestamp text.
                                    If dartFTP.Features.GetModificationTime Then
                                        ObjFileInfo.ModificationTime = dartFTP.GetModificationTime(entry.FullName).ToString
                                    ElseIf dartFTP.Features.GetMachineList Then
                                        ObjFileInfo.ModificationTime = entry.LastWriteTime.ToString
                                    Else
                                        ObjFileInfo.ModificationTime = entry.TimeStamp
                                    End If
                                End If
                                ObjFileInfo.FileName = entry.Name
                                ObjFileInfo.FileSize = entry.Length
                                ObjFileInfo.Timestamp = entry.TimeStamp
                                ObjFileInfo.LastWrite = entry.LastWriteTime
                                ObjFileInfo.Directory = lCurrentDirectory
                                ' DoCheckLink tries to enter the link's destination to tell file
                                ' links from folder links; both kinds are stored, and neither is
                                ' marked as a directory.
                                If DoCheckLink(entry.Destination) Then
                                    ' File link
                                    ObjFileInfo.isDirectory = False
                                    ObjFileInfo.isLink = True
                                    ObjFileInfo.isFolderLink = False
                                Else
                                    ' Folder link
                                    ObjFileInfo.isDirectory = False
                                    ObjFileInfo.isLink = False
                                    ObjFileInfo.isFolderLink = True
                                End If
                                myList.Add(ObjFileInfo, "K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString)
                            Case Else
                                If lCheckStableTime Then
                                    If dartFTP.Features.GetModificationTime Then
                                        ObjFileInfo.ModificationTime = dartFTP.GetModificationTime(entry.FullName).ToString
                                    ElseIf dartFTP.Features.GetMachineList Then
                                        ObjFileInfo.ModificationTime = entry.LastWriteTime.ToString
                                    Else
                                        ObjFileInfo.ModificationTime = entry.TimeStamp
                                    End If
                                End If
                                ObjFileInfo.FileName = entry.Name
                                ObjFileInfo.FileSize = entry.Length
                                ObjFileInfo.Timestamp = entry.TimeStamp
                                ObjFileInfo.LastWrite = entry.LastWriteTime
                                ObjFileInfo.isDirectory = False
                                ObjFileInfo.isLink = False
                                ObjFileInfo.isFolderLink = False
                                ObjFileInfo.Directory = lCurrentDirectory
                                myList.Add(ObjFileInfo, "K" & (ObjFileInfo.Directory & ObjFileInfo.FileName).GetHashCode.ToString)
                        End Select
                    End If
                ElseIf entry.ToString <> "" Then
                    ' Lines the library could not parse are reported as a warning rather than
                    ' failing the listing.
                    InvalidList(entry.ToString)
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> WARNING in ProcessList: " & ex.Message, LogMessageEnum.eWarning, True)
        End Try
    End Sub
    ''' <summary>
    ''' Tries to enter the destination. If that fails, or the destination is empty, it is treated as
    ''' a file (True). If it succeeds, the server returns to lCurrentDirectory and the result is
    ''' False, a folder.
    ''' </summary>
    Private Function DoCheckLink(ByVal entry As String) As Boolean
        'Return true=file, false=folder
        Try
            If Not entry = "" Then dartFTP.SetDirectory(entry)
        Catch
            Return True
        End Try
        Try
            ' Restoring the directory matters because the next listing and the path of every entry
            ' depend on the current server directory.
            If lCurrentDirectory <> "" Then dartFTP.SetDirectory(lCurrentDirectory)
        Catch ex As Exception
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in DoCheckLink: " & ex.Message, GlobalError, True)
        End Try
        Return entry = ""
    End Function

    ''' <summary>
    ''' Logs the unparsed listing line as a warning; an error while logging is ignored.
    ''' </summary>
    Private Sub InvalidList(ByVal ln As String)
        'A listing was not compatible with the LIST processor.  You may opt to call the SetListParser method and pass in
        'a delegate that is capable of parsing the listing.
        Try
            LogMessage("Some non-UNIX or non-DOS listing were encountered. " & vbNewLine & "This sample only supports UNIX and DOS listings. " & vbNewLine & vbNewLine & "Here are some of the lines that failed: " & vbNewLine & vbNewLine & ln, LogMessageEnum.eWarning, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends each command in Data(5) on one connection and logs every reply. A reply can be stored
    ''' in a variable named in DataOrg. An entry without an argument separator makes the index (1)
    ''' lookup throw, which ends the attempt with False and triggers a retry.
    ''' </summary>
    Friend Function RunFTPcommand(ByVal Data() As String, ByVal DataOrg() As String) As Boolean
        Try
            ' logging
            If Data(19) = "1" Then
                lTrace = True
            End If
            lTraceLogfile = Data(30)

            If FTPconnect(Data, DataOrg) Then
                ' Data(5) is split by MASTER_SEP_6 into entries, and each entry by MASTER_SEP_7
                ' into command, argument and target variable; empty entries are skipped.
                For j As Integer = 0 To Split(Data(5), MASTER_SEP_6, -1, CompareMethod.Text).Length - 1
                    Dim strCmdArg = Split(Data(5), MASTER_SEP_6, -1, CompareMethod.Text)(j)
                    If strCmdArg <> "" Then
                        Dim strCmd As String = Split(strCmdArg, MASTER_SEP_7, -1, CompareMethod.Text)(0)
                        Dim strArg As String = Split(strCmdArg, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                        ' The target variable name comes from DataOrg at the same entry index,
                        ' slot 2, so DataOrg(5) must have the same entry layout as Data(5).
                        Dim strReturnOrg As String = Split(Split(DataOrg(5), MASTER_SEP_6, -1, CompareMethod.Text)(j), MASTER_SEP_7, -1, CompareMethod.Text)(2)
                        Dim r As Response
                        If strArg = "" Then
                            LogMessage(" • executing command [" & strCmd & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            r = dartFTP.Send(strCmd)
                        Else
                            LogMessage(" • executing command [" & strCmd & "] modifier [" & strArg & "]...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                            ' When an argument is present it follows the command after a single
                            ' space.
                            r = dartFTP.Send(strCmd & " " & strArg)
                        End If

                        LogMessage(" • response: " & r.Text, LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
                        ' Only entries that name a target variable have their reply text saved
                        ' through Save2Variable.
                        If strReturnOrg <> "" Then
                            Save2Variable(strReturnOrg, r.Text)
                        End If
                    End If
                Next
            Else
                ' A failed connect skips the commands and returns False through label 1.
                GoTo 1
            End If
            'Disconnect from remote server
            ' Disconnect from FTP-server
            LogMessage(" • disconnecting...", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Try
                dartFTP.Timeout = 1000
                dartFTP.Close()
            Catch ex As Exception
                dartFTP.Abort()
            Finally
                dartFTP.Dispose()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0)("AutoLog"), Boolean))
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, GlobalError, True)
        End Try
1:
        Try
            dartFTP.Timeout = 1000
            dartFTP.Close()
        Catch ex As Exception
            dartFTP.Abort()
        Finally
            dartFTP.Dispose()
        End Try
        Return False

    End Function
#End Region


End Module
