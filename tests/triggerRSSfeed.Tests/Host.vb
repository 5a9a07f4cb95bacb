Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' Plays the engine's part as Trigger_EXTERNAL (032 modCommonDaemons.ExternalTrigger) does and prepares the run as Execute
''' does once the engine has found the trigger registered; tests call modRSSfeed.TriggerRSSfeed. The feeds are
''' files served over HTTP on 127.0.0.1 by a listener in the test process ($TRIGGERRSS_PORT, 18026).
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "triggerRSSfeed.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly WebRoot As String = Path.Combine(Work, "www")
    Friend ReadOnly WebUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("TRIGGERRSS_PORT"), "18026")
    Private _listener As HttpListener

    Friend Function NewTrigger() As triggerRSSfeed.comClass
        StartWebServer()
        ' the trigger keeps its "new articles" state in %TEMP%, as the service's environment sets it
        Environment.SetEnvironmentVariable("TEMP", Work)
        Dim trigger As New triggerRSSfeed.comClass
        trigger.Settings = Settings(LogDir)
        trigger.SettingsRuntime = SettingsRuntime()
        trigger.SettingsDB = SettingsDB()
        triggerRSSfeed.modCommon.gErrorList = New Collection
        triggerRSSfeed.modCommon.bInteractive = False
        Return trigger
    End Function

    Friend Function ErrorMessage(trigger As triggerRSSfeed.comClass) As String
        Return trigger.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>The setup data as frmTriggerSetup saves it: name, address, condition, count, feed type.</summary>
    Friend Function Data(file As String, condition As String, type As String, Optional count As String = "") As String()
        Return {"RSSfeed", WebUrl & "/" & file, condition, count, type}
    End Function

    Friend Sub WriteRss(file As String, ParamArray guids() As String)
        Dim items As String = String.Concat(guids.Select(Function(g) "<item><title>Item " & g & "</title><link>http://example.test/" & g & "</link><description>Text</description><guid>" & g & "</guid></item>"))
        Publish(file, "<?xml version=""1.0""?><rss version=""2.0""><channel><title>News</title><link>http://example.test/</link><description>News</description>" & items & "</channel></rss>")
    End Sub

    Friend Sub WriteAtom(file As String, ParamArray ids() As String)
        Dim entries As String = String.Concat(ids.Select(Function(i) "<entry><title>Entry</title><id>" & i & "</id><updated>2024-01-01T00:00:00Z</updated><link href=""http://example.test/e""/></entry>"))
        Publish(file, "<?xml version=""1.0""?><feed xmlns=""http://www.w3.org/2005/Atom""><title>News</title><id>urn:feed</id><updated>2024-01-01T00:00:00Z</updated>" & entries & "</feed>")
    End Sub

    Private Sub Publish(file As String, xml As String)
        Directory.CreateDirectory(WebRoot)
        IO.File.WriteAllText(Path.Combine(WebRoot, file), xml)
    End Sub

    ''' <summary>Removes the state the trigger keeps between polls for this workflow.</summary>
    Friend Sub ForgetSeenArticles()
        Dim state As String = Path.Combine(Work, "_1_Tests_rssinfo.tmp")
        If IO.File.Exists(state) Then IO.File.Delete(state)
    End Sub

    Private Sub StartWebServer()
        If _listener IsNot Nothing Then Return
        Directory.CreateDirectory(WebRoot)
        _listener = New HttpListener
        _listener.Prefixes.Add(WebUrl & "/")
        _listener.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim ctx As HttpListenerContext = _listener.GetContext()
                                    Dim file As String = Path.Combine(WebRoot, ctx.Request.Url.AbsolutePath.TrimStart("/"c))
                                    If IO.File.Exists(file) Then
                                        Dim body As Byte() = IO.File.ReadAllBytes(file)
                                        ctx.Response.ContentType = "application/xml"
                                        ctx.Response.OutputStream.Write(body, 0, body.Length)
                                    Else
                                        ctx.Response.StatusCode = 404
                                    End If
                                    ctx.Response.Close()
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

End Module
