' Stand-in for MailBee.NET (AfterLogic) Mime: a message, its addresses and attachments, read with MimeKit.
Imports System.IO
Imports MimeKit
Imports MimeKit.Tnef
Imports MimeKit.Utils

Namespace MailBee.Mime

    Public Class EmailAddress
        Public Property DisplayName As String = ""
        Public Property Email As String = ""

        Friend Shared Function FirstOf(list As InternetAddressList) As EmailAddress
            Dim box As MailboxAddress = If(list Is Nothing, Nothing, list.Mailboxes.FirstOrDefault())
            If box Is Nothing Then Return New EmailAddress
            Return New EmailAddress With {.DisplayName = If(box.Name, ""), .Email = If(box.Address, "")}
        End Function
    End Class

    Public Class EmailAddressCollection
        Inherits List(Of EmailAddress)
        Private ReadOnly _text As String

        Friend Sub New(ParamArray lists As InternetAddressList())
            Dim all As New InternetAddressList
            For Each l As InternetAddressList In lists
                If l Is Nothing Then Continue For
                For Each box As MailboxAddress In l.Mailboxes
                    Add(New EmailAddress With {.DisplayName = If(box.Name, ""), .Email = If(box.Address, "")})
                    all.Add(box)
                Next
            Next
            _text = all.ToString()
        End Sub

        ''' <summary>The addresses as one header value: "Name &lt;a@b&gt;, c@d".</summary>
        Public ReadOnly Property AsString As String
            Get
                Return _text
            End Get
        End Property
    End Class

    Public Class Attachment
        Private ReadOnly _part As MimePart

        Friend Sub New(part As MimePart)
            _part = part
        End Sub

        Public ReadOnly Property Filename As String
            Get
                Return If(_part.FileName, "")
            End Get
        End Property

        Public ReadOnly Property IsTnef As Boolean
            Get
                Return TypeOf _part Is TnefPart OrElse _part.ContentType.IsMimeType("application", "ms-tnef")
            End Get
        End Property

        Public ReadOnly Property IsFile As Boolean
            Get
                Return Filename <> ""
            End Get
        End Property

        ''' <summary>Writes the decoded content; an existing file is replaced only with overwrite.</summary>
        Public Function Save(filename As String, overwrite As Boolean) As Boolean
            Using out As New FileStream(filename, If(overwrite, FileMode.Create, FileMode.CreateNew))
                _part.Content.DecodeTo(out)
            End Using
            Return True
        End Function

        ''' <summary>The files packed in a winmail.dat (TNEF) attachment.</summary>
        Public Function GetAttachmentsFromTnef() As AttachmentCollection
            Dim tnef As TnefPart = TryCast(_part, TnefPart)
            If tnef Is Nothing Then
                tnef = New TnefPart
                Using buffer As New MemoryStream
                    _part.Content.DecodeTo(buffer)
                    buffer.Position = 0
                    tnef.Content = New MimeContent(New MemoryStream(buffer.ToArray()))
                End Using
            End If
            Return New AttachmentCollection(tnef.ExtractAttachments().OfType(Of MimePart)())
        End Function
    End Class

    Public Class AttachmentCollection
        Inherits List(Of Attachment)

        Friend Sub New(parts As IEnumerable(Of MimePart))
            For Each p As MimePart In parts
                Add(New Attachment(p))
            Next
        End Sub

        ''' <summary>Saves every file into folder, replacing files of the same name.</summary>
        Public Sub SaveAll(folder As String)
            For Each a As Attachment In Me
                If a.IsFile Then a.Save(Path.Combine(folder, Path.GetFileName(a.Filename)), True)
            Next
        End Sub
    End Class

    Public Class MailMessage
        Private ReadOnly _msg As MimeMessage

        Friend Sub New(msg As MimeMessage, index As Integer)
            _msg = msg
            IndexOnServer = index
        End Sub

        ''' <summary>The message's number on the server (from 1).</summary>
        Public ReadOnly Property IndexOnServer As Integer

        Public ReadOnly Property From As EmailAddress
            Get
                Return EmailAddress.FirstOf(_msg.From)
            End Get
        End Property

        Public ReadOnly Property Subject As String
            Get
                Return If(_msg.Subject, "")
            End Get
        End Property

        Public ReadOnly Property Cc As EmailAddressCollection
            Get
                Return New EmailAddressCollection(_msg.Cc)
            End Get
        End Property

        Public Function GetAllRecipients() As EmailAddressCollection
            Return New EmailAddressCollection(_msg.To, _msg.Cc, _msg.Bcc)
        End Function

        ''' <summary>The Date header, local time; Date.MinValue without one.</summary>
        Public ReadOnly Property DateSent As Date
            Get
                Return If(_msg.Headers.Contains(HeaderId.Date), _msg.Date.LocalDateTime, Date.MinValue)
            End Get
        End Property

        ''' <summary>The date the last server stamped in its Received header; Date.MinValue without one.</summary>
        Public ReadOnly Property DateReceived As Date
            Get
                Dim received As String = _msg.Headers(HeaderId.Received)
                Dim value As DateTimeOffset
                If received IsNot Nothing AndAlso received.Contains(";") AndAlso DateUtils.TryParse(received.Substring(received.LastIndexOf(";"c) + 1).Trim(), value) Then
                    Return value.LocalDateTime
                End If
                Return Date.MinValue
            End Get
        End Property

        Public ReadOnly Property BodyPlainText As String
            Get
                Return If(_msg.TextBody, "")
            End Get
        End Property

        Public ReadOnly Property BodyHtmlText As String
            Get
                Return If(_msg.HtmlBody, "")
            End Get
        End Property

        Public ReadOnly Property Attachments As AttachmentCollection
            Get
                Return New AttachmentCollection(_msg.Attachments.OfType(Of MimePart)())
            End Get
        End Property

        Public ReadOnly Property HasAttachments As Boolean
            Get
                Return Attachments.Count > 0
            End Get
        End Property
    End Class

    Public Class MailMessageCollection
        Inherits List(Of MailMessage)
    End Class

End Namespace
