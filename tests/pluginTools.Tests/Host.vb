Imports System.IO
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables the way 032 modCommonAll does, hands them to a new
''' comClass as the run path (modCommonDaemons.RunCommandsSubSub) does, and prepares a run as Execute does once the licence
''' check has passed. Tests then call the run module that Execute would call.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginTools.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")

    Friend Function NewPlugin(command As String) As pluginTools.comClass
        Dim plugin As New pluginTools.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginTools.modCommon.gCommandName = command
        pluginTools.modCommon.gError = False
        pluginTools.modCommon.gUpdatedVariables.Rows.Clear()
        pluginTools.modCommon.gRecordData = New DataTable
        pluginTools.modCommon.gRecordDataSet = New DataSet
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: slot 0 is the command, the setup fields follow.</summary>
    Friend Function Data(ParamArray fields() As String) As String()
        Return New String() {""}.Concat(fields).ToArray()
    End Function

    Friend Function ErrorMessage(plugin As pluginTools.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>The value the plugin hands back to the engine for a variable ("&lt;name&gt;").</summary>
    Friend Function Variable(plugin As pluginTools.comClass, name As String) As String
        Dim row = plugin.UpdatedVariables.Select("varName = '" & name & "'").LastOrDefault()
        Return If(row Is Nothing, Nothing, row("varValue").ToString())
    End Function

    ''' <summary>Everything the plugin wrote to its workflow logs so far.</summary>
    Friend Function WorkflowLog() As String
        If Not Directory.Exists(LogDir) Then Return ""
        Return String.Join(vbLf, Directory.GetFiles(LogDir, "*.log", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f)))
    End Function

    Friend Function NewDir(name As String) As String
        Dim dir As String = Path.Combine(Work, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

End Module

''' <summary>Small helpers the tests use to make their inputs.</summary>
Friend Module Inputs
    ''' <summary>Runs a program of this machine (openssl, sleep ...) and returns its exit code.</summary>
    Friend Function Run(exe As String, args As String) As Integer
        Using p As Process = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
            p.StandardOutput.ReadToEnd() : p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    ''' <summary>A self-signed certificate: cert.pfx (password "secret", with key), cert.cer (public part).</summary>
    Friend Function MakeCertificate(dir As String, name As String) As String
        Dim b As String = Path.Combine(dir, name)
        Run("openssl", $"req -x509 -newkey rsa:2048 -nodes -keyout ""{b}.key"" -out ""{b}.pem"" -subj ""/CN={name}"" -days 2")
        Run("openssl", $"pkcs12 -export -inkey ""{b}.key"" -in ""{b}.pem"" -out ""{b}.pfx"" -passout pass:secret -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1")
        Run("openssl", $"x509 -in ""{b}.pem"" -outform DER -out ""{b}.cer""")
        Return b
    End Function

    ''' <summary>One request as the local server got it.</summary>
    Friend Class Request
        Public Method As String, Target As String, Body As Byte()
        Public ReadOnly Headers As New Specialized.NameValueCollection(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Property Text As String
            Get
                Return System.Text.Encoding.UTF8.GetString(Body)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A local HTTP server on 127.0.0.1 for the outside services (ISSUU, SSRS, the SMS web service, also as a web
    ''' proxy): answers each request with what respond returns (status, content type, body) and keeps the requests.
    ''' </summary>
    Friend Class LocalServer
        Implements IDisposable
        Private ReadOnly lListener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 18049)
        Public ReadOnly Requests As New List(Of Request)
        Public ReadOnly Url As String = "http://127.0.0.1:18049/"

        Public Sub New(respond As Func(Of Request, (Status As Integer, ContentType As String, Body As String)))
            lListener.Start()
            Dim t As New Threading.Thread(Sub()
                                               Try
                                                   Do
                                                       Using client = lListener.AcceptTcpClient(), stream = client.GetStream()
                                                           Dim req As Request = Read(stream)
                                                           SyncLock Requests
                                                               Requests.Add(req)
                                                           End SyncLock
                                                           Dim answer = respond(req)
                                                           Dim body As Byte() = Text.Encoding.UTF8.GetBytes(answer.Body)
                                                           Dim head As String = $"HTTP/1.1 {answer.Status} X{vbCrLf}Content-Type: {answer.ContentType}{vbCrLf}Content-Length: {body.Length}{vbCrLf}Connection: close{vbCrLf}" &
                                                               If(answer.Status = 401, "WWW-Authenticate: Basic realm=""local""" & vbCrLf, "") & vbCrLf
                                                           Dim headBytes As Byte() = Text.Encoding.ASCII.GetBytes(head)
                                                           stream.Write(headBytes, 0, headBytes.Length)
                                                           stream.Write(body, 0, body.Length)
                                                       End Using
                                                   Loop
                                               Catch ex As Exception
                                               End Try
                                           End Sub) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Shared Function Read(stream As Net.Sockets.NetworkStream) As Request
            Dim req As New Request
            Dim line As String = ReadLine(stream)
            req.Method = line.Split(" "c)(0) : req.Target = line.Split(" "c)(1)
            line = ReadLine(stream)
            Do While line <> ""
                req.Headers.Add(line.Substring(0, line.IndexOf(":"c)), line.Substring(line.IndexOf(":"c) + 1).Trim())
                line = ReadLine(stream)
            Loop
            If req.Headers("Expect") = "100-continue" Then
                Dim go As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                stream.Write(go, 0, go.Length)
            End If
            req.Body = New Byte(CInt(If(req.Headers("Content-Length"), "0")) - 1) {}
            Dim count As Integer = 0
            Do While count < req.Body.Length
                count += stream.Read(req.Body, count, req.Body.Length - count)
            Loop
            Return req
        End Function

        Private Shared Function ReadLine(stream As Net.Sockets.NetworkStream) As String
            Dim sb As New Text.StringBuilder
            Do
                Dim b As Integer = stream.ReadByte()
                If b < 0 OrElse b = 10 Then Exit Do
                If b <> 13 Then sb.Append(ChrW(b))
            Loop
            Return sb.ToString()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            lListener.Stop()
        End Sub
    End Class
End Module
