Imports System.Net.Http

Module modWebLoginTest

    ''' <summary>
    ''' Posts the login form to Data(1): field Data(2) holds the user name Data(3), field Data(4) the password
    ''' Data(5). The login failed when the answer contains the text Data(6). After a login the logout URL
    ''' Data(7), if any, is called in the same session. With Data(8)="1" the result (OK or FAILED) goes into
    ''' the variable orgData(9), with Data(10)="1" the time of the login in milliseconds into orgData(11).
    ''' A failed login is an error of the command.
    ''' </summary>
    Friend Sub RunWebLoginTest(ByVal Data() As String, ByVal orgData() As String)
        Try
            LogMessage("-- Testing login at [" & Data(1) & "], username=" & Data(3) & " ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim sResult As String
            Dim lDuration As Long
            ' The handler keeps the session cookies, so the logout belongs to this login.
            Using oHTTP_Handler As New HttpClientHandler
                Using oHTTP As New HttpClient(oHTTP_Handler)
                    Dim oForm As New Dictionary(Of String, String) From {{Data(2), Data(3)}, {Data(4), Data(5)}}
                    Dim oWatch As Stopwatch = Stopwatch.StartNew
                    Dim sPage As String
                    Dim bStatusOK As Boolean
                    Dim sStatus As String
                    Using oHTTP_Response As HttpResponseMessage = oHTTP.PostAsync(Data(1), New FormUrlEncodedContent(oForm)).GetAwaiter.GetResult
                        sPage = oHTTP_Response.Content.ReadAsStringAsync.GetAwaiter.GetResult
                        bStatusOK = oHTTP_Response.IsSuccessStatusCode
                        sStatus = CInt(oHTTP_Response.StatusCode).ToString & " " & oHTTP_Response.ReasonPhrase
                    End Using
                    oWatch.Stop()
                    lDuration = oWatch.ElapsedMilliseconds

                    If sPage.Contains(Data(6)) Then
                        sResult = "FAILED"
                    ElseIf bStatusOK Then
                        sResult = "OK"
                    Else
                        ' neither a login page nor the fail text: the site itself answered with an error
                        Throw New HttpRequestException(sStatus)
                    End If
                    LogMessage(" • login " & sResult & " (" & lDuration.ToString & " ms)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                    If sResult = "OK" AndAlso Data(7) <> "" Then
                        oHTTP.GetAsync(Data(7)).GetAwaiter.GetResult.Dispose()
                        LogMessage(" • logged out at [" & Data(7) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End Using
            End Using

            If Data(8) = "1" Then
                Save2Variable(orgData(9), sResult)
                LogMessage(" • result saved to variable " & orgData(9), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            If Data(10) = "1" Then
                Save2Variable(orgData(11), lDuration.ToString)
                LogMessage(" • duration saved to variable " & orgData(11), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            If sResult = "FAILED" Then
                LogMessage(">>> ERROR in " & gCommandName & ": login at [" & Data(1) & "] failed for user " & Data(3), LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            ' HttpClient wraps network failures, so the inner message names the actual cause.
            Dim sErr As String = ex.InnerException?.Message
            If sErr Is Nothing Then sErr = ex.Message
            LogMessage(">>> ERROR in " & gCommandName & ": " & sErr, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
