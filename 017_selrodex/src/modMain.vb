''' <summary>
''' Runs a syslog receiver that forwards each incoming packet as a SyslogEntry to a private message
''' queue named after the product short name, labelled with the sender's host name. StartServer
''' fixes the order of work. It sets the encryption separators, creates gInfo, and reads the log
''' folder from the shared ini, decrypting it and upgrading an old layout first. It then opens a
''' fresh queue, reads the listening port, starts the IPWorks Syslog component and polls gRunning.
''' When other code clears gRunning, the component stops, the queue is deleted and gStopped is set.
''' Log writes to the path built in StartServer, so anything logged before that path exists is
''' silently lost.
''' </summary>
Module modMain

    Public gInfo As ProductInfo
    Friend gRunning As Boolean
    Friend gStopped As Boolean = False
    ''' <summary>
    ''' This hidden form is passed to the Syslog component as InvokeThrough and is disposed once the
    ''' poll loop ends.
    ''' </summary>
    Dim formSyslog As New Form
    Dim mySyslog As nsoftware.IPWorks.Syslog
    Dim mQueue As Messaging.MessageQueue

    ''' <summary>
    ''' This default port is replaced by SYSLOGDAEMONPORT from the CONFIGURATION section in
    ''' ConfigurationLoad. It is kept as text and only parsed when the component is configured.
    ''' </summary>
    Dim syslogPort As String = "601"
    Dim gConfiguration As New clsConfiguration
    ''' <summary>
    ''' This stays empty until StartServer builds it. Log calls made before then fail inside Log's
    ''' own Try and write nothing.
    ''' </summary>
    Dim gLogfile As String = ""

    ''' <summary>
    ''' Copies the packet fields into a SyslogEntry, turning the numeric codes into text, and posts
    ''' it to the queue with the host name as the message label. A send failure is logged and the
    ''' packet is dropped.
    ''' </summary>
    Private Sub mySyslog_OnPacketIn(ByVal sender As Object, ByVal e As nsoftware.IPWorks.SyslogPacketInEventArgs)
        Try
            Dim iSyslogEntry As New SyslogEntry With _
            {                        .source = e.SourceAddress _
            , .hostname = e.Hostname _
            , .message = e.Message _
            , .facility = e.Facility _
            , .facilitycode = e.FacilityCode.ToString _
            , .severity = e.Severity _
            , .severitycode = e.SeverityCode.ToString _
            , .timestamp = e.Timestamp _
            }

            mQueue.Send(iSyslogEntry, e.Hostname)

        Catch ex As Exception
            Log(">>> ERROR in Syslog_OnPacketIn: " & ex.Message, LogMessageEnum.eError)
        End Try
    End Sub

    ''' <summary>
    ''' Component errors are only logged, and the daemon keeps running.
    ''' </summary>
    Private Sub mySyslog_OnError(ByVal sender As Object, ByVal e As nsoftware.IPWorks.SyslogErrorEventArgs)
        Log(">>> ERROR in Syslog trigger: " & e.Description, LogMessageEnum.eError)
    End Sub

    Sub Main()
        StartServer()
    End Sub

    Friend Sub StartServer()

        Try

            ' This is called first, before any config file is read or rewritten with the
            ' MASTER_SEP values.
            modEncryption.SET_MASTER_SEPARATORS()

            gInfo = New ProductInfo()

            ' The first pass over the shared ini only extracts the log folder, so gLogfile can be
            ' built before anything else is logged.
            LoadConfiguration(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)

            ' For example, a Logdir of D:\Logs and a ServiceName of svc give
            ' D:\Logs\svcsyslog.log. No separator is added before syslog.
            gLogfile = gConfiguration.Logdir & "\" & gInfo.ServiceName & "syslog.log"

            ' If the queue cannot be opened, the Else branch ends the process without starting the
            ' listener.
            If OpenMessageQueue() Then

                ' This second pass over the same file only picks up the listening port.
                ConfigurationLoad(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)

                mySyslog = New nsoftware.IPWorks.Syslog()
                With mySyslog
                    .Config("GuiAvailable=False")
                    ' The remote host is set to the limited broadcast address. Nothing in this
                    ' module sends through the component; it only receives packets.
                    .RemoteHost = "255.255.255.255"
                    ' A non-numeric port throws here, and the outer handler logs the message and
                    ' ends the process.
                    .RemotePort = Integer.Parse(syslogPort)
                    .InvokeThrough = formSyslog
                    AddHandler .OnPacketIn, AddressOf mySyslog_OnPacketIn
                    AddHandler .OnError, AddressOf mySyslog_OnError
                    ' Listening starts only after both handlers are attached.
                    .Active = True
                    gRunning = True
                End With

                Log("Syslog Daemon started (port:" & syslogPort & ")")

                ' This loop keeps Main alive. Every 50 ms it rechecks the flag that other code
                ' clears to ask for shutdown.
                Do While gRunning
                    Threading.Thread.Sleep(50)
                Loop

                mySyslog.Active = False
                formSyslog.Dispose()

                ' Deleting the queue discards any entries a consumer has not yet read.
                If Messaging.MessageQueue.Exists(".\Private$\" & gInfo.ProductNameShort & ".syslog") Then Messaging.MessageQueue.Delete(".\Private$\" & gInfo.ProductNameShort & ".syslog")

                ' This tells whoever cleared gRunning that shutdown has finished.
                gStopped = True

            Else
                gRunning = False
                gStopped = True
                End
            End If

        Catch ex As Exception

            ' Any failure during startup or the run, such as a bad port, is logged and then the
            ' process ends.
            Log(ex.Message)

            End

        End Try


    End Sub

    ''' <summary>
    ''' Decrypts the ini into a temp file and copies only LOGDIRECTORY from the CONFIGURATION
    ''' section into gConfiguration.Logdir. All errors are swallowed, which leaves the default
    ''' Logging folder under the startup path.
    ''' </summary>
    Friend Sub LoadConfiguration(inifile As String)

        Dim strTempFile As String = IO.Path.GetTempFileName()

        Try

            ' The upgrade runs first, so the text decrypted below is already in the version 2
            ' layout.
            CheckUpdateConfiguration(inifile)

            System.IO.File.WriteAllText(strTempFile, GetDecrypted(inifile), System.Text.Encoding.Default)

            Using reader As New System.IO.StreamReader(strTempFile, System.Text.Encoding.Default)

                While Not reader.EndOfStream

                    Dim strLine As String = reader.ReadLine()

                    If strLine.StartsWith("[CONFIGURATION]") Then

                        While Not reader.EndOfStream

                            strLine = reader.ReadLine()

                            ' A new section header ends the search inside CONFIGURATION, and the
                            ' outer loop then keeps looking for another CONFIGURATION header.
                            If strLine.StartsWith("[") Then Exit While

                            ' The key is everything before the last equals sign and is compared
                            ' case-insensitively. For example, LogDirectory=D:\Logs sets Logdir to
                            ' D:\Logs.
                            If System.Text.RegularExpressions.Regex.Replace(strLine, "(.+)=(.*)", "$1").ToUpper() = "LOGDIRECTORY" Then
                                gConfiguration.Logdir = System.Text.RegularExpressions.Regex.Replace(strLine, "(.+)=(.*)", "$2")
                                Exit While
                            End If

                        End While

                    End If

                End While

            End Using


        Catch ex As Exception

        Finally
            ' The decrypted copy is removed whether or not parsing succeeded.
            If IO.File.Exists(strTempFile) Then IO.File.Delete(strTempFile)

        End Try

    End Sub

    ''' <summary>
    ''' Decides whether an existing ini needs the version 2 upgrade. An existing file starts as
    ''' version 1. The first line beginning with ; CFGV then supplies the one character after CFGV,
    ''' so ; CFGV2 gives 2 and no upgrade happens. A missing file or empty decrypted text does
    ''' nothing, and errors are ignored.
    ''' </summary>
    Private Sub CheckUpdateConfiguration(iniFilename As String)

        Try
            Dim CFGVersion As String = ""

            If IO.File.Exists(iniFilename) Then

                CFGVersion = "1" ' existing file, upgrade to V2

                Dim sContent As String = GetDecrypted(iniFilename)

                If sContent <> "" Then

                    For Each line As String In Split(sContent, vbCrLf, -1, CompareMethod.Text)
                        If line.StartsWith("; CFGV") Then
                            CFGVersion = System.Text.RegularExpressions.Regex.Replace(line, ".*;.*CFGV(.).*", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            Exit For
                        End If

                    Next

                    If CFGVersion = "1" Then
                        UpdateConfigToV2(iniFilename, sContent)
                    End If

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the old separator tokens with the current MASTER_SEP values and prepends a header
    ''' that starts with a lone semicolon and carries the CFGV2 marker. It then writes the result as
    ''' plain text. The leading semicolon makes isEncrypted treat the file as unencrypted, and the
    ''' marker stops CheckUpdateConfiguration from upgrading it again. Errors are swallowed.
    ''' </summary>
    Private Sub UpdateConfigToV2(strFilename As String, strContent As String)
        Try
            strContent = Replace(strContent, ")L(", MASTER_SEP_1, , , CompareMethod.Binary)
            strContent = Replace(strContent, "]~[", MASTER_SEP_2, , , CompareMethod.Binary)
            strContent = Replace(strContent, ")~(", MASTER_SEP_3, , , CompareMethod.Binary)
            strContent = Replace(strContent, "]|[", MASTER_SEP_5, , , CompareMethod.Binary)
            strContent = Replace(strContent, "}|{", MASTER_SEP_6, , , CompareMethod.Binary)
            strContent = Replace(strContent, "]:[", MASTER_SEP_7, , , CompareMethod.Binary)
            strContent = Replace(strContent, "}#{", MASTER_SEP_8, , , CompareMethod.Binary)
            strContent = Replace(strContent, "}-{", MASTER_SEP_9, , , CompareMethod.Binary)
            strContent = Replace(strContent, "]@[", MASTER_SEP_A, , , CompareMethod.Binary)

            strContent = ";" & vbCrLf &
                "; CFGV2 " & Now.ToString() & vbCrLf &
                ";" & vbCrLf &
                "; ATTENTION: do not change this file manually!" & vbCrLf &
                ";" & vbCrLf &
                "" & strContent

            IO.File.WriteAllText(strFilename, strContent, System.Text.Encoding.Default)

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Deletes any existing queue at that path and creates a new one, so every start begins with an
    ''' empty queue. If either step throws, it logs the error and returns False.
    ''' </summary>
    Private Function OpenMessageQueue() As Boolean

        Try

            If Messaging.MessageQueue.Exists(".\Private$\" & gInfo.ProductNameShort & ".syslog") Then Messaging.MessageQueue.Delete(".\Private$\" & gInfo.ProductNameShort & ".syslog")

            mQueue = Messaging.MessageQueue.Create(".\Private$\" & gInfo.ProductNameShort & ".syslog")

            Return True

        Catch ex As Exception
            Log(">>> ERROR in OpenMessageQueue: " & ex.Message, LogMessageEnum.eError)
            Return False
        End Try

    End Function

    Friend Enum LogMessageEnum
        eNormal = 0
        eWarning = 1
        eError = 2
    End Enum

    ''' <summary>
    ''' Opens the file, appends one line and closes it on every call. An error line looks like
    ''' [dd-MM-yyyy HH:mm:ss.fff][2][SYS] text. Any write failure is swallowed.
    ''' </summary>
    Friend Sub Log(txt As String, Optional lType As LogMessageEnum = LogMessageEnum.eNormal)
        Try
            Dim lStringType As String = ""

            Using oWriter As New System.IO.StreamWriter(gLogfile, True, System.Text.Encoding.Default)

                Select Case lType
                    Case LogMessageEnum.eNormal : lStringType = "0"
                    Case LogMessageEnum.eWarning : lStringType = "1"
                    Case LogMessageEnum.eError : lStringType = "2"
                End Select

                oWriter.WriteLine("[" & DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" & "[" & lStringType & "]" & "[SYS] " & txt)
            End Using

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A file counts as plain text only when its first line is exactly one semicolon, and any other
    ''' first line counts as encrypted. A missing or unreadable file reports False, so GetDecrypted
    ''' then tries to read it as plain text.
    ''' </summary>
    Private Function isEncrypted(strFilename As String) As Boolean

        Try
            Using iStream As New System.IO.StreamReader(strFilename, System.Text.Encoding.Default)
                With iStream

                    If .ReadLine = ";" Then
                        .Close()
                        Return False
                    End If

                    .Close()
                    Return True
                End With
            End Using

        Catch ex As Exception
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Builds the key used to decrypt config files. It is the baseboard serial (the last one if WMI
    ''' returns several) followed by the upper-cased machine name, or the machine name alone if the
    ''' WMI query throws. Changing either the board or the machine name changes this key.
    ''' </summary>
    Friend Function GetMachineID() As String
        Try
            Dim bSn As String = String.Empty
            Dim query As New System.Management.SelectQuery("Win32_BaseBoard")
            Dim search As Management.ManagementObjectSearcher = New System.Management.ManagementObjectSearcher(query)
            For Each info As Management.ManagementObject In search.Get()
                bSn = info("SerialNumber").ToString()
            Next
            Return bSn & Environment.MachineName.ToUpper
        Catch ex As Exception
            GetMachineID = Environment.MachineName.ToUpper
        End Try
    End Function

    ''' <summary>
    ''' For an encrypted file, tries newDecrypt and then DecryptString128Bit with the machine key,
    ''' and accepts a result only when it starts with a semicolon. If neither result does, the raw
    ''' file text is returned unchanged. Plain files are read directly. Errors are logged and give
    ''' an empty string.
    ''' </summary>
    Private Function GetDecrypted(strFilename As String) As String

        Try

            If isEncrypted(strFilename) Then

                Dim sBuffer As String = ""

                Using oReader As New IO.StreamReader(strFilename, System.Text.Encoding.Default)

                    With oReader
                        sBuffer = .ReadToEnd
                        .Close()
                    End With

                End Using

                Dim strDecrypted As String = newDecrypt(sBuffer, GetMachineID)

                If strDecrypted.Substring(0, 1) <> ";" Then
                    strDecrypted = DecryptString128Bit(sBuffer, GetMachineID)
                End If

                If strDecrypted.Substring(0, 1) = ";" Then
                    Return strDecrypted
                Else : Return sBuffer
                End If

            Else
                Return System.IO.File.ReadAllText(strFilename, System.Text.Encoding.Default)
            End If

        Catch ex As Exception
            Log(">>> ERROR in GetDecrypted:" & ex.Message, LogMessageEnum.eError)

        End Try


        Return ""
    End Function

    Private Class clsConfiguration
        ''' <summary>
        ''' This default is used when the ini has no LOGDIRECTORY entry or cannot be read.
        ''' </summary>
        Friend Logdir As String = Application.StartupPath & "\Logging"
    End Class

    ''' <summary>
    ''' Makes a second pass over the ini, tracking the current section, and copies only
    ''' SYSLOGDAEMONPORT under CONFIGURATION into syslogPort. Lines before the first header are
    ''' skipped because a Nothing section compares equal to an empty string. Lines starting with an
    ''' apostrophe, a semicolon or a space are treated as comments. A missing file returns early,
    ''' and Finally still removes the unused temp file.
    ''' </summary>
    Friend Sub ConfigurationLoad(strConfigFile As String)

        Dim strTempFile As String = IO.Path.GetTempFileName()

        Try
            Dim strLine As String
            Dim strSection As String = Nothing
            Dim strTagName As String = Nothing
            Dim strTagValue As String = Nothing

            If Not IO.File.Exists(strConfigFile) Then Return

            System.IO.File.WriteAllText(strTempFile, GetDecrypted(strConfigFile), System.Text.Encoding.Default)

            Using reader As New System.IO.StreamReader(strTempFile, System.Text.Encoding.Default)

                Do While reader.Peek <> -1

                    strLine = reader.ReadLine()

                    If System.Text.RegularExpressions.Regex.IsMatch(strLine, "^\[") Then
                        ' A header such as [CONFIGURATION] becomes CONFIGURATION. A header without
                        ' its closing bracket is kept whole, bracket included, so it matches no
                        ' known section.
                        strSection = System.Text.RegularExpressions.Regex.Replace(strLine, "^\[(.+)\]$", "$1")
                    Else
                        If strSection <> "" Then
                            If Not System.Text.RegularExpressions.Regex.IsMatch(strLine, "^'|^;|^ ") Then

                                ' The key is the text before the first equals sign, upper-cased.
                                ' For example, SyslogDaemonPort=514 gives the key SYSLOGDAEMONPORT
                                ' and the value 514.
                                strTagName = System.Text.RegularExpressions.Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper()
                                strTagValue = System.Text.RegularExpressions.Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")


                                If strSection = "CONFIGURATION" Then

                                    If strTagName = "SYSLOGDAEMONPORT" Then syslogPort = strTagValue

                                End If

                            End If
                        End If
                    End If
                Loop

                reader.Close()

            End Using

        Catch ex As Exception
            Log(">>> ERROR in ConfigurationLoad: " & ex.Message, LogMessageEnum.eError)
        Finally
            ' The decrypted copy is removed on every path out of the method.
            If IO.File.Exists(strTempFile) Then IO.File.Delete(strTempFile)
        End Try

    End Sub

End Module
