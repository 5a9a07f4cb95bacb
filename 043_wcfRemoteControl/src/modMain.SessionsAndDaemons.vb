Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Partial Module modMain

    Friend gAutoLog As Boolean = True
    Friend dbAutoLog As Boolean = False
    Friend gLastAffectedRecordsCount As Integer = 0 'SQL querys: if recordset is empty/or not found

    ' Locked pools and daemons as "name" & MASTER_SEP_7 & "username" & "]#[", for "getlockeddaemons".
    Friend lockedDaemonList As String = ""

    ' Result of the last UploadFile per client, keyed "K" & remote address, read once by FileTransferStatus.
    Friend colFileTransferStatus As New Collection

    ' Mono's WCF lacks the SSL stream security (SslStreamSecurityBindingElement, SslProtocols) and the
    ' CompressionFormat setting: there the channels go without the SSL stream and its certificates, with the
    ' default compression.
    Friend gMonoWcf As Boolean = (Type.GetType("Mono.Runtime") IsNot Nothing)

    Private Const ForceDisconnect As Integer = 1
    Private Const RESOURCETYPE_DISK = &H1&

    <DllImport("mpr.dll", EntryPoint:="WNetAddConnection2A", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function WNetAddConnection2(
     ByRef lpNetResource As NETRESOURCE,
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpPassword As String,
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpUserName As String,
     dwFlags As Integer) As Integer
    End Function

    <DllImport("mpr", EntryPoint:="WNetCancelConnection2A", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function WNetCancelConnection2(
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpName As String,
     dwFlags As Integer, fForce As Integer) As Integer
    End Function

    Friend Sub LogEvent(ByVal Message As String, ByVal logType As EventLogEntryType)
        Try
            EventLog.WriteEntry(gInfo.ServiceName & "rc", Message, logType)
        Catch ex As Exception

        End Try
    End Sub

    ' The log is written directly by _LogMessage: there is no log queue thread to stop or restart.
    Friend Sub LogThreadStop()
    End Sub

    Friend Sub LogThreadStart()
    End Sub

    Private Sub CreateCredential(UNCPath As String, strDriveLetter As String, strUsername As String, strPassword As String)
        '   Create Credentials
        Try
            Dim _drive = strDriveLetter
            If _drive = "None" Then _drive = UNCPath
            WNetCancelConnection2(_drive, 0, ForceDisconnect)
        Catch ex As Exception

        End Try

        Try
            Dim objNetResource As New NETRESOURCE
            objNetResource.lpRemoteName = UNCPath
            If strDriveLetter <> "" And strDriveLetter <> "None" Then objNetResource.lpLocalName = strDriveLetter
            If strUsername = "" Then strUsername = Nothing
            If strPassword = "" Then strPassword = Nothing
            objNetResource.dwType = RESOURCETYPE_DISK

            Dim nRet = WNetAddConnection2(objNetResource, strPassword, strUsername, 0)
            If nRet <> 0 Then
                Dim ex As New Win32Exception(nRet)
                LogMessage(">>> ERROR: Credentials for [" & UNCPath & "] could not be set [" & ex.Message & "]", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in SetupCredentials: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Friend Function GetUniqueKey() As String
        Dim key As String
        Try
            Dim maxSize As Integer = 10
            Dim chars As Char() = "abcdefghijklmnopqrstuvwxyz0123456789".ToCharArray()
            Dim data As Byte() = New Byte(maxSize - 1) {}
            Dim crypto As New Security.Cryptography.RNGCryptoServiceProvider()
            crypto.GetNonZeroBytes(data)
            Dim result As New Text.StringBuilder(maxSize)
            For Each b As Byte In data
                result.Append(chars(b Mod chars.Length))
            Next
            key = result.ToString()
        Catch ex As Exception
            key = Guid.NewGuid().ToString().GetHashCode().ToString("x")
        End Try
        Return key
    End Function

    ''' <summary>
    ''' Reads the [CONFIGURATION] settings of the shared ini that the service uses (LOGDIRECTORY,
    ''' VALIDATIONSERVEROPTION, REMOTELOGINSERVERNAME, REMOTELOGINSERVERPORT); the values under
    ''' HKLM\Software\[Company]\[Product]\RemoteControl override them, as the manager reads them.
    ''' </summary>
    Friend Sub LoadConfigurationShared(ByVal inifile As String)
        Try
            Using reader As New StringReader(GetDecrypted(inifile))
                Dim strSection As String = ""
                Dim sLine As String = reader.ReadLine
                Do While sLine IsNot Nothing
                    If sLine.StartsWith("[") Then
                        strSection = Regex.Replace(sLine, "^\[(.+)\].*", "$1").ToUpper
                    ElseIf strSection = "CONFIGURATION" Then
                        Dim strValue As String = Regex.Replace(sLine, "^([^=]+)=(.*)", "$2")
                        Select Case Regex.Replace(sLine, "^([^=]+)=(.*)", "$1").ToUpper
                            Case "LOGDIRECTORY"
                                If strValue <> "" Then gConfiguration.Logdir = strValue
                            Case "VALIDATIONSERVEROPTION"
                                gConfiguration.ValidationServerOption = strValue
                            Case "REMOTELOGINSERVERNAME"
                                gConfiguration.RemoteLoginServerName = strValue
                            Case "REMOTELOGINSERVERPORT"
                                gConfiguration.RemoteLoginServerPort = strValue
                        End Select
                    End If
                    sLine = reader.ReadLine
                Loop
            End Using

            Using regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                If regKey IsNot Nothing Then
                    If regKey.GetValue("ValidationServerOption") IsNot Nothing Then gConfiguration.ValidationServerOption = regKey.GetValue("ValidationServerOption").ToString
                    If regKey.GetValue("RemoteLoginServerName") IsNot Nothing Then gConfiguration.RemoteLoginServerName = regKey.GetValue("RemoteLoginServerName").ToString
                    If regKey.GetValue("RemoteLoginServerPort") IsNot Nothing Then gConfiguration.RemoteLoginServerPort = regKey.GetValue("RemoteLoginServerPort").ToString
                    If regKey.GetValue("FileTransferPassword") IsNot Nothing Then gConfiguration.RemoteControlFileTransferPassword = UnZip(regKey.GetValue("FileTransferPassword").ToString, True)
                End If
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in LoadConfigurationShared: " & ex.Message, LogMessageEnum.eError)
        End Try
    End Sub

    ''' <summary>
    ''' Uncompresses a string stored by the manager's Zip (4-byte length, then gzip data), and
    ''' decrypts it if asked.
    ''' </summary>
    Private Function UnZip(ByVal compressedText As String, ByVal bDecrypt As Boolean) As String
        Try
            If compressedText Is Nothing OrElse compressedText = "" Then Return ""

            Dim gzBuffer = Convert.FromBase64String(compressedText)
            Using ms = New MemoryStream
                Dim msgLength = BitConverter.ToInt32(gzBuffer, 0)
                ms.Write(gzBuffer, 4, gzBuffer.Length - 4)
                Dim buffer = New Byte(msgLength - 1) {}
                ms.Position = 0
                Using compStream As New GZipStream(ms, CompressionMode.Decompress)
                    Dim nTotal As Integer = 0
                    Dim nRead As Integer
                    Do While nTotal < buffer.Length
                        nRead = compStream.Read(buffer, nTotal, buffer.Length - nTotal)
                        If nRead = 0 Then Exit Do
                        nTotal += nRead
                    Loop
                End Using
                If bDecrypt Then
                    Return DecryptString128Bit(System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length), "ENCRYPTION_KEY_PLACEHOLDER")
                Else
                    Return System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length)
                End If
            End Using
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Friend Sub AddLogon(ByVal account As clsUserRights, ByVal strSessionID As String, ByVal strComputer As String)
        Try
            Dim newUser As New clsUser
            newUser.account = account
            newUser.sessionID = strSessionID
            newUser.computerName = strComputer
            newUser.logonTime = Date.Now
            cUsers.Add(newUser, strSessionID)
        Catch ex As Exception
            LogMessage(">>> ERROR in AddLogon: " & ex.Message, LogMessageEnum.eError)
        Finally
            UpdateStatusInfo()
        End Try
    End Sub

    Friend Sub myShutdown()
        Try
            LogMessage("=== SHUTDOWN ===")
            For Each cUser As clsUser In cUsers.Cast(Of clsUser).ToList()
                LogMessage("Clearing user " & cUser.account.Username & " (SessionID=" & cUser.sessionID & ")")
                RemoveLogon(cUser.sessionID)
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in Shutdown: " & ex.Message, LogMessageEnum.eError)
        End Try
    End Sub

    ''' <summary>
    ''' Locks a pool (by name) or a daemon (by number) for the session: "[OK]" when it is free or
    ''' already held by the session, else the name of the user holding it ("[LOCKED]" when none).
    ''' </summary>
    Friend Function UseDaemon(ByVal strSessionID As String, ByVal strInstance As String) As String
        Try
            Dim strUsername As String = ""
            If ClientExists(strSessionID) Then strUsername = CType(gClients(strSessionID), clsClient).Account.Username

            If gPoolingEnabled Then
                For Each p As clsPool In gPools
                    If p.varInitialized AndAlso p.varName = strInstance Then
                        If p.inUse AndAlso p.SessionID <> strSessionID Then
                            If p.Username = "" Then Return "[LOCKED]"
                            Return p.Username
                        End If
                        LogMessage("[" & ClientInfo(strSessionID) & "] UsePool: [" & strInstance & "]", LogMessageEnum.eNormal, False)
                        p.inUse = True
                        p.Username = strUsername
                        p.SessionID = strSessionID
                        Return "[OK]"
                    End If
                Next
            End If
            If IsNumeric(strInstance) Then
                Dim d As clsDaemon = DirectCast(gDaemons("D" & strInstance), clsDaemon)
                If d.inUse AndAlso d.SessionID <> strSessionID Then
                    If d.Username = "" Then Return "[LOCKED]"
                    Return d.Username
                End If
                LogMessage("[" & ClientInfo(strSessionID) & "] UseDaemon: [" & strInstance & "]", LogMessageEnum.eNormal, False)
                d.inUse = True
                d.Username = strUsername
                d.SessionID = strSessionID
                Return "[OK]"
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in UseDaemon: " & ex.Message, LogMessageEnum.eError, False)
        Finally
            UpdateLockedDaemons()
        End Try
        Return "[LOCKED]"
    End Function

    Friend Sub UpdateLockedDaemons()
        Try
            Dim strList As String = ""
            For Each p As clsPool In gPools
                If p.varInitialized AndAlso p.inUse Then strList &= p.varName & MASTER_SEP_7 & p.Username & "]#["
            Next
            For Each d As clsDaemon In gDaemons
                If d.inUse Then strList &= d.Instance & MASTER_SEP_7 & d.Username & "]#["
            Next
            lockedDaemonList = strList
        Catch ex As Exception
            LogMessage(">>> ERROR in UpdateLockedDaemons: " & ex.Message, LogMessageEnum.eError, False)
        End Try
    End Sub

    ''' <summary>
    ''' The pools (name, MASTER_SEP_A, daemons) and the installed daemons (number) of this server,
    ''' each ended by "##", as the manager's account page lists them.
    ''' </summary>
    Friend Function GetRemoteDaemons(ByVal strServer As String) As String
        Dim strResult As String = ""
        Try
            LogMessage("Server [" & strServer & "] requested the daemon list")
            CheckLoadPooling(Application.StartupPath & "\Config\" & gInfo.SharedIni)
            For Each p As clsPool In gPools
                If p.varInitialized Then strResult &= p.varName & MASTER_SEP_A & p.varDaemons & "##"
            Next
            For i As Integer = 1 To gInfo.NumDaemons
                If ServiceInstalled(gInfo.ServiceName & i.ToString) Then strResult &= i.ToString & "##"
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in GetRemoteDaemons: " & ex.Message, LogMessageEnum.eError, False)
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' The ODBC data source names under HKLM\Software\ODBC\ODBC.INI, each ended by MASTER_SEP_7.
    ''' </summary>
    Friend Function GetDSNlist() As String
        Dim strResult As String = ""
        Try
            Using p As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\ODBC\ODBC.INI")
                If p IsNot Nothing Then
                    For Each strDSN As String In p.GetSubKeyNames
                        strResult &= strDSN & MASTER_SEP_7
                    Next
                End If
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in GetDSNlist: " & ex.Message, LogMessageEnum.eError, False)
        End Try
        Return strResult
    End Function

End Module
