Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"SharePointUpload", "SharePointDownload", "SharePointInfo", "SharePointTest", "SharePointEdit", "ElbenixUserImport",
        "S3list", "S3download", "S3delete", "S3upload", "S3move", "S3copy",
        "AwsGlacierUpload", "AwsGlacierDownload", "AwsGlacierDelete", "AwsGlacierJobRequest", "AwsGlacierCreateVault", "AwsGlacierDeleteVault", "WebRequest"}

    <Fact>
    Public Sub RegistersItsCommandsWithIcons()
        Using plugin = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.Equal("Amazon", plugin.ModCat(Array.IndexOf(Commands, "S3copy")))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub TheUserImportSetupOpensUnderItsRegisteredName()
        Using plugin = NewPlugin("")
            pluginWebServices.modCommon.myActiveForm = Nothing
            plugin.Properties("ElbenixUserImport", "", Nothing, True)
            Assert.IsType(Of pluginWebServices.frmCommandElbenixUserIn)(pluginWebServices.modCommon.myActiveForm)
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Using plugin = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data("GET", "http://127.0.0.1:9/", "", "", "", "", "", "", "", "0", "", "", "1", "<Answer>", "0", "1")
            plugin.Execute("WebRequest", args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("WebRequest is not registered", ErrorMessage(plugin))
        End Using
    End Sub

End Class
