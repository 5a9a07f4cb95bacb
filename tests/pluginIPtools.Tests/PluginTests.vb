Imports System.IO
Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"RCP", "REXEC", "TFTPdownload", "TFTPupload", "POPreceiveMail", "GetURL", "IMAPreceiveMail", "RSH", "JSON"}

    <Fact>
    Public Sub RegistersItsNineCommandsWithIcons()
        Using plugin As pluginIPtools.comClass = NewPlugin("")
            plugin.Init()
            Dim names = Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray()
            Assert.Equal(Commands, names)
            Assert.Equal("IPtools,Mail", plugin.ModCat(Array.IndexOf(Commands, "POPreceiveMail")))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.CatIconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim dir As String = NewDir("unlicensed")
        File.WriteAllText(Path.Combine(WebRoot, "unlicensed.txt"), "x")
        Using plugin As pluginIPtools.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data(WebUrl & "/unlicensed.txt", "1", Path.Combine(dir, "out.txt"), "0", "", "10", "")
            plugin.Execute("GetURL", args, args)
            Assert.False(File.Exists(Path.Combine(dir, "out.txt")))
            Assert.True(plugin.RunError)
            Assert.Contains("GetURL is not registered", ErrorMessage(plugin))
        End Using
    End Sub

End Class
