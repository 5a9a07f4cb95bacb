' Stand-in for Outlook automation (Microsoft.Office.Interop.Outlook): no Outlook here; a sent mail is written as an .eml file into the profile's outbox folder (System.Net.Mail pickup directory).
Imports System.IO
Imports System.Net.Mail

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlImportance
        olImportanceLow = 0
        olImportanceNormal = 1
        olImportanceHigh = 2
    End Enum

    Public Class Application
        Friend Profile As String = ""

        Public Function GetNamespace(type As String) As [NameSpace]
            If type <> "MAPI" Then Throw New ArgumentException("Unknown namespace " & type)
            Return New [NameSpace](Me)
        End Function

        Public Function CreateItem(itemType As OlItemType) As Object
            Return New MailItem(Me)
        End Function

        ''' <summary>
        ''' The folder a profile's sent mails go to: $OUTLOOK_OUTBOX, or Outlook\Outbox under the local
        ''' application data, one subfolder per profile ("Outlook" for the default one).
        ''' </summary>
        Friend Shared Function OutboxFolder(profile As String) As String
            Dim root As String = Environment.GetEnvironmentVariable("OUTLOOK_OUTBOX")
            If String.IsNullOrEmpty(root) Then root = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Outlook", "Outbox")
            Return Path.Combine(root, If(profile = "", "Outlook", profile))
        End Function
    End Class

    Public Class [NameSpace]
        Private ReadOnly _app As Application
        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public Sub Logon(Optional profile As Object = Nothing, Optional password As Object = Nothing, Optional showDialog As Object = Nothing, Optional newSession As Object = Nothing)
            _app.Profile = If(profile, "").ToString()
        End Sub

        Public Sub Logoff()
            _app.Profile = ""
        End Sub
    End Class

    Public Class Attachments
        Friend ReadOnly Files As New List(Of String)
        Public Function Add(source As Object) As Object
            If Not File.Exists(source.ToString()) Then Throw New FileNotFoundException("Cannot find this file: " & source.ToString())
            Files.Add(source.ToString())
            Return source
        End Function
    End Class

    Public Class MailItem
        Private ReadOnly _app As Application
        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public Property [To] As String = ""
        Public Property CC As String = ""
        Public Property BCC As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property Importance As OlImportance = OlImportance.olImportanceNormal
        Public Property ReadReceiptRequested As Boolean
        Public ReadOnly Property Attachments As New Attachments

        ''' <summary>Puts the mail in the outbox, from the logged-on profile's user.</summary>
        Public Sub Send()
            If [To].Trim() = "" Then Throw New InvalidOperationException("There must be at least one name or contact group in the To, Cc, or Bcc box.")
            Dim folder As String = Application.OutboxFolder(_app.Profile)
            Directory.CreateDirectory(folder)
            Using mail As New MailMessage
                mail.From = New MailAddress(Environment.UserName & "@localhost", If(_app.Profile = "", Environment.UserName, _app.Profile))
                For Each list In {New KeyValuePair(Of MailAddressCollection, String)(mail.To, [To]), New KeyValuePair(Of MailAddressCollection, String)(mail.CC, CC), New KeyValuePair(Of MailAddressCollection, String)(mail.Bcc, BCC)}
                    For Each address As String In list.Value.Split(";"c)
                        If address.Trim() <> "" Then list.Key.Add(address.Trim())
                    Next
                Next
                mail.Subject = Subject
                mail.Body = Body
                mail.Priority = If(Importance = OlImportance.olImportanceHigh, MailPriority.High, If(Importance = OlImportance.olImportanceLow, MailPriority.Low, MailPriority.Normal))
                If ReadReceiptRequested Then mail.Headers.Add("Disposition-Notification-To", mail.From.Address)
                For Each f As String In Attachments.Files
                    mail.Attachments.Add(New Attachment(f))
                Next
                Using pickup As New SmtpClient With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = folder}
                    pickup.Send(mail)
                End Using
            End Using
        End Sub
    End Class

End Namespace
