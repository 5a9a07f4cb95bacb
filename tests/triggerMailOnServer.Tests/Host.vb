Imports System.IO

''' <summary>
''' Plays the engine's part as Trigger_EXTERNAL (032 modCommonDaemons.ExternalTrigger) does and prepares the run as Execute
''' does once the engine has found the trigger registered; tests call modMailOnServer.TriggerMailOnServer.
''' The mail server is dovecot on 127.0.0.1 (.ci/services.d/pluginIPtools.sh: POP3 user pop053, IMAP user
''' imap053, password mail053, maildirs under $IPTOOLS_MAIL).
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "triggerMailOnServer.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Private ReadOnly Root As String = If(Environment.GetEnvironmentVariable("IPTOOLS_ROOT"), "/tmp/pluginIPtools")
    Friend ReadOnly MailRoot As String = If(Environment.GetEnvironmentVariable("IPTOOLS_MAIL"), Root & "/mail")
    Friend ReadOnly Pop3Server As String = If(Environment.GetEnvironmentVariable("IPTOOLS_POP3"), "127.0.0.1:18110")
    Friend ReadOnly ImapServer As String = If(Environment.GetEnvironmentVariable("IPTOOLS_IMAP"), "127.0.0.1:18143")
    Friend Const Password As String = "mail053"

    Friend Function NewTrigger() As triggerMailOnServer.comClass
        Dim trigger As New triggerMailOnServer.comClass
        trigger.Settings = Settings(LogDir)
        trigger.SettingsRuntime = SettingsRuntime()
        trigger.SettingsDB = SettingsDB()
        triggerMailOnServer.modCommon.gErrorList = New Collection
        triggerMailOnServer.modCommon.bInteractive = False
        Return trigger
    End Function

    Friend Function ErrorMessage(trigger As triggerMailOnServer.comClass) As String
        Return trigger.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>The setup data as frmTriggerSetup saves it (0 name ... 9 count), the password without its marker.</summary>
    Friend Function Data(type As String, server As String, user As String, folder As String, fromFilter As String, subjectFilter As String, unseenOnly As Boolean, count As Integer) As String()
        Return {"MailOnServer", type, server, user, Password, folder, fromFilter, subjectFilter, If(unseenOnly, "1", "0"), count.ToString()}
    End Function

    Friend Sub EmptyMailbox(user As String)
        For Each d As String In {"new", "cur"}
            Dim dir As String = Path.Combine(MailRoot, user, "Maildir", d)
            Directory.CreateDirectory(dir)
            For Each f As String In Directory.GetFiles(dir)
                File.Delete(f)
            Next
        Next
    End Sub

    ''' <summary>Delivers a message into the user's maildir as a delivery agent would: unread in new/, or read in cur/.</summary>
    Friend Sub Deliver(user As String, from As String, subject As String, Optional seen As Boolean = False)
        Dim name As String = Guid.NewGuid().ToString("N") & ".trigger014"
        Dim text As String = "From: " & from & vbLf & "To: " & user & "@example.test" & vbLf & "Subject: " & subject & vbLf &
                             "Date: " & Date.UtcNow.ToString("r") & vbLf & "Message-ID: <" & name & "@example.test>" & vbLf & vbLf & "Body." & vbLf
        Dim file As String = Path.Combine(MailRoot, user, "Maildir", If(seen, "cur", "new"), If(seen, name & ":2,S", name))
        IO.File.WriteAllText(file, text)
    End Sub

End Module
