Imports System.IO
Imports Xunit

''' <summary>
''' POPreceiveMail and IMAPreceiveMail through their run modules against dovecot on 127.0.0.1
''' (.ci/services.d/pluginIPtools.sh); the tests deliver into the users' maildirs.
''' </summary>
Public Class MailTests

    Private Const Password As String = "mail053"

    Private Shared Function Message(subject As String, from As String, body As String, Optional attachment As String = Nothing) As String
        Dim head As String = "From: " & from & vbCrLf & "To: Receiver <receiver@example.test>" & vbCrLf & "Cc: Copy <copy@example.test>" & vbCrLf &
            "Subject: " & subject & vbCrLf & "Date: Mon, 01 Jan 2024 10:00:00 +0000" & vbCrLf & "Message-ID: <" & Guid.NewGuid().ToString("N") & "@example.test>" & vbCrLf &
            "Received: from sender by mx; Mon, 01 Jan 2024 10:00:05 +0000" & vbCrLf & "MIME-Version: 1.0" & vbCrLf
        If attachment Is Nothing Then Return head & "Content-Type: text/plain; charset=utf-8" & vbCrLf & vbCrLf & body & vbCrLf
        Return head & "Content-Type: multipart/mixed; boundary=""b053""" & vbCrLf & vbCrLf &
            "--b053" & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf & vbCrLf & body & vbCrLf &
            "--b053" & vbCrLf & "Content-Type: text/plain; name=""" & attachment & """" & vbCrLf & "Content-Disposition: attachment; filename=""" & attachment & """" & vbCrLf &
            "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("attached text")) & vbCrLf & "--b053--" & vbCrLf
    End Function

    <Fact>
    Public Sub PopSavesMatchingMailWithAttachmentsAndDeletesIt()
        Dim dir As String = NewDir("pop")
        EmptyMailbox("pop053")
        Deliver("pop053", "1.M1.test", Message("Invoice 4711", "Billing <billing@example.test>", "Please pay.", "invoice.txt"))
        Deliver("pop053", "2.M2.test", Message("Hello", "Friend <friend@example.test>", "Just saying hi."))
        Using plugin As pluginIPtools.comClass = NewPlugin("POPreceiveMail")
            pluginIPtools.modPOPreceiveMail.RunPOPreceiveMail(Data(Pop3Server, "20", "pop053", Password, "mail", dir, "1", "0", "1", "1", "", "", "^Invoice", "0", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim text As String = File.ReadAllText(Path.Combine(dir, "mail1.txt"))
            Assert.StartsWith("From:Billing <billing@example.test>" & vbCrLf, text)
            Assert.Contains("Subject: Invoice 4711" & vbCrLf, text)
            Assert.Contains("CC:", text)
            Assert.EndsWith("Please pay.", text.TrimEnd())
            Assert.Equal("attached text", File.ReadAllText(Path.Combine(dir, "invoice.txt")))
            Assert.False(File.Exists(Path.Combine(dir, "mail2.txt")))
            ' only the matching message was deleted
            Assert.Equal(1, Mailbox("pop053").Length)
        End Using
    End Sub

    <Fact>
    Public Sub PopWithAWrongPasswordIsAnError()
        Dim dir As String = NewDir("popwrong")
        Using plugin As pluginIPtools.comClass = NewPlugin("POPreceiveMail")
            pluginIPtools.modPOPreceiveMail.RunPOPreceiveMail(Data(Pop3Server, "20", "pop053", "wrong", "mail", dir, "1", "0", "1", "0", "", "", ".", "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in POPreceiveMail", ErrorMessage(plugin))
            Assert.Empty(Directory.GetFiles(dir))
        End Using
    End Sub

    <Fact>
    Public Sub ImapSavesUnreadMatchingMailIntoSubfoldersAndMarksItRead()
        Dim dir As String = NewDir("imap")
        EmptyMailbox("imap053")
        Deliver("imap053", "1.M1.test", Message("Report A", "Reports <reports@example.test>", "First report."))
        Deliver("imap053", "2.M2.test", Message("Report B", "Reports <reports@example.test>", "Second report."))
        Deliver("imap053", "3.M3.test", Message("Other", "Someone <someone@example.test>", "Not for us."))
        Using plugin As pluginIPtools.comClass = NewPlugin("IMAPreceiveMail")
            Dim args As String() = Data(ImapServer, "imap053", Password, "INBOX", "body", dir, "1", "1", "1", "0", "0", "20", "^Reports$", "", "1", "0", "0")
            pluginIPtools.modIMAPreceiveMail.RunIMAPreceiveMail(args, Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Contains("First report.", File.ReadAllText(Path.Combine(dir, "Message1", "body1.txt")))
            Assert.Contains("Second report.", File.ReadAllText(Path.Combine(dir, "Message2", "body2.txt")))
            Assert.False(Directory.Exists(Path.Combine(dir, "Message3")))
            ' both were marked read, so an unread-only run finds nothing more
            Assert.Equal(2, Mailbox("imap053").Count(Function(f) f.Contains(":2,") AndAlso f.Substring(f.IndexOf(":2,")).Contains("S")))
            pluginIPtools.modIMAPreceiveMail.RunIMAPreceiveMail(args, Nothing)
            Assert.False(Directory.Exists(Path.Combine(dir, "Message3")))
        End Using
    End Sub

    <Fact>
    Public Sub ImapOfAnUnknownFolderIsAnError()
        Dim dir As String = NewDir("imapfolder")
        Using plugin As pluginIPtools.comClass = NewPlugin("IMAPreceiveMail")
            pluginIPtools.modIMAPreceiveMail.RunIMAPreceiveMail(Data(ImapServer, "imap053", Password, "NoSuchFolder", "body", dir, "1", "0", "0", "0", "0", "20", ".", "", "1", "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in IMAPreceiveMail", ErrorMessage(plugin))
        End Using
    End Sub

End Class
