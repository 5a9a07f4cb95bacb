' Stand-in for nsoftware IPWorks Rcp: copies one file with the rcp protocol, the remote "rcp -f/-t" started through rexec or rsh.
Imports System.IO
Imports System.Text

Namespace nsoftware.IPWorks

    ''' <summary>How the remote rcp is started: the first value through rexecd (user and password), the second through rshd.</summary>
    Public Enum RcpProtocols
        raHTTP = 0
        raHTTPS = 1
    End Enum

    Public Class Rcp
        Inherits RComponent
        Public Property Protocol As RcpProtocols = RcpProtocols.raHTTP
        Public Property User As String = ""
        Public Property Password As String = ""
        Public Property LocalFile As String = ""
        Public Property RemoteFile As String = ""

        Private Function Start(command As String) As RSession
            Dim session As New RSession
            Dim account As String = If(User <> "", User, Environment.UserName)
            If Protocol = RcpProtocols.raHTTP Then
                session.Open(False, RemoteHost, LocalPort, Timeout, Firewall, "", account, Password, command, False)
            Else
                session.Open(True, RemoteHost, LocalPort, Timeout, Firewall, Environment.UserName, account, "", command, False)
            End If
            Return session
        End Function

        ''' <summary>The remote side's answer: 0 is fine, 1 and 2 carry an error line.</summary>
        Private Shared Sub Ack(session As RSession)
            Dim b As Byte = ReadBytes(session.Main, 1)(0)
            If b <> 0 Then Throw New IOException(ReadLine(session.Main).Trim())
        End Sub

        ''' <summary>Downloads RemoteFile to LocalFile.</summary>
        Public Sub GetFile()
            Dim session As RSession = Start("rcp -f " & Quote(RemoteFile))
            Try
                session.Main.Send(New Byte() {0})
                Dim kind As Byte = ReadBytes(session.Main, 1)(0)
                Dim header As String = ReadLine(session.Main)
                If kind <> AscW("C"c) Then Throw New IOException(header.Trim())
                Dim size As Long = Long.Parse(header.Split(" "c)(1))
                session.Main.Send(New Byte() {0})
                Using out As New FileStream(LocalFile, FileMode.Create, FileAccess.Write)
                    Dim buf(65535) As Byte
                    Dim left As Long = size
                    While left > 0
                        Dim n As Integer = session.Main.Receive(buf, CInt(Math.Min(buf.Length, left)), System.Net.Sockets.SocketFlags.None)
                        If n = 0 Then Throw New IOException("Connection closed during the transfer.")
                        out.Write(buf, 0, n)
                        left -= n
                    End While
                End Using
                Ack(session)
                session.Main.Send(New Byte() {0})
            Finally
                session.Close()
            End Try
        End Sub

        ''' <summary>Uploads LocalFile to RemoteFile.</summary>
        Public Sub PutFile()
            Dim data As Byte() = File.ReadAllBytes(LocalFile)
            Dim session As RSession = Start("rcp -t " & Quote(RemoteFile))
            Try
                Ack(session)
                session.Main.Send(Encoding.UTF8.GetBytes("C0644 " & data.Length & " " & Path.GetFileName(LocalFile) & vbLf))
                Ack(session)
                session.Main.Send(data)
                session.Main.Send(New Byte() {0})
                Ack(session)
            Finally
                session.Close()
            End Try
        End Sub

        Private Shared Function Quote(value As String) As String
            Return "'" & value.Replace("'", "'\''") & "'"
        End Function
    End Class

End Namespace
