Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Management
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel.Security

Partial Module modCommonDaemons

#Region "Common Subroutines"

    '---COMMON SUBS (ALL DAEMONS)

    ' Mono's WCF lacks the SSL stream security (SslStreamSecurityBindingElement, SslProtocols), the
    ' CompressionFormat setting and client certificates: there the file channels go without them, buffered, as
    ' the remote-control service's file endpoint shares its buffered listener there.
    Private gMonoWcf As Boolean = (Type.GetType("Mono.Runtime") IsNot Nothing)


    '- ControlCenter commands--------------------------------------------------
    Private Sub DoCollectErrors(ByVal Data() As String)
        Try
            Select Case Data(1)
                Case "START"
                    If Not gSaveErrors Then
                        gSaveErrors = True
                        LogMessage("Collect Errors started", LogMessageEnum.eNormal, gAutoLog)
                    Else
                        LogMessage("Collect Errors already started", LogMessageEnum.eNormal, gAutoLog)
                    End If
                Case "STOP"
                    If gSaveErrors Then
                        gSaveErrors = False
                        LogMessage("Collect Errors stopped", LogMessageEnum.eNormal, gAutoLog)
                    Else
                        LogMessage("Collect Errors already stopped", LogMessageEnum.eNormal, gAutoLog)
                    End If
                Case "CLEAR"
                    gErrorCounter = 0
                    gErrorList = New Collection
                    LogMessage("All errors cleared", LogMessageEnum.eNormal, gAutoLog)
                Case "EXPORT"
                    If gErrorList.Count > 0 Then
                        LogMessage("Exporting ErrorList to [" & Data(2) & "].....", LogMessageEnum.eNormal, gAutoLog)
                        Using sw As StreamWriter = New StreamWriter(Data(2), True, System.Text.Encoding.Default)
                            For i As Integer = 1 To gErrorList.Count
                                sw.WriteLine(gErrorList(i).ErrorID & Data(4) & gErrorList(i).Timestamp & Data(4) & gErrorList(i).WorkflowName & Data(4) & gErrorList(i).Command & Data(4) & gErrorList(i).ErrorMessage & Data(4) & gErrorList(i).Logfile)
                            Next i
                        End Using
                        LogMessage("Errorlist-export complete (" & gErrorList.Count.ToString & " error(s) exported)", LogMessageEnum.eNormal, gAutoLog)
                    Else
                        LogMessage("No errors collected", LogMessageEnum.eNormal, gAutoLog)
                    End If
                    If Data(3) = "1" Then
                        'Clear error(s) after export 
                        gErrorCounter = 0
                        gErrorList = New Collection
                        LogMessage("All errors cleared", LogMessageEnum.eNormal, gAutoLog)
                    End If
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in CollectErrors: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
    '---Webservice commands--------------------------------------------------
    Private Sub DoSecureFileDownload(ByVal Data() As String)
        Dim Proxy As wcfRemoteControl.IwcfRemoteControl = Nothing
        Dim cFactory As ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl) = Nothing
        Dim strDelError As String = ""
        Try
            LogMessage("-- Downloading file [" & Data(1) & "] from [" & Data(5) & "] using " & gInfo.ProductNameShort & " secure webservice ...", LogMessageEnum.eNormal, gAutoLog)
            Dim strServer As String = Data(5)
            Dim strPort As String = gConfiguration.RemoteControlPort
            If strServer.Contains(":") Then
                strServer = Data(5).Split(":")(0)
                strPort = Data(5).Split(":")(1)
            End If
            '-Test if servername is online
            LogMessage("• connecting ...", LogMessageEnum.eNormal, gAutoLog)
            If Not IsHostReachable(strServer, strPort) Then
                LogMessage(">>> ERROR in SecureFileDownload: " & strServer & ":" & strPort & " is not reachable!", LogMessageEnum.eError, True)
                Return
            End If
            '-Install certificate on current user when not exists
            If (Not gMonoWcf) AndAlso (Not InstallCertificate()) Then
                Return
            End If
            '-Check if required certificate exists
            Dim certStore As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            certStore.Open(OpenFlags.ReadOnly)
            Dim certSearchResult As X509Certificate2Collection = certStore.Certificates.Find(X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
            certStore.Close()
            If (Not gMonoWcf) AndAlso certSearchResult.Count = 0 Then
                LogMessage(">>> ERROR in SecureFileDownload: Could not find required certificate!", LogMessageEnum.eError, True)
                Return
            End If
            '-Create custom binding
            Dim customBinding As New CustomBinding
            customBinding.OpenTimeout = New TimeSpan(0, 1, 0)
            customBinding.CloseTimeout = New TimeSpan(0, 1, 0)
            customBinding.SendTimeout = New TimeSpan(0, 30, 0)
            customBinding.ReceiveTimeout = New TimeSpan(0, 30, 0)
            '-SSL Stream
            Dim SslBindingElement As New SslStreamSecurityBindingElement
            SslBindingElement.RequireClientCertificate = True
            If Not gMonoWcf Then SslBindingElement.SslProtocols = SslProtocols.Tls12
            If Not gMonoWcf Then customBinding.Elements.Add(SslBindingElement)
            '-Binary encoding mode
            Dim BinaryEncodingBindingElement As New BinaryMessageEncodingBindingElement
            If Not gMonoWcf Then BinaryEncodingBindingElement.CompressionFormat = CompressionFormat.None
            BinaryEncodingBindingElement.ReaderQuotas.MaxStringContentLength = 262144000
            customBinding.Elements.Add(BinaryEncodingBindingElement)
            '-TCP transport mode
            Dim TCPTransportBindingElement As New TcpTransportBindingElement
            TCPTransportBindingElement.MaxReceivedMessageSize = 262144000
            TCPTransportBindingElement.MaxBufferSize = 262144000
            TCPTransportBindingElement.TransferMode = If(gMonoWcf, TransferMode.Buffered, TransferMode.Streamed)
            customBinding.Elements.Add(TCPTransportBindingElement)
            customBinding = New CustomBinding(customBinding)
            '-ClientIdentify
            Dim clientIdentity As EndpointIdentity = If(gMonoWcf, Nothing, EndpointIdentity.CreateX509CertificateIdentity(certSearchResult(0)))
            '-ChannelFactory
            cFactory = New ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl)(customBinding, New EndpointAddress(New Uri("net.tcp://" & strServer & ":" & strPort & "/" & gInfo.RemoteControlService & "fs"), clientIdentity))
            cFactory.Credentials.ServiceCertificate.Authentication.CertificateValidationMode = X509CertificateValidationMode.None
            cFactory.Credentials.ServiceCertificate.Authentication.RevocationMode = X509RevocationMode.NoCheck
            If Not gMonoWcf Then cFactory.Credentials.ClientCertificate.SetCertificate(StoreLocation.CurrentUser, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)
            Proxy = cFactory.CreateChannel
            'Check version
            Dim strVersionOK As String = Proxy.VersionOK(Environment.MachineName, gInfo.rcVersion)
            If strVersionOK <> "OK" Then
                LogMessage("ERROR: Incorrect Remote Control Version", LogMessageEnum.eError, True)
                LogMessage(gInfo.rcUpdateMessage & ", Server version : " & strVersionOK & ", Client version : " & gInfo.rcVersion, LogMessageEnum.eError, True)
            Else
                'V4.2.37: Get list of relevant files
                Dim dStarttime As DateTime = Now
                Dim dEndtime As DateTime = Now
                Dim strKbps As String
                Dim strSize As String
                Dim strDesitnationFilename As String = Data(2)
                Dim strFilenames As String = Proxy.DownloadFileGetList(gInfo.CertificateKEY, Data(6), Data(1))
                If strFilenames.StartsWith("ERROR:") Then
                    LogMessage(">>> " & strFilenames, LogMessageEnum.eError, True)
                Else
                    'V4.2.38: Loop through the list of relevant files and download them
                    For Each strFilename As String In Split(strFilenames, "::", -1, CompareMethod.Text)
                        If strFilename <> "" Then
                            '-Download file
                            LogMessage("• downloading [" & strFilename & "] ...", LogMessageEnum.eNormal, gAutoLog)
                            'Download file
                            dStarttime = Now
                            Dim riInfo As New wcfRemoteControl.IwcfRemoteControl.RemoteFileInfo
                            Dim dlR As New wcfRemoteControl.IwcfRemoteControl.DownloadRequest
                            dlR.strFilename = strFilename
                            dlR.strKey = (gInfo.CertificateKEY)
                            dlR.strPassword = Data(6)
                            riInfo = Proxy.DownloadFile(dlR)
                            If riInfo.strMessage = "OK" Then
                                'Check wildcards
                                If Data(1).Contains("*") Or Data(1).Contains("?") Then
                                    strDesitnationFilename = Data(2) & "\" & IO.Path.GetFileName(strFilename)
                                Else
                                    strDesitnationFilename = Data(2)
                                End If
                                'Check overwrite
                                If FileExists(strDesitnationFilename) Then
                                    If Data(3) = "1" Then
                                        File.Delete(strDesitnationFilename)
                                    Else
                                        LogMessage(">>> ERROR: Destination file exists and OVERWRITE=off!", LogMessageEnum.eError, True)
                                        riInfo.FileByteStream.Close()
                                        Continue For
                                    End If
                                End If
                                'Check autocreatedir
                                If Data(4) = "1" Then
                                    If Not DirectoryExists(IO.Path.GetDirectoryName(strDesitnationFilename)) Then
                                        Directory.CreateDirectory(IO.Path.GetDirectoryName(strDesitnationFilename))
                                    End If
                                End If
                                'Transfer file from webservice to isLoop
                                Dim Buffer(6499) As Byte
                                Dim bytesRead As Integer = riInfo.FileByteStream.Read(Buffer, 0, Buffer.Length)
                                Using outputStream As FileStream =
                                File.Open(strDesitnationFilename, FileMode.Create, FileAccess.ReadWrite)
                                    While (bytesRead > 0)
                                        outputStream.Write(Buffer, 0, bytesRead)
                                        ReDim Buffer(6499)
                                        bytesRead = riInfo.FileByteStream.Read(Buffer, 0, Buffer.Length)
                                    End While
                                End Using
                                riInfo.FileByteStream.Close()
                                'Calculate download-time and KBps
                                dEndtime = Now
                                Dim lngDownloadTime As Integer = DateDiff(DateInterval.Second, dStarttime, dEndtime)
                                strKbps = ""
                                Dim FI As New FileInfo(strDesitnationFilename)
                                If lngDownloadTime > 0 Then
                                    Dim intKbps As Integer = (FI.Length / lngDownloadTime / 1024)
                                    If lngDownloadTime > 0 Then
                                        strKbps = intKbps.ToString()
                                        If strKbps = "0" Then
                                            strKbps = ""
                                        Else
                                            strKbps = " (" & strKbps & " kbps)"
                                        End If
                                    Else
                                        strKbps = ""
                                    End If
                                End If
                                strSize = FI.Length.ToString() & " bytes"
                                If Int(FI.Length / 1024 / 1024) > 0 Then
                                    strSize = Int(FI.Length / 1024 / 1024).ToString() & " mb"
                                ElseIf Int(FI.Length / 1024) > 0 Then
                                    strSize = Int(FI.Length / 1024).ToString() & " kb"
                                End If
                                LogMessage("• file downloaded to [" & strDesitnationFilename & "] " & strSize & strKbps, LogMessageEnum.eNormal, gAutoLog)
                                'Check delete
                                If Data(7) = "1" Then
                                    'Delete file
                                    strDelError = Proxy.DownloadFileDelete(gInfo.CertificateKEY, Data(6), strFilename)
                                    If strDelError = "OK" Then
                                        LogMessage("• deleted file on remote computer", LogMessageEnum.eNormal, gAutoLog)
                                    Else
                                        LogMessage(strDelError, LogMessageEnum.eError, True)
                                    End If
                                End If
                            Else
                                LogMessage(riInfo.strMessage, LogMessageEnum.eError, True)
                            End If
                        End If
                    Next strFilename
                End If
            End If
            'Abort channel (required, otherwise we can get a runaway client certificated on current user!)
            Try
                CType(Proxy, ICommunicationObject).Abort()
            Catch ex As Exception
                LogMessage(ex.Message, LogMessageEnum.eError, True)
            Finally
                If cFactory IsNot Nothing Then cFactory.Abort()
                cFactory = Nothing
                Proxy = Nothing
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in SecureFileDownload: " & ex.Message, LogMessageEnum.eError, True)
            Return
        Finally
            'Abort channel (required, otherwise we can get a runaway client certificated on current user!)
            If Proxy IsNot Nothing Then
                Try
                    CType(Proxy, ICommunicationObject).Abort()
                Catch ex As Exception
                Finally
                    If cFactory IsNot Nothing Then cFactory.Abort()
                    cFactory = Nothing
                    Proxy = Nothing
                End Try

            End If
        End Try
    End Sub

    Private Sub DoSecureFileUpload(ByVal Data() As String)
        Dim Proxy As wcfRemoteControl.IwcfRemoteControl = Nothing
        Dim cFactory As ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl) = Nothing
        Try
            LogMessage("-- Uploading file [" & Data(1) & "] to [" & Data(5) & "] using " & gInfo.ProductNameShort & " secure webservice ...", LogMessageEnum.eNormal, gAutoLog)
            Dim strServer As String = Data(5)
            Dim strPort As String = gConfiguration.RemoteControlPort
            If strServer.Contains(":") Then
                strServer = Data(5).Split(":")(0)
                strPort = Data(5).Split(":")(1)
            End If
            '-Test if servername is online
            LogMessage("• connecting ...", LogMessageEnum.eNormal, gAutoLog)
            If Not IsHostReachable(strServer, strPort) Then
                LogMessage(">>> ERROR in SecureFileDownload: " & strServer & ":" & strPort & " is not reachable!", LogMessageEnum.eError, True)
                Return
            End If
            '-Install certificate on current user when not exists
            If (Not gMonoWcf) AndAlso (Not InstallCertificate()) Then
                Return
            End If
            '-Check if required certificate exists
            Dim certStore As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            certStore.Open(OpenFlags.ReadOnly)
            Dim certSearchResult As X509Certificate2Collection = certStore.Certificates.Find(X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
            certStore.Close()
            If (Not gMonoWcf) AndAlso certSearchResult.Count = 0 Then
                LogMessage(">>> ERROR in SecureFileUpload: Could not find required certificate!", LogMessageEnum.eError, True)
                Return
            End If
            '-Transfer file from isLoop to webservice
            Dim FI As New FileInfo(Data(1))
            Dim strSize As String = FI.Length.ToString()
            If Int(FI.Length / 1024 / 1024) > 0 Then
                strSize = Int(FI.Length / 1024 / 1024).ToString() & " mb"
            ElseIf Int(FI.Length / 1024) > 0 Then
                strSize = Int(FI.Length / 1024).ToString() & " kb"
            End If
            LogMessage("• uploading [" & Path.GetFileName(Data(1)) & "] (" & strSize & ") ...", LogMessageEnum.eNormal, gAutoLog)
            'Create custom binding
            Dim customBinding As New CustomBinding
            customBinding.OpenTimeout = New TimeSpan(0, 1, 0)
            customBinding.CloseTimeout = New TimeSpan(0, 1, 0)
            customBinding.SendTimeout = New TimeSpan(0, 30, 0)
            customBinding.ReceiveTimeout = New TimeSpan(0, 30, 0)
            '-SSL Stream
            Dim SslBindingElement As New SslStreamSecurityBindingElement
            SslBindingElement.RequireClientCertificate = True
            If Not gMonoWcf Then SslBindingElement.SslProtocols = SslProtocols.None
            If Not gMonoWcf Then customBinding.Elements.Add(SslBindingElement)
            '-Binary encoding mode
            Dim BinaryEncodingBindingElement As New BinaryMessageEncodingBindingElement
            If Not gMonoWcf Then BinaryEncodingBindingElement.CompressionFormat = CompressionFormat.None
            BinaryEncodingBindingElement.ReaderQuotas.MaxStringContentLength = 262144000
            customBinding.Elements.Add(BinaryEncodingBindingElement)
            '-TCP transport mode
            Dim TCPTransportBindingElement As New TcpTransportBindingElement
            TCPTransportBindingElement.MaxReceivedMessageSize = 262144000
            TCPTransportBindingElement.MaxBufferSize = 262144000
            TCPTransportBindingElement.TransferMode = If(gMonoWcf, TransferMode.Buffered, TransferMode.Streamed)
            customBinding.Elements.Add(TCPTransportBindingElement)
            customBinding = New CustomBinding(customBinding)
            '-ClientIdentify
            Dim clientIdentity As EndpointIdentity = If(gMonoWcf, Nothing, EndpointIdentity.CreateX509CertificateIdentity(certSearchResult(0)))
            '-ChannelFactory
            cFactory = New ChannelFactory(Of wcfRemoteControl.IwcfRemoteControl)(customBinding, New EndpointAddress(New Uri("net.tcp://" & strServer & ":" & strPort & "/" & gInfo.RemoteControlService & "fs"), clientIdentity))
            cFactory.Credentials.ServiceCertificate.Authentication.CertificateValidationMode = X509CertificateValidationMode.None
            cFactory.Credentials.ServiceCertificate.Authentication.RevocationMode = X509RevocationMode.NoCheck
            If Not gMonoWcf Then cFactory.Credentials.ClientCertificate.SetCertificate(StoreLocation.CurrentUser, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)
            Proxy = cFactory.CreateChannel
            'Check version
            Dim strVersionOK As String = Proxy.VersionOK(Environment.MachineName, gInfo.rcVersion)
            If strVersionOK <> "OK" Then
                LogMessage("ERROR: Incorrect Remote Control Version", LogMessageEnum.eError, True)
                LogMessage(gInfo.rcUpdateMessage & ", Server version : " & strVersionOK & ", Client version : " & gInfo.rcVersion, LogMessageEnum.eError, True)
            Else
                Dim dStarttime As DateTime = Now
                Dim blnTransferOK As Boolean = True
                Using streamSource As FileStream = New FileStream(Data(1), FileMode.Open, FileAccess.Read)
                    Dim rInfo As New wcfRemoteControl.IwcfRemoteControl.RemoteFileInfo
                    rInfo.FileByteStream = streamSource
                    rInfo.strFilePath = Data(2)
                    rInfo.strOverwrite = Data(3)
                    rInfo.strAutoCreateDirectories = Data(4)
                    rInfo.strPassword = Data(6)
                    rInfo.strKey = gInfo.CertificateKEY
                    Proxy.UploadFile(rInfo)
                    Dim strFileTransferStatus As String = Proxy.FileTransferStatus(gInfo.CertificateKEY, Data(6), Data(2))
                    If strFileTransferStatus <> "OK" Then
                        LogMessage(">>> " & strFileTransferStatus, LogMessageEnum.eError, True)
                        blnTransferOK = False
                    End If
                End Using
                If blnTransferOK Then
                    Dim dEndtime As DateTime = Now
                    Dim lngDownloadTime As Integer = DateDiff(DateInterval.Second, dStarttime, dEndtime)
                    Dim strKbps As String = ""
                    If lngDownloadTime > 0 Then
                        Dim intKbps As Integer = (New FileInfo(Data(1)).Length / lngDownloadTime / 1024)
                        If lngDownloadTime > 0 Then
                            strKbps = intKbps.ToString()
                            If strKbps = "0" Then
                                strKbps = ""
                            Else
                                strKbps = " (" & strKbps & " kbps)"
                            End If
                        Else
                            strKbps = ""
                        End If
                    End If
                    LogMessage("• file uploaded to [" & Data(2) & "] " & Int(New FileInfo(Data(1)).Length / 1024).ToString & " kb" & strKbps, LogMessageEnum.eNormal, gAutoLog)
                End If
            End If
            'Abort channel (required, otherwise we can get a runaway client certificated on current user!)
            Try
                CType(Proxy, ICommunicationObject).Abort()
            Catch ex As Exception
                LogMessage(ex.Message, LogMessageEnum.eError, True)
            Finally
                If cFactory IsNot Nothing Then cFactory.Abort()
                cFactory = Nothing
                Proxy = Nothing
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in SecureFileUpload: " & ex.Message, LogMessageEnum.eError, True)
            Return
        Finally
            'Abort channel (required, otherwise we can get a runaway client certificated on current user!)
            If Proxy IsNot Nothing Then
                Try
                    CType(Proxy, ICommunicationObject).Abort()
                Catch ex As Exception
                Finally
                    If cFactory IsNot Nothing Then cFactory.Abort()
                    cFactory = Nothing
                    Proxy = Nothing
                End Try
            End If
        End Try
    End Sub

    Private Function InstallCertificate() As Boolean
        Try
            Dim certStore As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            certStore.Open(OpenFlags.ReadOnly)
            Dim certSearchResult As X509Certificate2Collection = certStore.Certificates.Find(X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
            certStore.Close()
            If certSearchResult.Count = 0 Then
                'Certificate not installed, install it now (including private key!)
                Dim CertStoreX As New X509Store(StoreName.My, StoreLocation.CurrentUser)
                CertStoreX.Open(OpenFlags.ReadWrite)
                CertStoreX.Add(New X509Certificate2(Application.StartupPath & "\Tools\webservice.key", gInfo.CertificatePW, X509KeyStorageFlags.PersistKeySet))
                CertStoreX.Close()
            End If
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR: InstallCertificate:" & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    Friend Sub DoRestartDaemon(ByVal DaemonIndex As String)
        Dim ARGS As String
        Try
            If DaemonIndex = dInstance Then
                LogMessage("Restarting daemon.....", LogMessageEnum.eNormal, gAutoLog)
            Else
                LogMessage("Restarting daemon#" & DaemonIndex & ".....", LogMessageEnum.eNormal, gAutoLog)
            End If
            '-Restart daemon
            ARGS = "-restart " & gInfo.ServiceName & DaemonIndex
            Process.Start(gInfo.StartupDir & "\Tools\Utilities.exe", ARGS)
            If DaemonIndex = dInstance Then
                gAbort = True
                gRunning = False
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in RestartDaemon: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub


#End Region

End Module
