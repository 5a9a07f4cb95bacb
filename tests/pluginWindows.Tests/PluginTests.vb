Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

Public Class PluginTests

    ' The names the engine (032 modCommonDaemons.LoadPlugins/.RunCommandsSubSub, ControlName "PluginWindows") and the manager (003
    ' modManagerCommon.LoadPlugins/.SetupPlugin, modImport.ReorderCommandData) know these commands by.
    Private Shared ReadOnly Commands As String() = {"ServicesControl", "RegEdit"}

    <Fact>
    Public Sub RegistersItsTwoCommandsWithIcons()
        Using plugin As pluginWindows.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal("Windows", plugin.Name)
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.All(Enumerable.Range(0, plugin.ModCount), Sub(i) Assert.Equal("Windows", plugin.ModCat(i)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.CatIconsSmall.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim key As String = "Software\pluginWindows.Tests\" & Guid.NewGuid().ToString("N")
        Using plugin As pluginWindows.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data("2", key, "WRITE", "", "", "Name", "String", "value", "", "", "0")
            plugin.Execute("RegEdit", args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("RegEdit is not registered", ErrorMessage(plugin))
            Assert.Null(Registry.CurrentUser.OpenSubKey(key))
        End Using
    End Sub

    ''' <summary>
    ''' Each setup dialog opens as the manager opens it (Properties, not in test mode), shows the stored data,
    ''' and on Ok hands back the data string its run module reads.
    ''' </summary>
    <Fact>
    Public Sub SetupFormsShowAndReturnTheirData()
        Dim shown As New List(Of String)
        Using plugin As pluginWindows.comClass = NewPlugin("")
            RunSetup(plugin, "RegEdit", "2|-5-|Software\Old|-5-|DELETE|-5-||-5-||-5-||-5-|DWord|-5-||-5-|Gone|-5-||-5-|0",
                     Sub(f As pluginWindows.frmCommandRegEdit)
                         shown.Add(f.opt2.Checked.ToString & "," & f.panelDELETE.Visible.ToString & "," & f.txtDeleteKeyname.Text)
                         f.opt1.Checked = True
                         f.txtKey.Text = "Software\New"
                         f.optWrite.Checked = True
                         f.txtWriteName.Text = "Name"
                         f.cmbWriteType.Text = "String"
                         f.txtWriteValue.Text = "abc"
                         f.cmdOk.PerformClick()
                     End Sub)
            Assert.Equal("1|-5-|Software\New|-5-|WRITE|-5-||-5-||-5-|Name|-5-|String|-5-|abc|-5-|Gone|-5-||-5-|0", SetupData(plugin))

            RunSetup(plugin, "ServicesControl", "srv1|-5-|Spooler|-5-|1|-5-|RESTART|-5-|0|-5-||-5-|0|-5-||-5-|1|-5-|1|-5-|Manual",
                     Sub(f As pluginWindows.frmCommandServicesControl)
                         shown.Add(f.optRestart.Checked.ToString & "," & f.lblComputername.Text & "," & f.cmbStartupType.Text)
                         f.txtComputername.Text = "admin:pw@srv1"
                         f.optPause.Checked = True
                         f.chkEnable4.Checked = False
                         f.cmdOk.PerformClick()
                     End Sub)
            Assert.Equal("admin:pw@srv1|-5-|Spooler|-5-|1|-5-|PAUSE|-5-|0|-5-||-5-|0|-5-||-5-|1|-5-|0|-5-|Manual", SetupData(plugin))
        End Using
        Assert.Equal({"True,True,Gone", "True,{username:password@}computername :,Manual"}, shown.ToArray())
    End Sub

    <Fact>
    Public Sub ReopenedDeleteTreeStepKeepsItsFlag()
        Dim stored As String = "2|-5-|Software\Old|-5-|DELETESUBKEY|-5-||-5-||-5-||-5-|String|-5-||-5-||-5-|Child|-5-|1"
        Using plugin As pluginWindows.comClass = NewPlugin("")
            RunSetup(plugin, "RegEdit", stored, Sub(f As pluginWindows.frmCommandRegEdit) f.cmdOk.PerformClick())
            Assert.Equal(stored, SetupData(plugin))
        End Using
    End Sub

    Private Shared Sub RunSetup(Of T As Form)(plugin As pluginWindows.comClass, command As String, data As String, fill As Action(Of T))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim frm = TryCast(pluginWindows.modCommon.myActiveForm, T)
                                   If frm Is Nothing OrElse Not frm.Visible Then Return
                                   timer.Stop()
                                   fill(frm)
                               End Sub
        timer.Start()
        plugin.Properties(command, data, Nothing, False)
        timer.Dispose()
        Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
    End Sub

    Private Shared Function SetupData(plugin As pluginWindows.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("SetupData").ToString()
    End Function

End Class
