Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"ADcreateGroup", "ADdeleteGroup", "ADdeleteUser", "ADcreateUser", "ADmodifyUser", "ADcreateContact",
                                                   "ADmodifyContact", "ADdeleteContact", "ManageExchangeMailbox", "ADmoveObject", "ADaddGroupMember", "ADremoveGroupMember"}

    <Fact>
    Public Sub RegistersItsCommandsWithIcons()
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data(1, Domain, 3, "OU=Staff059", 4, "Unlicensed059", 5, "Global", 6, "Security", 9, Admin, 10, AdminPassword)
            plugin.Execute("ADcreateGroup", args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("ADcreateGroup is not registered", ErrorMessage(plugin))
        End Using
        Assert.False(Exists("CN=Unlicensed059,OU=Staff059," & Base))
    End Sub

End Class
