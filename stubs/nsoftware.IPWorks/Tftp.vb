' Stand-in for nsoftware IPWorks Tftp: a TFTP client (RFC 1350, octet mode) over the framework's UDP socket.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Namespace nsoftware.IPWorks

    Public Class TftpEndTransferEventArgs
        Inherits EventArgs
    End Class

    Public Class Tftp
        Implements IDisposable
        Public Event OnEndTransfer(sender As Object, e As TftpEndTransferEventArgs)
        ''' <summary>Raised after each DATA block with the bytes moved so far.</summary>
        Public Event BytesTransferred(sender As Object, e As BytesTransferredEventArgs)
        Public Class BytesTransferredEventArgs
            Inherits EventArgs
            Public Property BytesTransferred As Long
        End Class
        ''' <summary>The server, "host" or "host:port" (port 69 unless given).</summary>
        Public Property TFTPServer As String = ""
        Public Property LocalFile As String = ""
        Public Property RemoteFile As String = ""
        ''' <summary>Seconds for the whole transfer (0: none).</summary>
        Public Property Timeout As Integer = 60
        ''' <summary>Seconds before a packet is sent again.</summary>
        Public Property RetransmitTimeout As Integer = 5
        Private _interrupted As Boolean

        ''' <summary>Stops a transfer in progress; before a transfer it only clears an earlier stop.</summary>
        Public Sub Interrupt()
            _interrupted = True
        End Sub

        Public Sub GetFile()
            Using out As New MemoryStream
                Transfer(1, Sub(data, len) out.Write(data, 0, len), Nothing)
                File.WriteAllBytes(LocalFile, out.ToArray())
            End Using
            RaiseEvent OnEndTransfer(Me, New TftpEndTransferEventArgs)
        End Sub

        Public Sub PutFile()
            Transfer(2, Nothing, File.ReadAllBytes(LocalFile))
            RaiseEvent OnEndTransfer(Me, New TftpEndTransferEventArgs)
        End Sub

        ''' <summary>Runs one read (1) or write (2) request: DATA blocks of 512 bytes, each acknowledged.</summary>
        Private Sub Transfer(opcode As Short, receive As Action(Of Byte(), Integer), send As Byte())
            _interrupted = False
            Dim host As String = Nothing, port As Integer
            SplitHost(TFTPServer, 69, host, port)
            Dim server As New IPEndPoint(Resolve(host), port)
            Dim deadline As DateTime = DateTime.Now.AddSeconds(If(Timeout > 0, Timeout, Integer.MaxValue \ 2))
            Using udp As New UdpClient(0, AddressFamily.InterNetwork)
                Dim request As New List(Of Byte) From {0, CByte(opcode)}
                request.AddRange(Encoding.ASCII.GetBytes(RemoteFile)) : request.Add(0)
                request.AddRange(Encoding.ASCII.GetBytes("octet")) : request.Add(0)
                Dim packet As Byte() = request.ToArray()
                Dim peer As IPEndPoint = Nothing
                Dim block As Integer = If(opcode = 1, 1, 0)
                Dim offset As Integer = 0
                Dim lastSize As Integer = 512
                Do
                    ' send the packet, again after each RetransmitTimeout, until the expected answer comes
                    Dim reply As Byte() = Nothing
                    Do
                        If _interrupted Then Throw New OperationCanceledException("Transfer interrupted.")
                        If DateTime.Now > deadline Then Throw New TimeoutException("Timeout: the TFTP server did not answer.")
                        udp.Send(packet, packet.Length, If(peer, server))
                        Dim waitUntil As DateTime = DateTime.Now.AddSeconds(Math.Max(RetransmitTimeout, 1))
                        While reply Is Nothing AndAlso DateTime.Now < waitUntil
                            If Not udp.Client.Poll(100000, SelectMode.SelectRead) Then Continue While
                            Dim from As New IPEndPoint(IPAddress.Any, 0)
                            Dim got As Byte() = udp.Receive(from)
                            If peer IsNot Nothing AndAlso Not from.Equals(peer) Then Continue While
                            If got.Length >= 4 AndAlso got(1) = 5 Then
                                Throw New IOException("TFTP error " & (got(2) * 256 + got(3)) & ": " & Encoding.ASCII.GetString(got, 4, got.Length - 4).TrimEnd(ChrW(0)))
                            End If
                            Dim num As Integer = If(got.Length >= 4, got(2) * 256 + got(3), -1)
                            If opcode = 1 AndAlso got(1) = 3 AndAlso num = (block And &HFFFF) Then reply = got
                            If opcode = 2 AndAlso got(1) = 4 AndAlso num = (block And &HFFFF) Then reply = got
                            If reply IsNot Nothing Then peer = from
                        End While
                    Loop While reply Is Nothing

                    If opcode = 1 Then
                        receive(reply.Skip(4).ToArray(), reply.Length - 4)
                        offset += reply.Length - 4
                        RaiseEvent BytesTransferred(Me, New BytesTransferredEventArgs With {.BytesTransferred = offset})
                        packet = New Byte() {0, 4, reply(2), reply(3)}
                        If reply.Length - 4 < 512 Then
                            udp.Send(packet, packet.Length, peer)
                            Exit Do
                        End If
                    Else
                        If block > 0 Then RaiseEvent BytesTransferred(Me, New BytesTransferredEventArgs With {.BytesTransferred = offset})
                        If block > 0 AndAlso lastSize < 512 Then Exit Do
                        Dim size As Integer = Math.Min(512, send.Length - offset)
                        lastSize = size
                        packet = New Byte(3 + size) {}
                        packet(1) = 3
                        packet(2) = CByte(((block + 1) >> 8) And 255) : packet(3) = CByte((block + 1) And 255)
                        Array.Copy(send, offset, packet, 4, size)
                        offset += size
                    End If
                    block += 1
                Loop
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
