Imports System.Drawing
Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"CMYK2Composite", "SimpleImageConvert", "ReadIPTC", "WriteIPTC", "OCR"}

    <Fact>
    Public Sub RegistersItsFiveCommandsWithIcons()
        Using plugin As pluginImaging.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.All(Enumerable.Range(0, plugin.ModCount), Sub(i) Assert.Equal("Imaging", plugin.ModCat(i)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim dir As String = NewDir("unlicensed")
        Using bmp As New Bitmap(20, 10)
            bmp.Save(IO.Path.Combine(dir, "a.png"), Imaging.ImageFormat.Png)
        End Using
        Using plugin As pluginImaging.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Enumerable.Repeat("", 24).ToArray()
            args(1) = IO.Path.Combine(dir, "a.png") : args(2) = IO.Path.Combine(dir, "b.bmp")
            plugin.Execute("SimpleImageConvert", args, args)
            Assert.False(IO.File.Exists(IO.Path.Combine(dir, "b.bmp")))
            Assert.Contains("SimpleImageConvert is not registered", ErrorMessage(plugin))
        End Using
    End Sub

End Class
