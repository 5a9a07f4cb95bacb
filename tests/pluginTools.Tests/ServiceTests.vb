Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports Xunit

''' <summary>
''' The commands that talk to outside services (ISSUU, SQL Server Reporting Services, the SMS web service), each
''' pointed at a local server the test starts on 127.0.0.1.
''' </summary>
Public Class ServiceTests

    <Fact>
    Public Sub ISSUUuploadSendsTheSignedFormAndReadsTheAnswer()
        Dim dir As String = NewDir("issuu")
        Dim pdf As String = Path.Combine(dir, "brochure.pdf")
        File.WriteAllText(pdf, "%PDF-1.4 brochure")
        Using server As New LocalServer(Function(req) If(req.Text.Contains("KEY1"),
                                                               (200, "text/xml", "<rsp stat=""ok""><document name=""brochure""/></rsp>"),
                                                               (200, "text/xml", "<rsp stat=""fail""><error code=""010"" message=""Invalid API key"" field=""apiKey""/></rsp>")))
            Using plugin As pluginTools.comClass = NewPlugin("ISSUU-upload")
                Dim args As String() = Data(pdf, server.Url & "1_0", "KEY1", "SECRET", "Brochure", "Spring", "1", "0", "1", "public", "30")
                pluginTools.modISSUUupload.RunISSUUupload(args, args)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
                Dim sent As String = server.Requests.Single().Text
                Assert.Contains("%PDF-1.4 brochure", sent)
                ' the signature is the MD5 of the secret and the fields in name order
                Dim expected As String
                Using md5 As MD5 = MD5.Create()
                    expected = String.Concat(md5.ComputeHash(Encoding.UTF8.GetBytes("SECRETaccesspublicactionissuu.document.uploadapiKeyKEY1commentsAllowedtruedescriptionSpringdownloadablefalseratingsAllowedtruetitleBrochure")).Select(Function(b) b.ToString("x2")))
                End Using
                Assert.Matches("name=""signature""\r?\n\r?\n" & expected, sent)
                ' the service refuses another key: its message is logged as the error
                args = Data(pdf, server.Url & "1_0", "KEY2", "SECRET", "Brochure", "Spring", "1", "0", "1", "public", "30")
                pluginTools.modISSUUupload.RunISSUUupload(args, args)
                Assert.True(plugin.RunError)
                Assert.Contains(">>> ERROR: Invalid API key", ErrorMessage(plugin))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MSreportRendersThroughTheReportServer()
        Dim dir As String = NewDir("msreport")
        Using server As New LocalServer(Function(req)
                                            If req.Headers("Authorization") Is Nothing Then Return (401, "text/plain", "")
                                            If req.Target.Contains("Fail") Then Return (500, "text/plain", "rsProcessingAborted")
                                            Return (200, "application/pdf", "%PDF " & Uri.UnescapeDataString(req.Target))
                                        End Function)
            Using plugin As pluginTools.comClass = NewPlugin("MSreport")
                Dim params As String = "Year" & pluginTools.modEncryption.MASTER_SEP_7 & "2026" & pluginTools.modEncryption.MASTER_SEP_M
                Dim args As String() = Data(server.Url & "ReportServer", "/Sales/Monthly", "LOGIN", "reporter", "pw", Path.Combine(dir, "monthly.pdf"), "PDF", params)
                pluginTools.modMSreport.RunMSreport(args, args)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
                Assert.Equal("%PDF /ReportServer?/Sales/Monthly&rs:Command=Render&rs:Format=PDF&Year=2026", File.ReadAllText(Path.Combine(dir, "monthly.pdf")))
                Assert.Equal("Basic " & Convert.ToBase64String(Encoding.ASCII.GetBytes("reporter:pw")), server.Requests.Last().Headers("Authorization"))
                ' the server fails the report: an error, and no file
                args = Data(server.Url & "ReportServer", "/Sales/Fail", "LOGIN", "reporter", "pw", Path.Combine(dir, "fail.pdf"), "PDF", "")
                pluginTools.modMSreport.RunMSreport(args, args)
                Assert.True(plugin.RunError)
                Assert.False(File.Exists(Path.Combine(dir, "fail.pdf")))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The service's address is fixed in the code: the process's web proxy setting points it at the local server.
    ''' Mono's WCF writes and reads these RPC messages as literal (it has no SOAP encoding), so the local service
    ''' answers in that form; SendSMS's encoded string array can't be read back here, only its request is checked.
    ''' </summary>
    <Fact>
    Public Sub SmsServiceSendsAndAsksForTheStatus()
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        Using server As New LocalServer(Function(req) (200, "text/xml", "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>" &
                                                       "<getSmsStatusResponse xmlns=""urn:smsservice""><getSmsStatusReturn>2</getSmsStatusReturn></getSmsStatusResponse></s:Body></s:Envelope>"))
            Try
                WebRequest.DefaultWebProxy = New WebProxy(server.Url)
                Using plugin As pluginTools.comClass = NewPlugin("SmsService")
                    Dim args As String() = Data("SendSMS", "C1", "pw", "", "Shop", "+46700000000", "Hello" & pluginTools.modEncryption.MASTER_SEP_9 & "there", "0", "", "<smsid>", "", "")
                    pluginTools.modSmsService.RunSmsService(args, args)
                    Dim sent = XDocument.Parse(server.Requests.Last().Text).Descendants(XName.Get("sendSMS", "urn:smsservice")).Single()
                    Assert.Equal("http://sms.datatal.se/v3/soap_server.php", server.Requests.Last().Target)
                    Assert.Equal({"C1", "pw", "", "Shop", "+46700000000", "Hello" & vbLf & "there", "0", ""}, sent.Elements().Select(Function(e) e.Value).ToArray())

                    pluginTools.modCommon.gError = False
                    args = Data("GetSmsStatus", "", "", "", "", "", "", "", "", "", "5512", "<status>")
                    pluginTools.modSmsService.RunSmsService(args, args)
                    Assert.Equal("5512", XDocument.Parse(server.Requests.Last().Text).Descendants(XName.Get("smsId", "urn:smsservice")).Single().Value)
                    Assert.Equal("2", Variable(plugin, "<status>"))
                    Assert.False(plugin.RunError, ErrorMessage(plugin))
                End Using
            Finally
                WebRequest.DefaultWebProxy = proxy
            End Try
        End Using
    End Sub
End Class
