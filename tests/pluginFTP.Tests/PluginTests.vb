Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"FTPdownload", "FTPupload", "FTPdelete", "FTPrename", "FTPcommand", "FTPquickDownload"}

    <Fact>
    Public Sub RegistersItsSixCommandsWithIcons()
        Using plugin As pluginFTP.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim remote As String = RemoteDir("unlicensed")
        File.WriteAllText(Path.Combine(remote, "a.txt"), "a")
        Chown(remote)
        Using plugin As pluginFTP.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = FtpData(5, "unlicensed/a.txt", 6, "unlicensed/b.txt")
            plugin.Execute("FTPrename", args, args)
            Assert.True(File.Exists(Path.Combine(remote, "a.txt")))
            Assert.True(plugin.RunError)
            Assert.Contains("FTPrename is not registered", ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>Opens a setup dialog as the manager does and lets fill press Ok once the form shows.</summary>
    Private Shared Function Setup(plugin As pluginFTP.comClass, command As String, data As String, fill As Action(Of Form)) As String()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim frm As Form = pluginFTP.modCommon.myActiveForm
                                   If frm Is Nothing OrElse Not frm.Visible Then Return
                                   timer.Stop()
                                   fill(frm)
                               End Sub
        timer.Start()
        plugin.Properties(command, data, Nothing, False)
        timer.Dispose()
        Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
        ' the engine runs the data with "_$PW$_" taken out and an empty slot 0 in front
        Return ("" & pluginFTP.modEncryption.MASTER_SEP_5 & plugin.SettingsRuntime.Rows(0)("SetupData").ToString().Replace("_$PW$_", "")).Split({pluginFTP.modEncryption.MASTER_SEP_5}, StringSplitOptions.None)
    End Function

    ''' <summary>The FTPdelete dialog writes the slots RunFTPdelete reads: its data deletes what it names.</summary>
    <Fact>
    Public Sub DeleteSetupDataRunsAsEntered()
        Dim remote As String = RemoteDir("delform")
        File.WriteAllText(Path.Combine(remote, "x.old"), "1")
        File.WriteAllText(Path.Combine(remote, "y.new"), "2")
        Chown(remote)
        Using plugin As pluginFTP.comClass = NewPlugin("")
            Dim data As String() = Setup(plugin, "FTPdelete", "", Sub(f)
                                                                      Dim frm = CType(f, pluginFTP.frmCommandFTPdelete)
                                                                      Assert.Equal("21", frm.txtPort.Text)
                                                                      frm.txtHostname.Text = FtpHost
                                                                      frm.txtPort.Text = FtpPort
                                                                      frm.txtUsername.Text = FtpUser
                                                                      frm.txtPassword.Text = FtpPassword
                                                                      frm.txtRootPath.Text = "delform"
                                                                      frm.txtSearchPattern.Text = "\.old$"
                                                                      frm.chkPassive.Checked = True
                                                                      frm.cmdOk.PerformClick()
                                                                  End Sub)
            pluginFTP.modCommon.gCommandName = "FTPdelete"
            pluginFTP.modFTPdelete.RunFTPdelete(data)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"y.new"}, Directory.GetFiles(remote).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    ''' <summary>
    ''' FTPquickDownload runs in the engine (it holds the trigger's connection); the plugin's part is the
    ''' setup: key, destination, overwrite, delete, transfer mode and folder clean-up in the slots the
    ''' engine reads.
    ''' </summary>
    <Fact>
    Public Sub QuickDownloadSetupGivesTheEngineItsSlots()
        Using plugin As pluginFTP.comClass = NewPlugin("")
            Dim data As String() = Setup(plugin, "FTPquickDownload", "", Sub(f)
                                                                             Dim frm = CType(f, pluginFTP.frmCommandFTP)
                                                                             Assert.False(frm.pageFTPserver.Visible)
                                                                             frm.txtQuickDownloadKey.Text = "<FtpQuickDownload>"
                                                                             frm.txtQuickDownloadDestinationFile.Text = "/data/in/<FtpFileName>"
                                                                             frm.chkQuickDownloadOverwrite.Checked = True
                                                                             frm.chkQuickDownloadDeleteSource.Checked = False
                                                                             frm.chkQDremoveEmptyDirs.Checked = True
                                                                             frm.cmdOk.PerformClick()
                                                                         End Sub)
            Assert.Equal("<FtpQuickDownload>", data(1))
            Assert.Equal("/data/in/<FtpFileName>", data(2))
            Assert.Equal({"1", "0", "1"}, {data(3), data(4), data(7)})
        End Using
    End Sub

End Class
