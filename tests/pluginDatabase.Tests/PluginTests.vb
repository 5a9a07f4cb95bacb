Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"BulkImport", "ExportTable", "XMLexport", "DBcompact", "ScriptObject"}

    <Fact>
    Public Sub RegistersItsFiveCommandsWithIcons()
        Using plugin As pluginDatabase.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.Equal("XML", plugin.ModCat(2))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim file As String = IO.Path.Combine(NewDir("unlicensed"), "out.csv")
        Using plugin As pluginDatabase.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data(1, Dsn, 5, "30", 6, "customers058", 7, ";", 8, file, 16, "export", 28, "ODBC")
            plugin.Execute("ExportTable", args, args)
            Assert.False(IO.File.Exists(file))
            Assert.True(plugin.RunError)
            Assert.Contains("ExportTable is not registered", ErrorMessage(plugin))
        End Using
    End Sub

End Class
