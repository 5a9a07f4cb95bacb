' Stand-in for nsoftware IPWorks: the firewall settings shared by its components, and the socket work behind them.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Namespace nsoftware.IPWorks

    Public Enum FirewallTypes
        fwNone = 0
        fwTunnel = 1
        fwSOCKS4 = 2
        fwSOCKS5 = 3
    End Enum

    ''' <summary>The firewall (proxy) a component connects through; fwNone connects directly.</summary>
    Public Class Firewall
        Public Property AutoDetect As Boolean
        Public Property FirewallType As FirewallTypes = FirewallTypes.fwNone
        Public Property Host As String = ""
        Public Property Port As Integer
        Public Property User As String = ""
        Public Property Password As String = ""
    End Class

    Friend Module Wire

        ''' <summary>"host" or "host:port": the port after a colon wins over the component's default.</summary>
        Friend Sub SplitHost(value As String, defaultPort As Integer, ByRef host As String, ByRef port As Integer)
            host = If(value, "").Trim()
            port = defaultPort
            Dim i As Integer = host.LastIndexOf(":"c)
            If i > 0 AndAlso host.IndexOf(":"c) = i Then
                port = Integer.Parse(host.Substring(i + 1))
                host = host.Substring(0, i)
            End If
            If host = "" Then Throw New ArgumentException("No remote host given.")
        End Sub

        Friend Function Resolve(host As String) As IPAddress
            Dim ip As IPAddress = Nothing
            If IPAddress.TryParse(host, ip) Then Return ip
            Return Dns.GetHostAddresses(host).First(Function(a) a.AddressFamily = AddressFamily.InterNetwork)
        End Function

        ''' <summary>
        ''' Connects a TCP socket to host:port, from localPort (0: any; -1: the first free reserved port below
        ''' 1024, as the BSD r-services ask), through the firewall when one is set.
        ''' </summary>
        Friend Function Connect(host As String, port As Integer, localPort As Integer, timeoutSec As Integer, fw As Firewall) As Socket
            Dim s As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Try
                If localPort = -1 Then
                    BindReserved(s)
                ElseIf localPort > 0 Then
                    s.Bind(New IPEndPoint(IPAddress.Any, localPort))
                End If
                If timeoutSec > 0 Then s.ReceiveTimeout = timeoutSec * 1000 : s.SendTimeout = timeoutSec * 1000
                Dim useFw As Boolean = fw IsNot Nothing AndAlso fw.FirewallType <> FirewallTypes.fwNone
                If Not useFw Then
                    s.Connect(New IPEndPoint(Resolve(host), port))
                    Return s
                End If
                s.Connect(New IPEndPoint(Resolve(fw.Host), fw.Port))
                Select Case fw.FirewallType
                    Case FirewallTypes.fwTunnel
                        Dim req As String = "CONNECT " & host & ":" & port & " HTTP/1.0" & vbCrLf
                        If fw.User <> "" Then req &= "Proxy-Authorization: Basic " & Convert.ToBase64String(Encoding.ASCII.GetBytes(fw.User & ":" & fw.Password)) & vbCrLf
                        s.Send(Encoding.ASCII.GetBytes(req & vbCrLf))
                        Dim reply As String = ReadLine(s)
                        Do While ReadLine(s) <> ""
                        Loop
                        If reply.Split(" "c).Length < 2 OrElse reply.Split(" "c)(1) <> "200" Then Throw New SocketException(CInt(SocketError.ConnectionRefused))
                    Case FirewallTypes.fwSOCKS4
                        Dim req As New List(Of Byte) From {4, 1, CByte(port >> 8), CByte(port And 255)}
                        req.AddRange(Resolve(host).GetAddressBytes())
                        req.AddRange(Encoding.ASCII.GetBytes(fw.User)) : req.Add(0)
                        s.Send(req.ToArray())
                        If ReadBytes(s, 8)(1) <> 90 Then Throw New SocketException(CInt(SocketError.ConnectionRefused))
                    Case FirewallTypes.fwSOCKS5
                        s.Send(If(fw.User <> "", New Byte() {5, 2, 0, 2}, New Byte() {5, 1, 0}))
                        If ReadBytes(s, 2)(1) = 2 Then
                            Dim auth As New List(Of Byte) From {1, CByte(fw.User.Length)}
                            auth.AddRange(Encoding.ASCII.GetBytes(fw.User)) : auth.Add(CByte(fw.Password.Length)) : auth.AddRange(Encoding.ASCII.GetBytes(fw.Password))
                            s.Send(auth.ToArray())
                            If ReadBytes(s, 2)(1) <> 0 Then Throw New SocketException(CInt(SocketError.AccessDenied))
                        End If
                        Dim req As New List(Of Byte) From {5, 1, 0, 3, CByte(host.Length)}
                        req.AddRange(Encoding.ASCII.GetBytes(host)) : req.Add(CByte(port >> 8)) : req.Add(CByte(port And 255))
                        s.Send(req.ToArray())
                        Dim head As Byte() = ReadBytes(s, 4)
                        If head(1) <> 0 Then Throw New SocketException(CInt(SocketError.ConnectionRefused))
                        ReadBytes(s, If(head(3) = 1, 4, If(head(3) = 4, 16, ReadBytes(s, 1)(0))) + 2)
                End Select
                Return s
            Catch
                s.Close()
                Throw
            End Try
        End Function

        Friend Sub BindReserved(s As Socket)
            For p As Integer = 1023 To 512 Step -1
                Try
                    s.Bind(New IPEndPoint(IPAddress.Any, p))
                    Return
                Catch ex As SocketException
                End Try
            Next
            Throw New SocketException(CInt(SocketError.AddressAlreadyInUse))
        End Sub

        Friend Function ReadBytes(s As Socket, count As Integer) As Byte()
            Dim buf(count - 1) As Byte
            Dim got As Integer = 0
            While got < count
                Dim n As Integer = s.Receive(buf, got, count - got, SocketFlags.None)
                If n = 0 Then Throw New SocketException(CInt(SocketError.ConnectionReset))
                got += n
            End While
            Return buf
        End Function

        Friend Function ReadLine(s As Socket) As String
            Dim sb As New StringBuilder
            Do
                Dim b As Byte = ReadBytes(s, 1)(0)
                If b = 10 Then Exit Do
                If b <> 13 Then sb.Append(ChrW(b))
            Loop
            Return sb.ToString()
        End Function

    End Module

End Namespace
