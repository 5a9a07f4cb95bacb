Imports System.IO
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Module modMain

    Friend gInfo As New ProductInfo
    Friend gLogfile As String

    Friend Function Logon(ByVal strUsername As String, ByVal strPassword As String, ByRef newClient As clsClient) As String
        Try
            If strUsername = "" Or strPassword = "" Then
                Return "ERROR: No username and/or password!"
            End If

            'Check if user in accountfile
            newClient.Account = New clsUserRights
            Dim strResult As String = LoadAccounts()
            If Not strResult.StartsWith("OK") Then
                Return strResult
            End If

            'OK, check password
            If strUsername.ToUpper <> "ADMIN" Then
                For Each aUser As clsUserRights In gAccounts
                    If aUser.Username.ToUpper = strUsername.ToUpper Then
                        newClient.Account.Description = aUser.Description
                        newClient.Account.colServers = aUser.colServers
                        newClient.Account.ChangePassword = aUser.ChangePassword
                        'check if user is authorized to connect with server
                        Dim AuthorizationOK As Boolean = False
                        If gConfiguration.ValidationServerOption <> "LOCAL" Then
                            For Each aServer As clsServer In aUser.colServers
                                Dim strServer As String = aServer.Server.ToUpper
                                If strServer.Contains(":") Then
                                    strServer = strServer.Split(":"c)(0)
                                End If
                                If strServer = Environment.MachineName.ToUpper Or _
                                    (strServer.Contains(".") And strServer.StartsWith(Environment.MachineName.ToUpper & ".")) Then
                                    AuthorizationOK = True
                                    newClient.Account.AuthorizedDaemons = aServer.AuthorizedDaemons
                                    newClient.Account.CreateWorkflows = aServer.CreateWorkflows
                                    newClient.Account.DeleteWorkflows = aServer.DeleteWorkflows
                                    newClient.Account.EditVariables = aServer.EditVariables
                                    newClient.Account.ManageDatabases = aServer.ManageDatabases
                                    newClient.Account.ManageServices = aServer.ManageDaemons
                                    newClient.Account.MultiInstance = aServer.AllowMulti
                                    newClient.Account.QueryDatabase = aServer.InteractiveQuery
                                    newClient.Account.SaveConfiguration = aServer.SaveConfiguration
                                    newClient.Account.EditSharedVariables = aServer.EditVariables
                                    newClient.Account.ViewVariables = aServer.ViewVariables
                                    newClient.Account.ViewSharedVariables = aServer.ViewSharedVariables
                                    newClient.Account.Administrator = aServer.Administrator
                                    newClient.Account.ManageAccounts = aServer.ManageAccounts
                                    Exit For
                                End If
                            Next

                            If Not AuthorizationOK Then
                                LogMessage(">>> ERROR: user [" & strUsername & "] is not authorized to connect to server [" & System.Environment.MachineName & "]", LogMessageEnum.eError)
                                Return "ERROR: user [" & strUsername & "] is not authorized to connect to server [" & System.Environment.MachineName & "]"
                            End If
                        End If

                        If aUser.Password = EncryptString128Bit(strPassword, "UserPassword" & aUser.machineID) And aUser.Enabled Then
                            newClient.Account.Username = aUser.Username
                            newClient.Account.Enabled = aUser.Enabled
                            If Not AuthorizationOK Then
                                newClient.Account.AuthorizedDaemons = aUser.AuthorizedDaemons
                                newClient.Account.CreateWorkflows = aUser.CreateWorkflows
                                newClient.Account.DeleteWorkflows = aUser.DeleteWorkflows
                                newClient.Account.Description = aUser.Description
                                newClient.Account.EditVariables = aUser.EditVariables
                                newClient.Account.Enabled = aUser.Enabled
                                newClient.Account.ChangePassword = aUser.ChangePassword
                                newClient.Account.ManageServices = aUser.ManageServices
                                newClient.Account.MultiInstance = aUser.MultiInstance
                                newClient.Account.QueryDatabase = aUser.QueryDatabase
                                newClient.Account.SaveConfiguration = aUser.SaveConfiguration
                                newClient.Account.Username = aUser.Username
                                newClient.Account.EditSharedVariables = aUser.EditSharedVariables
                                newClient.Account.ViewVariables = aUser.ViewVariables
                                newClient.Account.ViewSharedVariables = aUser.ViewSharedVariables
                                newClient.Account.Administrator = aUser.Administrator
                                newClient.Account.ManageAccounts = aUser.ManageAccounts
                                newClient.Account.ManageDatabases = aUser.ManageDatabases
                            End If
                            Return strResult
                        Else
                            Return "ERROR:Incorrect password for user [" & strUsername & "]"
                        End If
                    End If
                Next
                'Afkeuren als hij niet bestaat
                Return "ERROR:Unknown user [" & strUsername & "]"
            Else
                newClient.Account.Username = strUsername
                newClient.Account.Description = "Administrator"
                newClient.Account.SaveConfiguration = True
                Dim strAdminPW As Object = Nothing
                Try
                    strAdminPW = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AdminPassword", Nothing)
                Catch ex As Exception
                    LogMessage(">>> ERROR in Logon: " & ex.Message, LogMessageEnum.eError)
                    Return "ERROR: " & ex.Message
                End Try
                Dim strAdminPassword As String = ""
                If Not strAdminPW Is Nothing Then
                    strAdminPassword = strAdminPW.ToString
                End If
                If strAdminPassword <> "" Then
                    If EncryptString128Bit(strPassword, "AdminPassword" & GetMachineID()) <> strAdminPassword Then
                        Return "ERROR:Incorrect password for user [" & strUsername & "]"
                    End If
                    Return "OK"
                Else
                    Return "ERROR:Empty password key!"
                End If

            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Logon: " & ex.Message, LogMessageEnum.eError)
            Return "ERROR: " & ex.Message
        End Try
    End Function

    Private Function RemoteControlInit(ByVal strServerName As String, strPort As String) As Boolean
        Try
            If strServerName.Contains(":") Then
                strPort = strServerName.Split(":"c)(1)
                strServerName = strServerName.Split(":"c)(0)
            End If
            'Check if Server is reachable (prevent long wait)
            If Not IsHostReachable(strServerName, strPort) Then
                LogMessage("Server " & strServerName & ":" & strPort & " is unreachable!", LogMessageEnum.eError, True)
                Return False
            End If
            Dim iLoop As Integer = 0
            While iLoop < 120
                Try
                    CType(server, ICommunicationObject).Close()
                Catch ex As Exception

                End Try
                Try
                    server = Nothing

                    Dim binding As New System.ServiceModel.Channels.CustomBinding()
                    binding.OpenTimeout = New TimeSpan(0, 1, 0)
                    binding.CloseTimeout = New TimeSpan(0, 1, 0)
                    binding.SendTimeout = New TimeSpan(0, 30, 0)
                    binding.ReceiveTimeout = New TimeSpan(0, 30, 0)
                    Dim httpTransport = New System.ServiceModel.Channels.SslStreamSecurityBindingElement()
                    httpTransport.RequireClientCertificate = True
                    If Not gMonoWcf Then httpTransport.SslProtocols = System.Security.Authentication.SslProtocols.Tls12
                    If Not gMonoWcf Then binding.Elements.Add(httpTransport)
                    Dim messageElement = New System.ServiceModel.Channels.BinaryMessageEncodingBindingElement()
                    If Not gMonoWcf Then messageElement.CompressionFormat = System.ServiceModel.Channels.CompressionFormat.None
                    messageElement.ReaderQuotas.MaxStringContentLength = 262144000
                    binding.Elements.Add(messageElement)
                    Dim sendReceiveTimeout = New System.ServiceModel.Channels.TcpTransportBindingElement()
                    sendReceiveTimeout.MaxReceivedMessageSize = 262144000
                    sendReceiveTimeout.MaxBufferSize = 262144000
                    sendReceiveTimeout.TransferMode = System.ServiceModel.TransferMode.Buffered
                    binding.Elements.Add(sendReceiveTimeout)
                    binding = New System.ServiceModel.Channels.CustomBinding(binding)

                    Dim store As New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreName.My, System.Security.Cryptography.X509Certificates.StoreLocation.LocalMachine)
                    store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)
                    Dim certs As System.Security.Cryptography.X509Certificates.X509Certificate2Collection = store.Certificates.Find(System.Security.Cryptography.X509Certificates.X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
                    store.Close()

                    Dim ident As EndpointIdentity = If(gMonoWcf, Nothing, EndpointIdentity.CreateX509CertificateIdentity(certs(0)))


                    Dim myChannelFactory As New ChannelFactory(Of IwcfRemoteControl)(binding, _
                                                                                     New EndpointAddress( _
                                                                                     New Uri("net.tcp://" & strServerName & ":" & strPort & "/" & gInfo.RemoteControlService), ident))
                    myChannelFactory.Credentials.ServiceCertificate.Authentication.CertificateValidationMode = System.ServiceModel.Security.X509CertificateValidationMode.None
                    myChannelFactory.Credentials.ServiceCertificate.Authentication.RevocationMode = System.Security.Cryptography.X509Certificates.X509RevocationMode.NoCheck
                    If Not gMonoWcf Then myChannelFactory.Credentials.ClientCertificate.SetCertificate(System.Security.Cryptography.X509Certificates.StoreLocation.LocalMachine, System.Security.Cryptography.X509Certificates.StoreName.My, System.Security.Cryptography.X509Certificates.X509FindType.FindByThumbprint, gInfo.CertificateKEY)
                    server = myChannelFactory.CreateChannel()

                    If server Is Nothing Then
                        Return False
                    End If

                    Dim iCount As Integer = 0
                    'Nog 2 minuten wachten op Server.Started
                    While Not server.Started() And iCount < 120
                        iCount += 1
                        Threading.Thread.Sleep(1000)
                    End While
                    If iCount = 120 Then
                        Return False
                    End If
                    'If OK, server<->client is OK

                    'Check if remotecontrol is OK (similar versions)
                    If CBool(server.Task("~IsService~", "ping", Nothing)) Then
                        Dim vResult As String = server.VersionOK(System.Environment.MachineName, gInfo.rcVersion)
                        If vResult <> "OK" Then
                            LogMessage("Incorrect remote-control version: Server version : " & vResult & ", Client version : " & gInfo.rcVersion, LogMessageEnum.eError, True)
                            Return False
                        End If

                        Return True
                    End If
                    Return False
                Catch ex As Exception
                    iLoop += 1
                    Threading.Thread.Sleep(1000)
                End Try

            End While
        Catch ex As Exception

        End Try
        Return False
    End Function

    Private Sub RemoteDisconnect()
        Try
            CType(server, ICommunicationObject).Abort()
        Catch ex As Exception

        End Try
        server = Nothing
    End Sub

    Private Function IsHostReachable(ByVal strServer As String, strPort As String) As Boolean
        Try
            Using _tcp As Net.Sockets.TcpClient = New Net.Sockets.TcpClient()
                _tcp.Connect(strServer, CInt(strPort))
            End Using
            Return True
        Catch e As Exception
            Return False
        End Try
    End Function


    Friend Function UnlockUser(ByVal strAccount As String, ByVal strLogonTime As String, ByVal strComputer As String) As Boolean
        Try
            Dim startOver As Boolean = False
            While Not startOver
                startOver = True

                For Each cUser As clsUser In cUsers
                    If strLogonTime = "" Then
                        If cUser.account.Username = strAccount Then
                            RemoveLogon(cUser.sessionID)
                            startOver = False
                        End If
                    Else
                        If cUser.account.Username = strAccount And cUser.logonTime.ToString = strLogonTime Then
                            RemoveLogon(cUser.sessionID)
                            startOver = False
                        End If
                    End If
                Next
            End While
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in UnlockUser: " & ex.Message, LogMessageEnum.eError)
        End Try
        Return False
    End Function

    Friend Function CheckMultiInstance(ByVal strUsername As String) As Boolean
        Try
            'Check of user Multiinstance mag doen 
            If strUsername.ToUpper = "ADMIN" Then Return True

            'Check registry when this is setup for local
            Dim info As New ProductInfo
            Dim strRegistry As Object = Nothing
            Try
                Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & info.Company & "\" & info.ProductNameShort)
                    strRegistry = regKey.GetValue("RemoteStatusInfoLocal")
                End Using
            Catch ex As Exception

            End Try
            If Not strRegistry Is Nothing Then
                'show localproduct as active (otherwise only inactive)
                If System.Text.RegularExpressions.Regex.Replace(strRegistry.ToString, "^(.+) \(local\).+", "$1") = strUsername Then
                    Return False
                End If
            End If

            For Each cUser As clsUser In cUsers
                If cUser.account.Username = strUsername Then
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckMultiInstance: " & ex.Message, LogMessageEnum.eError)
            Return False
        End Try
    End Function

    Friend Sub LogMessage(ByVal strMessage As String, Optional ByVal mStatus As LogMessageEnum = LogMessageEnum.eNormal, Optional bLog As Boolean = False)
        Try
            _LogMessage(New logClass(strMessage, mStatus.ToString))
        Catch ex As Exception
            LogEvent(">>> ERROR in LogMessage [" & ex.Message & "]", EventLogEntryType.Error)
            LogThreadStop()

            LogThreadStart()
        End Try
    End Sub

    Private Sub _LogMessage(ByVal logData As logClass)
        Try
            Dim strLogMessage As String = "[" & logData.Timestamp.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]"
            Select Case logData.MessageType
                Case "eNormal"
                    strLogMessage &= "[0][SYS] "
                Case "eWarning"
                    strLogMessage &= "[1][SYS] "
                Case "eError"
                    strLogMessage &= "[2][SYS] "
                Case Else
            End Select
            strLogMessage &= "[INTERFACE] "
            Dim i As Integer = 0
            While i < 10
                Try
                    Using sw As New StreamWriter(gLogfile, True, Encoding.Default)
                        sw.WriteLine(strLogMessage & logData.Message)
                    End Using
                    i = 10
                Catch ex As Exception
                    i += 1
                    Threading.Thread.Sleep(250)
                End Try
            End While
        Catch ex As Exception
            LogEvent(">>> ERROR in _LogMessage [" & ex.Message & "]", EventLogEntryType.Error)

        End Try
    End Sub

    Friend Sub SetUserVar(ByVal dummy1 As String, ByVal dummy2 As String)

    End Sub

    Private Function isEncrypted(ByVal strFilename As String) As Boolean
        Try
            If System.IO.File.ReadAllText(strFilename, System.Text.Encoding.Default).Trim = "" Then
                Return False
            End If
            Using sr As New StreamReader(strFilename, Encoding.Default)
                If sr.ReadLine = ";" Then
                    Return False
                End If
            End Using
            Return True
        Catch ex As Exception
        End Try
        Return False
    End Function


    Friend Function GetFile(ByVal strFilename As String) As String
        Try
            If IO.File.Exists(strFilename) Then
                Dim strCorrectFile As String = IO.File.ReadAllText(strFilename, System.Text.Encoding.Default)
                If isEncrypted(strFilename) Then
                    Return strCorrectFile
                End If
                Return newEncrypt(strCorrectFile, GetMachineID())
            Else
                LogMessage(">>> ERROR in GetFile: [" & strFilename & "] not found!", LogMessageEnum.eError)
                Return ""
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in GetFile: " & ex.Message, LogMessageEnum.eError)
        End Try
        Return ""
    End Function

    Friend Function GetFileAccounts(ByVal strFilename As String) As String
        Try
            If IO.File.Exists(strFilename) Then
                Return newEncrypt(DecryptString128Bit(IO.File.ReadAllText(strFilename, System.Text.Encoding.Default), GetMachineID()), GetMachineID())
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetFileAccounts: " & ex.Message, LogMessageEnum.eError)
        End Try
        Return ""
    End Function

    Friend Function ChangePassword(ByVal strUsername As String, ByVal strPassword As String) As String
        Try
            If gConfiguration.ValidationServerOption = "REMOTE" And _
                gConfiguration.RemoteLoginServerName <> "" And _
                gConfiguration.RemoteLoginServerPort <> "" Then
                If Not RemoteControlInit(gConfiguration.RemoteLoginServerName, gConfiguration.RemoteLoginServerPort) Then
                    LogMessage(">>> ERROR: could not connect with Validation Server: " &
                               gConfiguration.RemoteLoginServerName & ":" & gConfiguration.RemoteLoginServerPort, LogMessageEnum.eError)
                    Return ">>> ERROR: could not connect with Validation Server: " &
                            gConfiguration.RemoteLoginServerName & ":" & gConfiguration.RemoteLoginServerPort
                End If

                Return server.Task("", "changepassword", {strUsername, strPassword})

            Else
                Dim changePW As Boolean = False
                Dim colX As New Collection 'new accountCollection (only used when password has to be changed)
                Dim strAccountFile As String = Application.StartupPath & "\accounts.dat"
                If FileExists(strAccountFile) Then
                    Dim aData() As String = Split(DecryptString128Bit(IO.File.ReadAllText(strAccountFile, System.Text.Encoding.Default), GetMachineID()), vbNewLine, -1, CompareMethod.Text)
                    For Each sData As String In aData
                        If sData <> "" Then
                            Dim a() As String = Split(sData, MASTER_SEP_7, -1, CompareMethod.Text)
                            ReDim Preserve a(15)
                            If a(0) = "check" Then
                                Dim u As New clsUserRights
                                With u
                                    .Enabled = CBool(a(1))
                                    .Username = a(2)
                                    If .Username.ToUpper = strUsername.ToUpper Then
                                        'replace password by NEW one
                                        .Password = EncryptString128Bit(strPassword, "UserPassword" & GetMachineID())
                                        LogMessage("Password changed: " & .Username, LogMessageEnum.eNormal)
                                        changePW = True
                                    Else
                                        .Password = a(3)
                                    End If
                                    .Description = a(4)
                                    .AuthorizedDaemons = a(5)
                                    .CreateWorkflows = CBool(a(6).Substring(0, 1))
                                    .DeleteWorkflows = CBool(a(6).Substring(1, 1))
                                    .EditVariables = CBool(a(6).Substring(2, 1))
                                    .ChangePassword = CBool(a(6).Substring(3, 1))
                                    .ManageDatabases = CBool(a(6).Substring(4, 1))
                                    .ManageServices = CBool(a(6).Substring(5, 1))
                                    .QueryDatabase = CBool(a(6).Substring(6, 1))
                                    .SaveConfiguration = CBool(a(6).Substring(7, 1))
                                    .MultiInstance = CBool(a(6).Substring(8, 1))
                                    .EditSharedVariables = CBool(a(6).Substring(9, 1))
                                    .ViewVariables = CBool(a(6).Substring(10, 1))
                                    .ViewSharedVariables = CBool(a(6).Substring(11, 1))
                                    .Administrator = CBool(a(6).Substring(12, 1))
                                    .ManageAccounts = CBool(a(6).Substring(13, 1))
                                    .AuthorizedServers = a(7) & ""
                                End With
                                colX.Add(u)
                            End If
                        End If
                    Next
                    If changePW Then
                        If _SaveAccounts(colX) Then
                            Return "OK"
                        End If
                        Return "ERROR SAVING ACCOUNTFILE"
                    Else
                        Return "NO MATCH"
                    End If
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in ChangePassword: " & ex.Message, LogMessageEnum.eError)
            Return "ERROR: " & ex.Message
        Finally
            RemoteDisconnect()
        End Try
        Return "ERROR"
    End Function


End Module
