' Performs one HTTP request described by the positional Data array and passes the response text to
' a file, a variable or both. Data(1) is the method, Data(2) the URL, Data(3) extra query pairs,
' Data(4) to Data(6) optional Basic credentials, Data(7) headers, Data(8) or Data(9) the body,
' Data(10) to Data(12) file output, Data(13) variable output and Data(16) whether redirects are
' followed. Any exception ends the run with one error log line.
Imports System.Web
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text

Module modWebRequest

    Friend Sub RunWebRequest(ByVal Data() As String, ByVal orgData() As String)
        Try
            LogMessage("-- Executing WebRequest [" & Data(1) & "], URL [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Using oHTTP_Handler As New HttpClientHandler
                oHTTP_Handler.AllowAutoRedirect = CBool(Data(16))

                Using oHTTP As New HttpClient(oHTTP_Handler)

                    Select Case Data(4)
                        Case "BASIC"
                            LogMessage(" • using basic authentication, username=" & Data(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            oHTTP.DefaultRequestHeaders.Authorization = New Headers.AuthenticationHeaderValue("Basic", Convert.ToBase64String(Encoding.UTF8.GetBytes($"{Data(5)}:{Data(6)}")))
                    End Select

                    '--parse data into parameters
                    Dim oUrl As New System.UriBuilder(Data(2))
                    Dim oQuery As System.Collections.Specialized.NameValueCollection = Web.HttpUtility.ParseQueryString(oUrl.Query)
                    If Data(3) <> "" Then
                        ' Pairs are split on MASTER_SEP_M, then each pair on MASTER_SEP_7 into
                        ' name and value. They are appended to any query already in the URL, and a
                        ' repeated name gives name=x&name=y. A pair without the inner separator
                        ' fails on index 1.
                        For Each sAttrib As String In Split(Data(3), MASTER_SEP_M, -1, CompareMethod.Text)
                            If sAttrib <> "" Then
                                Dim sAttribData() As String = Split(sAttrib, MASTER_SEP_7, -1, CompareMethod.Text)
                                oQuery.Add(sAttribData(0), sAttribData(1))
                            End If
                        Next
                        oUrl.Query = oQuery.ToString
                    End If

                    '--build request
                    Dim oHTTP_Request As New HttpRequestMessage(New HttpMethod(Data(1)), oUrl.Uri)
                    ' set default contentType
                    Dim sContentType As String = "text/plain"
                    If Data(7) <> "" Then
                        For Each sHeader As String In Split(Data(7), MASTER_SEP_M, -1, CompareMethod.Text)
                            If sHeader <> "" Then
                                Dim sHeaderData() As String = Split(sHeader, MASTER_SEP_7, -1, CompareMethod.Text)
                                Dim sHedName As String = sHeaderData(0)
                                Dim sHedData As String = sHeaderData(1)
                                ' Content-Type is held aside because HttpRequestMessage.Headers
                                ' rejects content headers. It is applied only when a body is
                                ' attached, and the match is case-sensitive.
                                If sHedName = "Content-Type" Then
                                    sContentType = sHedData
                                Else
                                    oHTTP_Request.Headers.Add(sHedName, sHedData)
                                End If
                            End If
                        Next
                        oUrl.Query = oQuery.ToString
                    End If

                    If oHTTP_Request.Method = HttpMethod.Post Or oHTTP_Request.Method = HttpMethod.Put Or oHTTP_Request.Method = New HttpMethod("PATCH") Then
                        Dim sBody As String = ""
                        ' A file path in Data(8) takes precedence over the inline payload in
                        ' Data(9). If both are empty, an empty body is still sent with the content
                        ' type.
                        If Data(8) <> "" Then
                            'file
                            sBody = IO.File.ReadAllText(Data(8))
                        ElseIf Data(9) <> "" Then
                            'payload block
                            sBody = Data(9).Replace("[CrLf]", vbCrLf)
                        End If

                        oHTTP_Request.Content = New StringContent(sBody)
                        ' sContentType must be a bare media type such as application/json. A value
                        ' with parameters such as charset makes this constructor throw.
                        oHTTP_Request.Content.Headers.ContentType = New Headers.MediaTypeHeaderValue(sContentType)
                    End If

                    Dim sResult As String
                    ' The send blocks until it completes and the status code is never checked, so
                    ' an error response body is saved like a successful one.
                    Using oHTTP_Response As HttpResponseMessage = oHTTP.SendAsync(oHTTP_Request).GetAwaiter.GetResult
                        sResult = oHTTP_Response.Content.ReadAsStringAsync.Result

                    End Using

                    If sResult Is Nothing Then
                        sResult = ""
                    End If

                    If Data(10) = "1" Then

                        LogMessage(" . encoding=" & Data(12), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        IO.File.WriteAllText(Data(11), sResult, GetEncoding(Data(12), ""))
                        LogMessage(" . output saved to file " & Data(11), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    End If

                    If Data(13) = "1" Then
                        'save response to variable
                        If orgData(14) <> "" Then
                            Save2Variable(orgData(14), sResult)
                            LogMessage(" . output saved to variable " & orgData(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Else
                            LogMessage(">>> ERROR: no variable name configured!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If

                    End If

                End Using

            End Using

        Catch ex As Exception
            ' Blocking calls such as .Result wrap the real cause in an outer exception, so the
            ' inner message is preferred when present.
            Dim sErr As String = ex.InnerException?.Message
            If sErr Is Nothing Then sErr = ex.Message
            LogMessage(">>> ERROR in " & gCommandName & ": " & sErr, LogMessageEnum.eError, True)
        Finally
            ' Runs after both success and failure, so the log always ends with "-- Done".
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        End Try

    End Sub

End Module
