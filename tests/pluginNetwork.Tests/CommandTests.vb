Imports System.IO
Imports System.Net
Imports System.Threading
Imports Xunit

''' <summary>
''' One run per command through the module function Execute calls once the licence check has passed. WebLoginTest
''' goes to a small login site this class serves on 127.0.0.1; the drive commands go to the WScript.Network
''' stand-in (stubs/IWshRuntimeLibrary), as there is no Windows networking here.
''' </summary>
Public Class CommandTests
    Implements IClassFixture(Of LoginSite)

    Private ReadOnly Site As LoginSite

    Public Sub New(site As LoginSite)
        Me.Site = site
    End Sub

    Private Function LoginData(url As String, password As String) As String()
        Return Data(url, "uname", "alice", "pword", password, "Login failed", LoginSite.Url & "logout", "1", "<LoginResult>", "1", "<LoginTime>")
    End Function

    <Fact>
    Public Sub WebLoginTestWithTheRightPassword()
        Using plugin As pluginNetwork.comClass = NewPlugin("WebLoginTest")
            Dim args As String() = LoginData(LoginSite.Url & "login", "s3cret")
            pluginNetwork.modWebLoginTest.RunWebLoginTest(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("OK", UpdatedVariable(plugin, "<LoginResult>"))
            Assert.True(Integer.Parse(UpdatedVariable(plugin, "<LoginTime>")) >= 0)
            ' the logout ran in the session the login opened
            Assert.Equal("alice-session", Site.LogoutCookie)
        End Using
    End Sub

    <Fact>
    Public Sub WebLoginTestWithAWrongPasswordOrABrokenSite()
        Using plugin As pluginNetwork.comClass = NewPlugin("WebLoginTest")
            Dim args As String() = LoginData(LoginSite.Url & "login", "wrong")
            pluginNetwork.modWebLoginTest.RunWebLoginTest(args, args)
            Assert.True(plugin.RunError)
            Assert.Equal("FAILED", UpdatedVariable(plugin, "<LoginResult>"))
            Assert.Contains("failed for user alice", ErrorMessage(plugin))

            ' a server error is no login result at all
            plugin.SettingsRuntime.Rows(0)("ErrorMessage") = ""
            pluginNetwork.modCommon.gUpdatedVariables.Rows.Clear()
            args = LoginData(LoginSite.Url & "broken", "s3cret")
            pluginNetwork.modWebLoginTest.RunWebLoginTest(args, args)
            Assert.Contains("500", ErrorMessage(plugin))
            Assert.Null(UpdatedVariable(plugin, "<LoginResult>"))
        End Using
    End Sub

    <Fact>
    Public Sub MapNetworkDriveMapsALetterOrOnlyConnects()
        Using plugin As pluginNetwork.comClass = NewPlugin("MapNetworkDrive")
            pluginNetwork.modMapNetworkDrive.RunMapNetworkDrive(Data("Q:", "\\fileserver\data", "bob", "pw", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' without "map to drive letter" only the share is connected, so Q: is not touched
            pluginNetwork.modMapNetworkDrive.RunMapNetworkDrive(Data("Q:", "\\fileserver\other", "", "", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' the letter is taken now
            pluginNetwork.modMapNetworkDrive.RunMapNetworkDrive(Data("Q:", "\\fileserver\other", "", "", "1"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("already in use", ErrorMessage(plugin))
            pluginNetwork.modUnmapNetworkDrive.RunUnmapNetworkDrive(Data("Q:", "", "DRIVE"), Nothing)
            pluginNetwork.modUnmapNetworkDrive.RunUnmapNetworkDrive(Data("", "\\fileserver\other", "UNC"), Nothing)
        End Using
    End Sub

    <Fact>
    Public Sub UnmapNetworkDriveByLetterOrByPath()
        Using plugin As pluginNetwork.comClass = NewPlugin("UnmapNetworkDrive")
            pluginNetwork.modMapNetworkDrive.RunMapNetworkDrive(Data("R:", "\\fileserver\data", "", "", "1"), Nothing)
            pluginNetwork.modMapNetworkDrive.RunMapNetworkDrive(Data("", "\\fileserver\other", "", "", "0"), Nothing)
            ' both names are given; the mode says which one goes
            pluginNetwork.modUnmapNetworkDrive.RunUnmapNetworkDrive(Data("R:", "\\fileserver\other", "DRIVE"), Nothing)
            pluginNetwork.modUnmapNetworkDrive.RunUnmapNetworkDrive(Data("R:", "\\fileserver\other", "UNC"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            pluginNetwork.modUnmapNetworkDrive.RunUnmapNetworkDrive(Data("R:", "\\fileserver\other", "DRIVE"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("does not exist", ErrorMessage(plugin))
        End Using
    End Sub

End Class

''' <summary>
''' A login site on 127.0.0.1: POST /login takes the fields uname and pword, answers "Welcome" and a session
''' cookie for alice/s3cret and "Login failed" otherwise; GET /logout notes the session cookie it got; /broken
''' answers 500.
''' </summary>
Public Class LoginSite
    Implements IDisposable

    Public Const Url As String = "http://127.0.0.1:18035/"
    Private ReadOnly Listener As New HttpListener
    Public Property LogoutCookie As String

    Public Sub New()
        Listener.Prefixes.Add(Url)
        Listener.Start()
        Dim worker As New Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Private Sub Serve()
        Do While Listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = Listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim body As String = ""
            Select Case ctx.Request.Url.AbsolutePath
                Case "/login"
                    Dim form = Web.HttpUtility.ParseQueryString(New StreamReader(ctx.Request.InputStream).ReadToEnd())
                    If form("uname") = "alice" AndAlso form("pword") = "s3cret" Then
                        ctx.Response.AppendCookie(New Cookie("session", "alice-session", "/"))
                        body = "<html><body>Welcome alice</body></html>"
                    Else
                        body = "<html><body>Login failed: unknown user or wrong password</body></html>"
                    End If
                Case "/logout"
                    LogoutCookie = ctx.Request.Cookies("session")?.Value
                    body = "<html><body>Bye</body></html>"
                Case Else
                    ctx.Response.StatusCode = 500
                    body = "<html><body>Internal error</body></html>"
            End Select
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
            ctx.Response.ContentType = "text/html"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class
