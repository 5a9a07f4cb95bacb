''' <summary>
''' Checks whether a SharePoint site answers by calling GetListCollection on its Lists web service,
''' using credentials picked by the sign-in mode, and stores "OK" or "UNREACHABLE" in the named
''' result variable. The mode in Data(2) is switched on twice: once for the log line and once to set
''' up the proxy. The two switches must therefore keep the same cases.
''' </summary>
Module modSharePointTest

    ''' <summary>
    ''' Data(1) is the base URL, Data(2) the sign-in mode, Data(3) to Data(5) user name, password
    ''' and domain; orgData(6) names the result variable.
    ''' </summary>
    Friend Sub RunSharePointTest(ByVal Data() As String, ByVal orgData() As String)

        Try

            ' The greedy pattern removes the last "/_vti_bin" regardless of case, so a base ending
            ' in "/site/_vti_bin" is logged as ending in "/site". Text without that segment is
            ' logged unchanged.
            LogMessage("-- Testing reachability of SharePoint site [" & System.Text.RegularExpressions.Regex.Replace(Data(1), "^(.+)/_vti_bin", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • webservice URL: " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' Matching is exact and case-sensitive, so any other value, including an empty one,
            ' means default network credentials.
            Select Case Data(2)
                Case "LOGIN"
                    LogMessage(" • using login credentials, username=" & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case "ONLINE"
                    LogMessage(" • using online credentials, username=" & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case Else
                    LogMessage(" • using default network credentials", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End Select

            ' Any exception other than a SOAP fault, including one thrown during sign-in, lands in
            ' this Catch and stores "UNREACHABLE".
            Try

                ' Leaving the Using block disposes the proxy before the result is logged and
                ' saved.
                Using sListApi As New SharePointLists

                    With sListApi

                        ' The fixed service path is appended to Data(1) exactly as given.
                        .Url = Data(1) & "/_vti_bin/Lists.asmx"

                        Select Case Data(2)

                            Case "LOGIN"
                                .Credentials = New System.Net.NetworkCredential(Data(3), Data(4), Data(5))

                            Case "ONLINE"
                                ' An invalid base URL makes New Uri throw, and the enclosing Catch
                                ' turns that into "UNREACHABLE".
                                .CookieContainer = GetAuthCookies(New System.Uri(Data(1)), Data(3), Data(4))
                                ' When no sign-in cookies come back, the site is treated as
                                ' unreachable.
                                If .CookieContainer Is Nothing Then
                                    Throw New System.InvalidOperationException("No sign-in cookies were returned.")
                                End If

                            Case Else
                                .Credentials = System.Net.CredentialCache.DefaultCredentials

                        End Select

                        Try
                            ' This call is the probe itself; the returned collection is not
                            ' otherwise used.
                            Dim oListCollectionNode = .GetListCollection
                            ' If the call returns Nothing, reading ChildNodes throws an exception
                            ' that is not a SOAP fault, so the result becomes "UNREACHABLE".
                            Dim oChildNodes As System.Xml.XmlNodeList = oListCollectionNode.ChildNodes

                        Catch SoapEx As System.Web.Services.Protocols.SoapException
                            ' A SOAP fault is always logged as an error, whatever AutoLog says,
                            ' but execution continues and "OK" is still stored.
                            LogMessage(">>> ERROR in " & gCommandName & ", Message: " & SoapEx.Message, LogMessageEnum.eError, True)
                            If SoapEx.Detail IsNot Nothing AndAlso SoapEx.Detail.InnerText <> "" Then
                                LogMessage(">>> ERROR in " & gCommandName & ", Detail: " & SoapEx.Detail.InnerText, LogMessageEnum.eError, True)
                            End If
                        End Try

                    End With

                End Using

                LogMessage(" • SharePoint server is OK", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Save2Variable(orgData(6), "OK")

            Catch ex As Exception

                LogMessage(" • SharePoint server is UNREACHABLE", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                ' If Save2Variable throws here, the outer Catch logs the error.
                Save2Variable(orgData(6), "UNREACHABLE")

            End Try

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            ' This is also reached when Data is too short for the log lines above, before any
            ' result is stored.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
