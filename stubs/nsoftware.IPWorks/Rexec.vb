' Stand-in for nsoftware IPWorks Rexec and Rshell: BSD rexec (port 512) and rsh (port 514) clients over the framework's sockets.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Namespace nsoftware.IPWorks

    Public Class RexecStdoutEventArgs
        Inherits EventArgs
        Public Property Text As String
        Public Property EOL As Boolean
    End Class
    Public Class RexecStderrEventArgs
        Inherits EventArgs
        Public Property Text As String
        Public Property EOL As Boolean
    End Class
    Public Class RexecDisconnectedEventArgs
        Inherits EventArgs
    End Class
    Public Class RshellStdoutEventArgs
        Inherits EventArgs
        Public Property Text As String
        Public Property EOL As Boolean
    End Class
    Public Class RshellStderrEventArgs
        Inherits EventArgs
        Public Property Text As String
        Public Property EOL As Boolean
    End Class
    Public Class RshellDisconnectedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' One r-service connection: the handshake of rexecd (stderr port, user, password, command) or rshd
    ''' (stderr port, local user, remote user, command, from reserved ports), then the output streams.
    ''' </summary>
    Friend Class RSession
        Friend Main As Socket
        Friend Err As Socket

        Friend Sub Open(rsh As Boolean, remoteHost As String, localPort As Integer, timeoutSec As Integer, fw As Firewall,
                        localUser As String, remoteUser As String, password As String, command As String, withStderr As Boolean)
            Dim host As String = Nothing, port As Integer
            SplitHost(remoteHost, If(rsh, 514, 512), host, port)
            Main = Wire.Connect(host, port, If(rsh AndAlso localPort = 0, -1, localPort), timeoutSec, fw)
            Dim listener As Socket = Nothing
            Try
                Dim errPort As Integer = 0
                If withStderr Then
                    listener = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
                    If rsh Then BindReserved(listener) Else listener.Bind(New IPEndPoint(IPAddress.Any, 0))
                    listener.Listen(1)
                    errPort = CType(listener.LocalEndPoint, IPEndPoint).Port
                End If
                Dim head As String = errPort.ToString() & vbNullChar & If(rsh, localUser, remoteUser) & vbNullChar &
                                     If(rsh, remoteUser, password) & vbNullChar & command & vbNullChar
                Main.Send(Encoding.UTF8.GetBytes(head))
                If listener IsNot Nothing Then
                    If Not listener.Poll(Math.Max(timeoutSec, 1) * 1000000, SelectMode.SelectRead) Then Throw New TimeoutException("The server did not open the stderr connection.")
                    Err = listener.Accept()
                End If
                Dim status As Byte = ReadBytes(Main, 1)(0)
                If status <> 0 Then Throw New Exception(ReadLine(Main).Trim())
            Catch
                Close()
                Throw
            Finally
                If listener IsNot Nothing Then listener.Close()
            End Try
        End Sub

        ''' <summary>Reads both streams until the server closes them, handing on text in lines (EOL) and pieces.</summary>
        Friend Sub Pump(timeoutSec As Integer, emit As Action(Of Boolean, String, Boolean))
            Dim open As New List(Of Socket) From {Main}
            If Err IsNot Nothing Then open.Add(Err)
            Dim pending As New Dictionary(Of Socket, String) From {{Main, ""}}
            If Err IsNot Nothing Then pending(Err) = ""
            Dim deadline As DateTime = DateTime.Now.AddSeconds(timeoutSec)
            Dim buf(8191) As Byte
            While open.Count > 0
                Dim ready As New List(Of Socket)(open)
                Socket.Select(ready, Nothing, Nothing, 200000)
                For Each s As Socket In ready
                    Dim n As Integer = s.Receive(buf)
                    Dim text As String = pending(s) & If(n > 0, Encoding.UTF8.GetString(buf, 0, n), "")
                    Dim lines As String() = text.Split(ChrW(10))
                    For i As Integer = 0 To lines.Length - 2
                        emit(s Is Err, lines(i).TrimEnd(ChrW(13)), True)
                    Next
                    pending(s) = lines(lines.Length - 1)
                    If n = 0 Then
                        If pending(s) <> "" Then emit(s Is Err, pending(s), False)
                        pending(s) = ""
                        open.Remove(s)
                    End If
                Next
                If timeoutSec > 0 AndAlso open.Count > 0 AndAlso DateTime.Now > deadline Then
                    Close()
                    Throw New TimeoutException("Timeout while waiting for the remote command.")
                End If
            End While
            Close()
        End Sub

        Friend Sub Close()
            If Main IsNot Nothing Then Main.Close()
            If Err IsNot Nothing Then Err.Close()
        End Sub
    End Class

    ''' <summary>Settings both clients read through Config("name=value").</summary>
    Public MustInherit Class RComponent
        Implements IDisposable
        Protected Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property LocalPort As Integer
        Public Property RemoteHost As String = ""
        Public Property Timeout As Integer = 60
        Public ReadOnly Property Firewall As New Firewall

        Public Function Config(setting As String) As String
            Dim i As Integer = setting.IndexOf("="c)
            If i < 0 Then Return If(Settings.ContainsKey(setting), Settings(setting), "")
            Settings(setting.Substring(0, i).Trim()) = setting.Substring(i + 1).Trim()
            Return ""
        End Function

        Protected ReadOnly Property StderrEnabled As Boolean
            Get
                Return Not Settings.ContainsKey("EnableStderr") OrElse Settings("EnableStderr").ToLower() <> "false"
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Runs a command through rexecd; output arrives through the events, then OnDisconnected.</summary>
    Public Class Rexec
        Inherits RComponent
        Public Event OnStdout(sender As Object, e As RexecStdoutEventArgs)
        Public Event OnStderr(sender As Object, e As RexecStderrEventArgs)
        Public Event OnDisconnected(sender As Object, e As RexecDisconnectedEventArgs)
        Public Property RemoteUser As String = ""
        Public Property RemotePassword As String = ""

        Public Sub Execute(command As String)
            Dim session As New RSession
            session.Open(False, RemoteHost, LocalPort, Timeout, Firewall, "", RemoteUser, RemotePassword, command, StderrEnabled)
            session.Pump(Timeout, Sub(isErr, text, eol)
                                      If isErr Then
                                          RaiseEvent OnStderr(Me, New RexecStderrEventArgs With {.Text = text, .EOL = eol})
                                      Else
                                          RaiseEvent OnStdout(Me, New RexecStdoutEventArgs With {.Text = text, .EOL = eol})
                                      End If
                                  End Sub)
            RaiseEvent OnDisconnected(Me, New RexecDisconnectedEventArgs)
        End Sub
    End Class

    ''' <summary>Runs a command through rshd as RemoteUser, trusted by the remote .rhosts for this host and local user.</summary>
    Public Class Rshell
        Inherits RComponent
        Public Event OnStdout(sender As Object, e As RshellStdoutEventArgs)
        Public Event OnStderr(sender As Object, e As RshellStderrEventArgs)
        Public Event OnDisconnected(sender As Object, e As RshellDisconnectedEventArgs)
        Public Property RemoteUser As String = ""

        Public Sub Execute(command As String)
            Dim session As New RSession
            Dim user As String = If(RemoteUser <> "", RemoteUser, Environment.UserName)
            session.Open(True, RemoteHost, LocalPort, Timeout, Firewall, Environment.UserName, user, "", command, StderrEnabled)
            session.Pump(Timeout, Sub(isErr, text, eol)
                                      If isErr Then
                                          RaiseEvent OnStderr(Me, New RshellStderrEventArgs With {.Text = text, .EOL = eol})
                                      Else
                                          RaiseEvent OnStdout(Me, New RshellStdoutEventArgs With {.Text = text, .EOL = eol})
                                      End If
                                  End Sub)
            RaiseEvent OnDisconnected(Me, New RshellDisconnectedEventArgs)
        End Sub
    End Class

End Namespace
