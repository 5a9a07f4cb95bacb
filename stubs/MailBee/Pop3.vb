' Stand-in for MailBee.NET (AfterLogic) Pop3Mail: a POP3 client handed to MailKit's Pop3Client.
Imports MailBee.Mime
Imports MimeKit

Namespace MailBee.Pop3Mail

    Public Class Pop3
        Implements IDisposable
        Private ReadOnly _client As New MailKit.Net.Pop3.Pop3Client

        ''' <summary>Milliseconds.</summary>
        Public Property Timeout As Integer
            Get
                Return _client.Timeout
            End Get
            Set(value As Integer)
                _client.Timeout = value
            End Set
        End Property

        ''' <summary>serverName is "host" or "host:port" (110 unless given).</summary>
        Public Function Connect(serverName As String) As Boolean
            Dim host As String = Nothing, port As Integer
            Dim ssl = Server.Options(serverName, 110, host, port)
            _client.Connect(host, port, ssl)
            Return True
        End Function

        Public Function Login(accountName As String, password As String) As Boolean
            _client.Authenticate(accountName, password)
            Return True
        End Function

        Public ReadOnly Property InboxMessageCount As Integer
            Get
                Return _client.Count
            End Get
        End Property

        ''' <summary>The headers of every message in the inbox (TOP n 0), numbered from 1.</summary>
        Public Function DownloadMessageHeaders() As MailMessageCollection
            Dim all As New MailMessageCollection
            For i As Integer = 0 To _client.Count - 1
                Using s = _client.GetStream(i, True)
                    all.Add(New MailMessage(MimeMessage.Load(s), i + 1))
                End Using
            Next
            Return all
        End Function

        Public Function DownloadEntireMessage(index As Integer) As MailMessage
            Return New MailMessage(_client.GetMessage(index - 1), index)
        End Function

        ''' <summary>Marks the message; the server removes it when the session ends with Disconnect.</summary>
        Public Function DeleteMessage(index As Integer) As Boolean
            _client.DeleteMessage(index - 1)
            Return True
        End Function

        Public Function Disconnect() As Boolean
            If _client.IsConnected Then _client.Disconnect(True)
            Return True
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _client.Dispose()
        End Sub
    End Class

End Namespace
