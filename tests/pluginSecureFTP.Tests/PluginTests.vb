Imports System.IO
Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"FTPSdownload", "FTPSupload", "SFTPdownload", "SFTPupload", "FTPSrename", "SFTPrename"}

    <Fact>
    Public Sub RegistersItsSixCommandsWithIcons()
        Using plugin As pluginSecureFTP.comClass = NewPlugin("")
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
        Using plugin As pluginSecureFTP.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = SftpData(7, "unlicensed/a.txt", 8, "unlicensed/b.txt")
            plugin.Execute("SFTPrename", args, args)
            Assert.True(File.Exists(Path.Combine(remote, "a.txt")))
            Assert.True(plugin.RunError)
            Assert.Contains("SFTPrename is not registered", ErrorMessage(plugin))
        End Using
    End Sub

End Class
