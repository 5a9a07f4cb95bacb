' Stand-in for nsoftware IPWorks Syslog: a syslog receiver (RFC 3164 and RFC 5424 messages, over UDP and over TCP with RFC 6587 framing) on the framework's sockets.
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions

Namespace nsoftware.IPWorks

    Public Class SyslogPacketInEventArgs
        Inherits EventArgs
        Public Property SourceAddress As String = ""
        Public Property FacilityCode As Integer
        Public Property Facility As String = ""
        Public Property SeverityCode As Integer
        Public Property Severity As String = ""
        ''' <summary>As the sender wrote it; "" when the packet carries none.</summary>
        Public Property Timestamp As String = ""
        Public Property Hostname As String = ""
        Public Property Message As String = ""
    End Class

    Public Class SyslogErrorEventArgs
        Inherits EventArgs
        Public Property Description As String = ""
    End Class

    ''' <summary>
    ''' While Active, listens on every local address at RemotePort, on UDP (one message a datagram) and on TCP
    ''' (octet-counted or line-ended frames). A message without a valid "&lt;PRI&gt;" is reported through OnError.
    ''' Events come on the receiving threads, or through InvokeThrough when that asks for it.
    ''' </summary>
    Public Class Syslog
        Public Event OnPacketIn(sender As Object, e As SyslogPacketInEventArgs)
        Public Event OnError(sender As Object, e As SyslogErrorEventArgs)

        Public Property RemoteHost As String = ""
        ''' <summary>The syslog port, on which it listens (017 gives its SYSLOGDAEMONPORT here).</summary>
        Public Property RemotePort As Integer = 514
        Public Property InvokeThrough As ISynchronizeInvoke

        Private _udp As UdpClient
        Private _tcp As TcpListener
        Private _active As Boolean

        Private Shared ReadOnly Facilities As String() = {"kern", "user", "mail", "daemon", "auth", "syslog", "lpr", "news", "uucp", "cron", "authpriv", "ftp", "ntp", "audit", "alert", "clock", "local0", "local1", "local2", "local3", "local4", "local5", "local6", "local7"}
        Private Shared ReadOnly Severities As String() = {"emerg", "alert", "crit", "err", "warning", "notice", "info", "debug"}

        ''' <summary>The one setting given (GuiAvailable=False) is how this receiver works anyway: it needs no window.</summary>
        Public Function Config(setting As String) As String
            Return ""
        End Function

        Public Property Active As Boolean
            Get
                Return _active
            End Get
            Set(value As Boolean)
                If value = _active Then Return
                If value Then
                    _udp = New UdpClient(New IPEndPoint(IPAddress.Any, RemotePort))
                    _tcp = New TcpListener(IPAddress.Any, RemotePort)
                    _tcp.Start()
                    _active = True
                    Start(AddressOf ReceiveUdp)
                    Start(AddressOf AcceptTcp)
                Else
                    _active = False
                    _udp.Close()
                    _tcp.Stop()
                End If
            End Set
        End Property

        Private Shared Sub Start(work As Threading.ThreadStart)
            Dim t As New Threading.Thread(work)
            t.IsBackground = True
            t.Start()
        End Sub

        Private Sub ReceiveUdp()
            Do While _active
                Try
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim data As Byte() = _udp.Receive(from)
                    Packet(from.Address.ToString(), Encoding.UTF8.GetString(data))
                Catch ex As Exception
                    If _active Then Raise(New SyslogErrorEventArgs With {.Description = ex.Message})
                End Try
            Loop
        End Sub

        Private Sub AcceptTcp()
            Do While _active
                Try
                    Dim client As TcpClient = _tcp.AcceptTcpClient()
                    Start(Sub() ReceiveTcp(client))
                Catch ex As Exception
                    If _active Then Raise(New SyslogErrorEventArgs With {.Description = ex.Message})
                End Try
            Loop
        End Sub

        ''' <summary>RFC 6587: "LEN SP MSG" (octet counting) or a message ended by LF (or NUL).</summary>
        Private Sub ReceiveTcp(client As TcpClient)
            Dim source As String = CType(client.Client.RemoteEndPoint, IPEndPoint).Address.ToString()
            Try
                Using client
                    Dim s As NetworkStream = client.GetStream()
                    Dim frame As New List(Of Byte)
                    Dim b As Integer = s.ReadByte()
                    Do While b >= 0 AndAlso _active
                        If frame.Count = 0 AndAlso b >= AscW("1"c) AndAlso b <= AscW("9"c) Then
                            Dim len As Integer = b - AscW("0"c)
                            b = s.ReadByte()
                            Do While b >= AscW("0"c) AndAlso b <= AscW("9"c)
                                len = len * 10 + b - AscW("0"c)
                                b = s.ReadByte()
                            Loop
                            Dim msg(len - 1) As Byte
                            Dim got As Integer = 0
                            Do While got < len
                                Dim n As Integer = s.Read(msg, got, len - got)
                                If n = 0 Then Exit Do
                                got += n
                            Loop
                            Packet(source, Encoding.UTF8.GetString(msg, 0, got))
                        ElseIf b = 10 OrElse b = 0 Then
                            If frame.Count > 0 Then Packet(source, Encoding.UTF8.GetString(frame.ToArray()).TrimEnd(ChrW(13)))
                            frame.Clear()
                        Else
                            frame.Add(CByte(b))
                        End If
                        b = s.ReadByte()
                    Loop
                    If frame.Count > 0 Then Packet(source, Encoding.UTF8.GetString(frame.ToArray()).TrimEnd(ChrW(13)))
                End Using
            Catch ex As Exception
                If _active Then Raise(New SyslogErrorEventArgs With {.Description = ex.Message})
            End Try
        End Sub

        Private Sub Packet(source As String, text As String)
            Dim m As Match = Regex.Match(text, "^<(\d{1,3})>(.*)$", RegexOptions.Singleline)
            If Not m.Success OrElse CInt(m.Groups(1).Value) > 191 Then
                Raise(New SyslogErrorEventArgs With {.Description = "Malformed syslog packet from " & source & ": " & text})
                Return
            End If
            Dim pri As Integer = CInt(m.Groups(1).Value)
            Dim e As New SyslogPacketInEventArgs With {
                .SourceAddress = source,
                .FacilityCode = pri \ 8, .Facility = Facilities(pri \ 8),
                .SeverityCode = pri Mod 8, .Severity = Severities(pri Mod 8)}
            Dim rest As String = m.Groups(2).Value
            ' RFC 5424: VERSION SP TIMESTAMP SP HOSTNAME SP APP-NAME SP PROCID SP MSGID SP STRUCTURED-DATA [SP MSG]
            Dim r5424 As Match = Regex.Match(rest, "^1 (\S+) (\S+) \S+ \S+ \S+ (-|(?:\[(?:[^\]\\]|\\.)*\])+) ?(.*)$", RegexOptions.Singleline)
            ' RFC 3164: TIMESTAMP ("Mmm dd hh:mm:ss") SP HOSTNAME SP MSG
            Dim r3164 As Match = Regex.Match(rest, "^([A-Z][a-z]{2} [ \d]\d \d\d:\d\d:\d\d) (\S+) ?(.*)$", RegexOptions.Singleline)
            If r5424.Success Then
                e.Timestamp = If(r5424.Groups(1).Value = "-", "", r5424.Groups(1).Value)
                e.Hostname = If(r5424.Groups(2).Value = "-", source, r5424.Groups(2).Value)
                e.Message = r5424.Groups(4).Value.TrimStart(ChrW(&HFEFF))
            ElseIf r3164.Success Then
                e.Timestamp = r3164.Groups(1).Value
                e.Hostname = r3164.Groups(2).Value
                e.Message = r3164.Groups(3).Value
            Else
                ' no header: the sender is the host
                e.Hostname = source
                e.Message = rest
            End If
            Raise(e)
        End Sub

        Private Sub Raise(e As EventArgs)
            If InvokeThrough IsNot Nothing AndAlso InvokeThrough.InvokeRequired Then
                InvokeThrough.Invoke(New Action(Of EventArgs)(AddressOf RaiseHere), New Object() {e})
            Else
                RaiseHere(e)
            End If
        End Sub

        Private Sub RaiseHere(e As EventArgs)
            If TypeOf e Is SyslogPacketInEventArgs Then
                RaiseEvent OnPacketIn(Me, CType(e, SyslogPacketInEventArgs))
            Else
                RaiseEvent OnError(Me, CType(e, SyslogErrorEventArgs))
            End If
        End Sub

    End Class

End Namespace
