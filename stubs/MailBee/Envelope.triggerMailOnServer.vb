' Stand-in for MailBee.NET (AfterLogic) ImapMail: the envelope's From address, as the MailOnServer trigger filters on it.
Imports MailBee.Mime

Namespace MailBee.ImapMail

    Partial Public Class Envelope
        ''' <summary>The first address of the From header; empty where the message has none.</summary>
        Public ReadOnly Property From As EmailAddress
            Get
                Return EmailAddress.FirstOf(_sum.Envelope.From)
            End Get
        End Property
    End Class

End Namespace
