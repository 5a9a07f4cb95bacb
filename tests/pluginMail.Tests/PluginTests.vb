Imports System.Windows.Forms
Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"SMTPmail", "SendMail", "OutlookSendMail", "Office365CreateMailbox"}

    <Fact>
    Public Sub RegistersItsFourCommandsWithIcons()
        Using plugin As pluginMail.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.Equal({"Mail", "Mail", "Mail", "Office365"}, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModCat(i)).ToArray())
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.CatIconsSmall.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Using plugin As pluginMail.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data(SmtpServer, "Robot", "robot@example.test", "", "someone@example.test", "", "", "", "unlicensed054", "x", "", SmtpPort, "10", "", "", "0", "0", "", "", "0")
            plugin.Execute("SMTPmail", args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("SMTPmail is not registered", ErrorMessage(plugin))
            Assert.Null(Received("unlicensed054"))
        End Using
    End Sub

    ''' <summary>
    ''' SendMail opens the SMTPmail form with the server and login panels off: Ok leaves those slots to the
    ''' host's mail server settings.
    ''' </summary>
    <Fact>
    Public Sub SendMailSetupLeavesTheServerSlotsToTheHost()
        Using plugin As pluginMail.comClass = NewPlugin("")
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(pluginMail.modCommon.myActiveForm, pluginMail.frmCommandSMTPmail)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       Assert.Equal("SendMail Properties", frm.Text)
                                       frm.txtRecipientAddress.Text = "someone@example.test"
                                       frm.cmdOk.PerformClick()
                                       If frm.DialogResult <> DialogResult.OK Then frm.DialogResult = DialogResult.Cancel
                                   End Sub
            timer.Start()
            plugin.Properties("SendMail", "mail.example.test|-5-|Robot|-5-|robot@example.test", Nothing, False)
            Dim fields As String() = Split(plugin.SettingsRuntime.Rows(0)("SetupData").ToString(), "|-5-|")
            Assert.Equal("", fields(0))
            Assert.Equal("robot@example.test", fields(2))
            Assert.Equal("someone@example.test", fields(4))
            Assert.Equal({"", "", "", "", ""}, fields.Skip(11).Take(5).ToArray())
            ' As SendMail's own setup saved it, with no server in slot 0, the command confirms with Ok too.
            timer.Start()
            plugin.Properties("SendMail", "|-5-|Robot|-5-|robot@example.test", Nothing, False)
            timer.Dispose()
            Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
        End Using
    End Sub

End Class
