Imports System.IO
Imports Xunit

''' <summary>
''' SMTPmail against the SMTP sink, OutlookSendMail into the Outlook stand-in's outbox, and
''' Office365CreateMailbox against the PowerShell endpoint stand-in (.ci/services.d/pluginMail.sh), through
''' their run modules.
''' </summary>
Public Class CommandTests

    Private Shared Function Mail(subject As String, Optional user As String = "", Optional password As String = "", Optional validate As String = "1", Optional recipient As String = "someone@example.test", Optional attachments As String = "") As String()
        Return Data(SmtpServer, "Robot", "robot@example.test", "Some One", recipient, "Copy", "copy@example.test", "hidden@example.test",
                    subject, "line one}:{line two", attachments, SmtpPort, "10", user, password, "0", "0", "High", "", validate)
    End Function

    <Fact>
    Public Sub SmtpMailSendsWithLoginCopiesAndAttachment()
        Dim dir As String = NewDir("smtp")
        File.WriteAllText(Path.Combine(dir, "report.txt"), "report body")
        Dim subject As String = "smtp054 " & Guid.NewGuid().ToString("N")
        Using plugin As pluginMail.comClass = NewPlugin("SMTPmail")
            pluginMail.modSMTPmail.RunSMTPmail(Mail(subject, "mail054", "smtp054pw", attachments:=Path.Combine(dir, "report.txt")), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim message As String = Received(subject)
            Assert.NotNull(message)
            Assert.Contains("X-Envelope-To: someone@example.test, copy@example.test, hidden@example.test", message)
            Assert.Contains("Some One", message)
            Assert.DoesNotContain("Bcc:", message)
            Assert.Contains("line one" & vbCrLf & "line two", message)
            Assert.Contains("report.txt", message)
        End Using
    End Sub

    <Fact>
    Public Sub SmtpMailWithAWrongPasswordIsAnError()
        Dim subject As String = "smtp054 " & Guid.NewGuid().ToString("N")
        Using plugin As pluginMail.comClass = NewPlugin("SMTPmail")
            pluginMail.modSMTPmail.RunSMTPmail(Mail(subject, "mail054", "wrong"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in SMTPmail", ErrorMessage(plugin))
            Assert.Null(Received(subject))
        End Using
    End Sub

    <Fact>
    Public Sub SmtpMailAddressValidationStopsAnAddressWithoutDomain()
        Dim subject As String = "smtp054 " & Guid.NewGuid().ToString("N")
        Using plugin As pluginMail.comClass = NewPlugin("SMTPmail")
            pluginMail.modSMTPmail.RunSMTPmail(Mail(subject, recipient:="someone@localhost"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("someone@localhost", ErrorMessage(plugin))
            Assert.Null(Received(subject))
            ' without validation the same address is handed to the server
            pluginMail.modCommon.gError = False
            pluginMail.modSMTPmail.RunSMTPmail(Mail(subject, validate:="0", recipient:="someone@localhost"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.NotNull(Received(subject))
        End Using
    End Sub

    <Fact>
    Public Sub OutlookSendMailPutsTheMailInTheProfilesOutbox()
        Dim dir As String = NewDir("outlook")
        Environment.SetEnvironmentVariable("OUTLOOK_OUTBOX", Path.Combine(dir, "outbox"))
        File.WriteAllText(Path.Combine(dir, "a.txt"), "attached")
        Using plugin As pluginMail.comClass = NewPlugin("OutlookSendMail")
            Dim sep9 As String = pluginMail.modEncryption.MASTER_SEP_9
            Dim args As String() = Data("someone@example.test", "Outlook 054", "first" & sep9 & "second", Path.Combine(dir, "a.txt"), "Work", "copy@example.test", "", "High", "1", "0", "15", "Outlook 2016")
            pluginMail.modOutlookSendMail.RunOutlookSendMail(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim sent As String() = Directory.GetFiles(Path.Combine(dir, "outbox", "Work"))
            Assert.Single(sent)
            Dim message As String = File.ReadAllText(sent(0))
            Assert.Contains("Subject: Outlook 054", message)
            Assert.Contains("copy@example.test", message)
            Assert.Contains("Disposition-Notification-To:", message)
            Assert.Contains("first" & vbCrLf & "second", message)
            Assert.Contains("a.txt", message)
        End Using
    End Sub

    <Fact>
    Public Sub OutlookSendMailWithAMissingAttachmentSendsNothing()
        Dim dir As String = NewDir("outlookmissing")
        Environment.SetEnvironmentVariable("OUTLOOK_OUTBOX", Path.Combine(dir, "outbox"))
        Using plugin As pluginMail.comClass = NewPlugin("OutlookSendMail")
            Dim args As String() = Data("someone@example.test", "Outlook 054", "body", Path.Combine(dir, "none.txt"), "", "", "", "Normal", "0", "0", "15", "")
            pluginMail.modOutlookSendMail.RunOutlookSendMail(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("none.txt", ErrorMessage(plugin))
            Assert.False(Directory.Exists(Path.Combine(dir, "outbox")))
        End Using
    End Sub

    Private Shared Function Office365(account As String, password As String) As String()
        Return Data(PowerShellUrl & "/powershell-liveid", "admin054", password, account & "@example.test", account, account & "@example.test",
                    "example:ENTERPRISEPACK", "SE", PowerShellUrl & "/PowerShell", "0", account & "@example.mail.onmicrosoft.test", "0")
    End Function

    Private Shared Function Logged(account As String) As String()
        If Not File.Exists(PowerShellLog) Then Return {}
        Return File.ReadAllLines(PowerShellLog).Where(Function(l) l.Contains(account)).ToArray()
    End Function

    <Fact>
    Public Sub Office365CreateMailboxEnablesOnPremiseThenLicensesInOffice365()
        Dim account As String = "u" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using plugin As pluginMail.comClass = NewPlugin("Office365CreateMailbox")
            pluginMail.modOffice365CreateMailbox.RunOffice365CreateMailbox(Office365(account, "ps054pw"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim lines As String() = Logged(account)
            Assert.Equal(3, lines.Length)
            Assert.StartsWith("{""path"": ""/PowerShell"", ""command"": ""Enable-RemoteMailbox""", lines(0))
            Assert.Contains("""RemoteRoutingAddress"": """ & account & "@example.mail.onmicrosoft.test""", lines(0))
            Assert.StartsWith("{""path"": ""/powershell-liveid"", ""command"": ""Set-MsolUser""", lines(1))
            Assert.Contains("""UsageLocation"": ""SE""", lines(1))
            Assert.Contains("""AddLicenses"": ""example:ENTERPRISEPACK""", lines(2))
        End Using
    End Sub

    <Fact>
    Public Sub Office365CreateMailboxStopsAtTheFirstRefusal()
        Dim account As String = "u" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using plugin As pluginMail.comClass = NewPlugin("Office365CreateMailbox")
            ' wrong password: the connection is refused, nothing runs
            pluginMail.modOffice365CreateMailbox.RunOffice365CreateMailbox(Office365(account, "wrong"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("Access is denied", ErrorMessage(plugin))
            Assert.Empty(Logged(account))
            ' a second enable of the same account is refused, and Office 365 is not touched
            pluginMail.modOffice365CreateMailbox.RunOffice365CreateMailbox(Office365(account, "ps054pw"), Nothing)
            pluginMail.modCommon.gError = False
            pluginMail.modOffice365CreateMailbox.RunOffice365CreateMailbox(Office365(account, "ps054pw"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("already mailbox-enabled", ErrorMessage(plugin))
            Assert.Equal(4, Logged(account).Length)
        End Using
    End Sub

End Class
