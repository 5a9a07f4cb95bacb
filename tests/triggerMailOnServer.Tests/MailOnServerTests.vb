Imports Xunit

''' <summary>
''' The MailOnServer trigger through modMailOnServer.TriggerMailOnServer against dovecot: it counts the messages
''' whose sender (name or address) or subject matches a pattern and fires when the count reaches the number set.
''' </summary>
Public Class MailOnServerTests

    <Fact>
    Public Sub Pop3CountsMessagesBySenderOrSubject()
        EmptyMailbox("pop053")
        Deliver("pop053", "Billing <billing@example.test>", "Invoice 1")
        Deliver("pop053", "Billing <billing@example.test>", "Invoice 2")
        Deliver("pop053", "Friend <friend@example.test>", "Hello")
        Using trigger As triggerMailOnServer.comClass = NewTrigger()
            Assert.True(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("POP", Pop3Server, "pop053", "", "billing@", "", False, 2)), ErrorMessage(trigger))
            Assert.False(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("POP", Pop3Server, "pop053", "", "billing@", "", False, 3)))
            ' the display name counts as the sender too; sender or subject: 2 + 1
            Assert.True(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("POP", Pop3Server, "pop053", "", "^Billing$", "^Hello$", False, 3)))
            Assert.False(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("POP", Pop3Server, "pop053", "", "", "^Reminder", False, 1)))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub ImapCountsUnreadOrAllMessagesOfTheFolder()
        EmptyMailbox("imap053")
        Deliver("imap053", "Reports <reports@example.test>", "Report A")
        Deliver("imap053", "Reports <reports@example.test>", "Report B")
        Deliver("imap053", "Reports <reports@example.test>", "Report C", seen:=True)
        Deliver("imap053", "Someone <someone@example.test>", "Other")
        Using trigger As triggerMailOnServer.comClass = NewTrigger()
            Assert.True(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("IMAP", ImapServer, "imap053", "INBOX", "", "^Report", True, 2)), ErrorMessage(trigger))
            Assert.False(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("IMAP", ImapServer, "imap053", "INBOX", "", "^Report", True, 3)))
            Assert.True(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("IMAP", ImapServer, "imap053", "INBOX", "reports@", "", False, 3)))
            Assert.False(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("IMAP", ImapServer, "imap053", "INBOX", "nobody@", "", False, 1)))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub ServerErrorsAreLoggedAndDoNotFire()
        EmptyMailbox("pop053")
        Deliver("pop053", "Billing <billing@example.test>", "Invoice 1")
        Using trigger As triggerMailOnServer.comClass = NewTrigger()
            Dim wrong As String() = Data("POP", Pop3Server, "pop053", "", "billing@", "", False, 1)
            wrong(4) = "wrong"
            Assert.False(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(wrong))
            Assert.Contains("[Trigger MailOnServer] ERROR", ErrorMessage(trigger))
            Assert.False(triggerMailOnServer.modMailOnServer.TriggerMailOnServer(Data("IMAP", ImapServer, "imap053", "NoSuchFolder", "", ".", False, 0)))
            Assert.Equal(2, ErrorMessage(trigger).Split({vbCrLf}, StringSplitOptions.None).Length)
        End Using
    End Sub

    ''' <summary>
    ''' The setup dialog opens as the manager opens it (Properties); the fields are filled and Ok pressed, and the
    ''' data string comes back in SettingsRuntime's SetupData, the password marked for the engine to strip.
    ''' </summary>
    <Fact>
    Public Sub SetupFormReturnsTheDataItsFieldsProduce()
        Using trigger As triggerMailOnServer.comClass = NewTrigger()
            Dim timer As New Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(triggerMailOnServer.modCommon.myActiveForm, triggerMailOnServer.frmTriggerSetup)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       Assert.Equal("old.test", frm.txtServer.Text)
                                       frm.optIMAP.Checked = True
                                       frm.txtServer.Text = "mail.test:143"
                                       frm.cmbMailbox.Text = "INBOX"
                                       frm.txtFilterSubject.Text = "^Invoice"
                                       frm.chkUnread.Checked = True
                                       frm.txtMatchCount.Text = "2"
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            trigger.Properties("MailOnServer|-5-|POP|-5-|old.test|-5-|user|-5-|secret|-5-||-5-|billing@|-5-||-5-|0|-5-|1")
            timer.Dispose()
            Assert.False(CBool(trigger.SettingsRuntime.Rows(0)("SetupCanceled")))
            Assert.Equal("MailOnServer|-5-|IMAP|-5-|mail.test:143|-5-|user|-5-|secret_$PW$_|-5-|INBOX|-5-|billing@|-5-|^Invoice|-5-|1|-5-|2", trigger.SettingsRuntime.Rows(0)("SetupData").ToString())
        End Using
    End Sub

    ''' <summary>The engine loads only a registered trigger; without a licence key it stays unregistered.</summary>
    <Fact>
    Public Sub ComClassIsUnregisteredWithoutALicence()
        Using trigger As triggerMailOnServer.comClass = NewTrigger()
            trigger.Init()
            Assert.Equal("MailOnServer", trigger.Name)
            Assert.False(trigger.Registered)
            Assert.NotNull(trigger.TriggerImageSmall)
            Assert.NotNull(trigger.TriggerImageLarge)
        End Using
    End Sub

End Class
