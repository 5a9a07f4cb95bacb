Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>The site served by 045_ASP/src/serve.sh (FastCGI host behind nginx) on a free port of 127.0.0.1.</summary>
Public NotInheritable Class AppSite
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly mRun As String

    Public Shared ReadOnly Property SourceDir As String
        Get
            Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "045_ASP", "src"))
        End Get
    End Property

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        mRun = Path.Combine(Path.GetTempPath(), "apptest_" & Guid.NewGuid().ToString("N"))
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(SourceDir, "serve.sh") & """ " & Port & " """ & mRun & """") With {.UseShellExecute = False})
        p.WaitForExit()
    End Sub

    ''' <summary>GET with cookies and redirects followed; returns the final address and the page.</summary>
    Public Function GetPage(ByVal page As String, ByRef finalUrl As String) As String
        Dim cookies As New CookieContainer
        Dim url As String = "http://127.0.0.1:" & Port & "/" & page
        For attempt As Integer = 1 To 60
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                request.CookieContainer = cookies
                request.AllowAutoRedirect = True
                request.Timeout = 120000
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

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pidFile As String In {"nginx.pid", "fastcgi.pid"}
            Dim f As String = Path.Combine(mRun, pidFile)
            If File.Exists(f) Then Process.Start("kill", File.ReadAllText(f).Trim()).WaitForExit()
        Next
    End Sub

End Class
