' Stand-in for MailBee.NET (AfterLogic) ImapMail: an IMAP client handed to MailKit's ImapClient.
Imports MailBee.Mime
Imports MailKit
Imports MimeKit

Namespace MailBee.ImapMail

    <Flags> Public Enum EnvelopeParts
        MailBeeEnvelope = 1
    End Enum

    <Flags> Public Enum SystemMessageFlags
        Seen = 1
        Deleted = 8
    End Enum

    Public Enum MessageFlagAction
        Add = 0
        Remove = 1
    End Enum

    ''' <summary>Message UIDs; ToString gives them as an IMAP message set.</summary>
    Public Class UidCollection
        Inherits List(Of Long)
        Public Overrides Function ToString() As String
            Return String.Join(",", Me)
        End Function
    End Class

    Public Class Envelope
        Private ReadOnly _sum As IMessageSummary

        Friend Sub New(sum As IMessageSummary)
            _sum = sum
        End Sub

        Public ReadOnly Property Uid As Long
            Get
                Return _sum.UniqueId.Id
            End Get
        End Property

        Public ReadOnly Property Subject As String
            Get
                Return If(_sum.Envelope.Subject, "")
            End Get
        End Property

        ''' <summary>The envelope's sender, or its From where the server gave no sender.</summary>
        Public ReadOnly Property Sender As EmailAddress
            Get
                Return EmailAddress.FirstOf(If(_sum.Envelope.Sender.Count > 0, _sum.Envelope.Sender, _sum.Envelope.From))
            End Get
        End Property

        Public ReadOnly Property Cc As EmailAddressCollection
            Get
                Return New EmailAddressCollection(_sum.Envelope.Cc)
            End Get
        End Property

        Public Function GetAllRecipients() As EmailAddressCollection
            Return New EmailAddressCollection(_sum.Envelope.To, _sum.Envelope.Cc, _sum.Envelope.Bcc)
        End Function

        ''' <summary>The Date header, local time; Date.MinValue without one.</summary>
        Public ReadOnly Property [Date] As Date
            Get
                Return If(_sum.Envelope.Date.HasValue, _sum.Envelope.Date.Value.LocalDateTime, Date.MinValue)
            End Get
        End Property

        ''' <summary>When the server stored the message (INTERNALDATE).</summary>
        Public ReadOnly Property DateReceived As Date
            Get
                Return If(_sum.InternalDate.HasValue, _sum.InternalDate.Value.LocalDateTime, Date.MinValue)
            End Get
        End Property
    End Class

    Public Class EnvelopeCollection
        Inherits List(Of Envelope)
    End Class

    Public Class Folder
        Public Property Name As String = ""
    End Class

    Public Class FolderCollection
        Inherits List(Of Folder)
    End Class

    Public Class Imap
        Implements IDisposable
        Private ReadOnly _client As New MailKit.Net.Imap.ImapClient
        Private _folder As IMailFolder

        ''' <summary>Milliseconds.</summary>
        Public Property Timeout As Integer
            Get
                Return _client.Timeout
            End Get
            Set(value As Integer)
                _client.Timeout = value
            End Set
        End Property

        ''' <summary>serverName is "host" or "host:port" (143 unless given).</summary>
        Public Function Connect(serverName As String) As Boolean
            Dim host As String = Nothing, port As Integer
            Dim ssl = Server.Options(serverName, 143, host, port)
            _client.Connect(host, port, ssl)
            Return True
        End Function

        Public Function Login(accountName As String, password As String, Optional method As AuthenticationMethods = AuthenticationMethods.Auto) As Boolean
            _client.Authenticate(accountName, password)
            Return True
        End Function

        ''' <summary>Every folder of the personal namespace, by full name.</summary>
        Public Function DownloadFolders(subscribedOnly As Boolean) As FolderCollection
            Dim all As New FolderCollection
            For Each f As IMailFolder In _client.GetFolders(_client.PersonalNamespaces(0), subscribedOnly)
                all.Add(New Folder With {.Name = f.FullName})
            Next
            Return all
        End Function

        Public Function SelectFolder(folderName As String) As Boolean
            _folder = _client.GetFolder(folderName)
            _folder.Open(FolderAccess.ReadWrite)
            Return True
        End Function

        ''' <summary>Runs an IMAP SEARCH (e.g. "ALL", "UNSEEN"); with returnUids the UIDs, else sequence numbers.</summary>
        Public Function Search(returnUids As Boolean, query As String, Optional charset As String = Nothing) As Object
            Dim found As New UidCollection
            Dim uids = CType(_folder, MailKit.Net.Imap.ImapFolder).Search(query).UniqueIds
            If returnUids Then
                found.AddRange(uids.Select(Function(u) CLng(u.Id)))
            Else
                Dim all = _folder.Search(Search.SearchQuery.All)
                found.AddRange(uids.Select(Function(u) CLng(all.IndexOf(u) + 1)))
            End If
            Return found
        End Function

        Public Function DownloadEnvelopes(messageIndexSet As String, indexIsUid As Boolean, Optional parts As EnvelopeParts = EnvelopeParts.MailBeeEnvelope, Optional bodyPreviewSize As Integer = 0) As EnvelopeCollection
            Dim all As New EnvelopeCollection
            Dim items = MessageSummaryItems.Envelope Or MessageSummaryItems.UniqueId Or MessageSummaryItems.InternalDate
            For Each sum As IMessageSummary In _folder.Fetch(Uids(messageIndexSet), items).OrderBy(Function(s) s.UniqueId.Id)
                all.Add(New Envelope(sum))
            Next
            Return all
        End Function

        Public Function DownloadEntireMessage(index As Long, indexIsUid As Boolean) As MailMessage
            Return New MailMessage(_folder.GetMessage(New UniqueId(CUInt(index))), CInt(index))
        End Function

        Public Function SetMessageFlags(messageIndexSet As String, indexIsUid As Boolean, flags As SystemMessageFlags, action As MessageFlagAction) As Boolean
            Dim kitFlags As MessageFlags = MessageFlags.None
            If flags.HasFlag(SystemMessageFlags.Seen) Then kitFlags = kitFlags Or MessageFlags.Seen
            If flags.HasFlag(SystemMessageFlags.Deleted) Then kitFlags = kitFlags Or MessageFlags.Deleted
            If action = MessageFlagAction.Add Then
                _folder.AddFlags(Uids(messageIndexSet), kitFlags, True)
            Else
                _folder.RemoveFlags(Uids(messageIndexSet), kitFlags, True)
            End If
            Return True
        End Function

        ''' <summary>Flags the messages Deleted; Expunge removes them.</summary>
        Public Function DeleteMessages(messageIndexSet As String, indexIsUid As Boolean) As Boolean
            _folder.AddFlags(Uids(messageIndexSet), MessageFlags.Deleted, True)
            Return True
        End Function

        Public Function Expunge() As Boolean
            _folder.Expunge()
            Return True
        End Function

        Public Function Disconnect() As Boolean
            If _client.IsConnected Then _client.Disconnect(True)
            Return True
        End Function

        Private Shared Function Uids(messageIndexSet As String) As IList(Of UniqueId)
            Dim result As IList(Of UniqueId) = Nothing
            If Not UniqueIdSet.TryParse(messageIndexSet, result) Then Throw New ArgumentException("Invalid message set: " & messageIndexSet)
            Return result
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _client.Dispose()
        End Sub
    End Class

End Namespace
