' Downloads one file from SharePoint to a local path. RunSharePointDownload opens a client context
' on the site URL in Data(7), applies credentials chosen by the mode in Data(3), fetches the file
' at the server-relative path Data(1) as a stream and copies it into the file named by Data(2).
' _RunSharePointDownload does the same job with a WebClient fetching Data(1) directly and supports
' only login or default credentials. Both log progress and report errors through LogMessage
' instead of throwing.
Imports System.IO
Imports System.Net
Imports System.Security
Imports Microsoft.SharePoint.Client
Imports pluginWebServices.modCommon

Module modSharePointDownload
    Friend Sub RunSharePointDownload(Data() As String, orgData() As String)
        Try
            LogMessage("-- Downloading document [" & Data(1) & "] to [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • webservice URL: " & Data(7), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' Mode "LOGIN" uses username Data(4), password Data(5) and domain Data(6); "ONLINE"
            ' uses Data(4) and Data(5) as SharePoint Online credentials; any other value,
            ' including empty, falls back to the default network credentials. This Select only
            ' logs the choice and the one inside the context applies it.
            Select Case Data(3)
                Case "LOGIN"
                    LogMessage(" • using login credentials, username=" & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case "ONLINE"
                    LogMessage(" • using online credentials, username=" & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case Else
                    LogMessage(" • using default network credentials", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End Select

            Using sourceContext As New ClientContext(Data(7))
                With sourceContext
                    Select Case Data(3)
                        Case "LOGIN"
                            .Credentials = New NetworkCredential(Data(4), Data(5), Data(6))
                        Case "ONLINE"

                            ' convert the password to secure string
                            Dim oPWD As New SecureString()
                            ' SharePointOnlineCredentials takes the password as a SecureString, so
                            ' it is appended one character at a time.
                            For Each c As Char In Data(5).ToCharArray()
                                oPWD.AppendChar(c)
                            Next

                            .Credentials = New SharePointOnlineCredentials(Data(4), oPWD)
                        Case Else
                            .Credentials = CredentialCache.DefaultCredentials
                    End Select

                    ' OpenBinaryDirect authenticates with the context's credentials, so they must
                    ' be set before this call.
                    Dim fileInfo As FileInformation = Microsoft.SharePoint.Client.File.OpenBinaryDirect(sourceContext, Data(1))

                    ' FileMode.Create overwrites an existing local file, and both streams are
                    ' closed when the block ends, even if the copy throws.
                    Using responseStream As Stream = fileInfo.Stream, fileStream As New FileStream(Data(2), FileMode.Create, FileAccess.ReadWrite)
                        responseStream.CopyTo(fileStream)
                    End Using

                    LogMessage(" • download operation completed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End With
            End Using

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only "LOGIN" is recognised here and no domain is passed; every other mode, including
    ''' "ONLINE", uses default credentials.
    ''' </summary>
    Friend Sub _RunSharePointDownload(Data() As String, orgData() As String)
        Try
            LogMessage("-- Downloading document [" & Data(1) & "] to [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Using wc As New WebClient
                Select Case Data(3)
                    Case "LOGIN"
                        LogMessage(" • using login credentials, username=" & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        wc.Credentials = New NetworkCredential(Data(4), Data(5))
                    Case Else
                        LogMessage(" • using default network credentials", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        wc.Credentials = CredentialCache.DefaultCredentials
                End Select

                Try
                    ' Data(1) must be a complete URL here, since no base address is set on the
                    ' WebClient.
                    wc.DownloadFile(Data(1), Data(2))
                Catch soapEx As System.Web.Services.Protocols.SoapException
                    ' A SOAP exception is logged with its message and any detail text, and
                    ' execution continues to "-- Done"; any other exception goes to the outer
                    ' catch and skips it.
                    LogMessage(">>> ERROR in " & gCommandName & ", Message: " & soapEx.Message, LogMessageEnum.eError, True)
                    If soapEx.Detail.InnerText <> "" Then
                        LogMessage(">>> ERROR in " & gCommandName & ", Detail: " & soapEx.Detail.InnerText, LogMessageEnum.eError, True)
                    End If
                End Try
            End Using

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
