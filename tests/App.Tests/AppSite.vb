Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>The site served by 045_ASP/src/serve.sh (FastCGI host behind nginx) on a free port of 127.0.0.1.</summary>
Public NotInheritable Class AppSite
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly mRun As String
    Private ReadOnly mCookies As New CookieContainer

    Public Shared ReadOnly Property SourceDir As String
        Get
            Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "045_ASP", "src"))
        End Get
    End Property

    ''' <summary>behindLicence serves a copy of the site with behind.aspx, which sets what the licence and role
    ''' checks leave in the session (a licensed administrator, signed in) and goes on to the page in ?to=.</summary>
    Public Sub New(Optional ByVal behindLicence As Boolean = False)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        mRun = Path.Combine(Path.GetTempPath(), "apptest_" & Guid.NewGuid().ToString("N"))
        Dim source As String = SourceDir
        If behindLicence Then
            source = Path.Combine(mRun, "src")
            Directory.CreateDirectory(mRun)
            Process.Start("cp", "-r """ & SourceDir & """ """ & source & """").WaitForExit()
            File.WriteAllText(Path.Combine(source, "site", "behind.aspx"), "<%@ Page Language=""C#"" %><script runat=""server"">" &
                "protected void Page_Load(object s, EventArgs e) { Session[""CheckLicense""] = true; Session[""Role""] = 1; Session[""Create""] = 1; " &
                "System.Web.Security.FormsAuthentication.SetAuthCookie(""obterelwebadmin"", false); Response.Redirect(Request.QueryString[""to""]); }</script>")
        End If
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(source, "serve.sh") & """ " & Port & " """ & mRun & """") With {.UseShellExecute = False})
        p.WaitForExit()
    End Sub

    ''' <summary>The application's error log: c:\web_error.txt in the server's working folder.</summary>
    Public ReadOnly Property ErrorLog As String
        Get
            Dim f As String = Path.Combine(mRun, "c:", "web_error.txt")
            Return If(File.Exists(f), File.ReadAllText(f), "")
        End Get
    End Property

    ''' <summary>GET (or POST of a url-encoded form) with cookies and redirects followed; returns the final address and the page.</summary>
    Public Function GetPage(ByVal page As String, ByRef finalUrl As String, Optional ByVal form As String = Nothing) As String
        Dim url As String = "http://127.0.0.1:" & Port & "/" & page
        For attempt As Integer = 1 To 60
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                request.CookieContainer = mCookies
                request.AllowAutoRedirect = True
                request.Timeout = 120000
                If form IsNot Nothing Then
                    request.Method = "POST"
                    request.ContentType = "application/x-www-form-urlencoded"
                    Using w As New StreamWriter(request.GetRequestStream())
                        w.Write(form)
                    End Using
                End If
                Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                    finalUrl = response.ResponseUri.ToString()
                    Using reader As New StreamReader(response.GetResponseStream())
                        Return reader.ReadToEnd()
                    End Using
                End Using
            Catch ex As WebException When ex.Response Is Nothing OrElse CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.BadGateway
                Threading.Thread.Sleep(500)
            End Try
        Next
        Throw New TimeoutException("The site did not answer on port " & Port)
    End Function

    ''' <summary>Fetches the page, then posts its form back (hidden fields kept) with the given fields, as a browser does.</summary>
    Public Function Submit(ByVal page As String, ByVal fields As Dictionary(Of String, String)) As String
        Dim finalUrl As String = ""
        Dim form As New List(Of String)
        For Each m As Match In Regex.Matches(GetPage(page, finalUrl), "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            form.Add(m.Groups(1).Value & "=" & Uri.EscapeDataString(m.Groups(2).Value))
        Next
        For Each field In fields
            form.Add(field.Key & "=" & Uri.EscapeDataString(field.Value))
        Next
        Return GetPage(page, finalUrl, String.Join("&", form))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pidFile As String In {"nginx.pid", "fastcgi.pid"}
            Dim f As String = Path.Combine(mRun, pidFile)
            If File.Exists(f) Then Process.Start("kill", File.ReadAllText(f).Trim()).WaitForExit()
        Next
    End Sub

End Class
