Imports System.Windows.Forms
Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"CopyFile", "DeleteFile", "LogMessage", "BackupEventLog", "WebDownload", "WebUpload", "OpenURL", "Sleep", "Reboot", "RunProgram", "Shell", "Write2File"}

    <Fact>
    Public Sub RegistersItsTwelveCommandsWithIcons()
        Using plugin As pluginCore.comClass = NewPlugin("")
            plugin.Init()
            Dim names = Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray()
            Assert.Equal(Commands, names)
            Assert.All(Enumerable.Range(0, plugin.ModCount), Sub(i) Assert.Equal("Core", plugin.ModCat(i)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.CatIconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim dir As String = NewDir("unlicensed")
        IO.File.WriteAllText(IO.Path.Combine(dir, "a.txt"), "a")
        Using plugin As pluginCore.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data(IO.Path.Combine(dir, "a.txt"), IO.Path.Combine(dir, "b.txt"), "1", "0", "0", "0")
            plugin.Execute("CopyFile", args, args)
            Assert.False(IO.File.Exists(IO.Path.Combine(dir, "b.txt")))
            Assert.True(plugin.RunError)
            Assert.Contains("CopyFile is not registered", ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>
    ''' The setup dialog opens as the manager opens it (Properties, owner, not in test mode); the fields are
    ''' filled and Ok pressed, and the data string comes back in SettingsRuntime's SetupData.
    ''' </summary>
    <Fact>
    Public Sub SetupFormReturnsTheDataItsFieldsProduce()
        Using plugin As pluginCore.comClass = NewPlugin("")
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(pluginCore.modCommon.myActiveForm, pluginCore.frmCommandCopyFile)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       Assert.Equal("/in/old.txt", frm.txtSourcefile.Text)
                                       frm.txtSourcefile.Text = "/in/a.txt"
                                       frm.txtDestinationfile.Text = "/out/b.txt"
                                       frm.chkAutoCreate.Checked = True
                                       frm.chkNumber.Checked = True
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            plugin.Properties("CopyFile", "/in/old.txt|-5-|/out/old.txt|-5-|1|-5-|0|-5-|0|-5-|0", Nothing, False)
            timer.Dispose()
            Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
            Assert.Equal("/in/a.txt|-5-|/out/b.txt|-5-|0|-5-|1|-5-|0|-5-|1", plugin.SettingsRuntime.Rows(0)("SetupData").ToString())
        End Using
    End Sub

End Class
