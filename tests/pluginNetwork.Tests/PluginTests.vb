Imports System.Windows.Forms
Imports Xunit

Public Class PluginTests

    ' The names the engine (032 modCommonDaemons.LoadPlugins/.RunCommandsSubSub, ControlName "PluginNetwork") and the manager (003
    ' modManagerCommon.LoadPlugins/.SetupPlugin, modImport.ReorderCommandData) know these commands by.
    Private Shared ReadOnly Commands As String() = {"MapNetworkDrive", "UnmapNetworkDrive", "WebLoginTest"}

    <Fact>
    Public Sub RegistersItsThreeCommandsWithIcons()
        Using plugin As pluginNetwork.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal("Network", plugin.Name)
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.All(Enumerable.Range(0, plugin.ModCount), Sub(i) Assert.Equal("Network", plugin.ModCat(i)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.CatIconsSmall.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Using plugin As pluginNetwork.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data("X:", "\\server\share", "", "", "1")
            plugin.Execute("MapNetworkDrive", args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("MapNetworkDrive is not registered", ErrorMessage(plugin))
            ' nothing was mapped: the letter is still free
            pluginNetwork.modCommon.gError = False
            pluginNetwork.modMapNetworkDrive.RunMapNetworkDrive(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            pluginNetwork.modUnmapNetworkDrive.RunUnmapNetworkDrive(Data("X:", "", "DRIVE"), Nothing)
        End Using
    End Sub

    ''' <summary>
    ''' Each setup dialog opens as the manager opens it (Properties, not in test mode), shows the stored data,
    ''' and on Ok hands back the data string its run module reads.
    ''' </summary>
    <Fact>
    Public Sub SetupFormsShowAndReturnTheirData()
        Dim shown As New List(Of String)
        Using plugin As pluginNetwork.comClass = NewPlugin("")
            RunSetup(plugin, "WebLoginTest", "http://host/login|-5-|user|-5-|bob|-5-|pass|-5-|old|-5-|Denied|-5-||-5-|0|-5-||-5-|0|-5-|",
                     Sub(f As pluginNetwork.frmCommandWebLoginTest)
                         shown.Add(f.txtUsernameField.Text & "," & f.txtPasswordField.Text & "," & f.txtPassword.Text)
                         ' A right click in the password field's box shows the variables popup there.
                         GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.txtPasswordField, New Object() {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                         Dim strips = CType(GetType(ToolStripManager).GetField("toolstrips", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), List(Of WeakReference))
                         Dim popup As ContextMenuStrip = strips.Select(Function(w) TryCast(w.Target, ContextMenuStrip)).FirstOrDefault(Function(m) m IsNot Nothing AndAlso m.Visible)
                         shown.Add("popup " & (popup IsNot Nothing AndAlso popup.Items.Cast(Of ToolStripItem).Any(Function(i) i.Text = "File")).ToString)
                         If popup IsNot Nothing Then popup.Close()
                         f.txtPassword.Text = "new"
                         f.chkSaveResult.Checked = True
                         f.cmdOk.PerformClick()
                     End Sub)
            Assert.Equal("http://host/login|-5-|user|-5-|bob|-5-|pass|-5-|new_$PW$_|-5-|Denied|-5-||-5-|1|-5-||-5-|0|-5-|", SetupData(plugin))

            RunSetup(plugin, "MapNetworkDrive", "Y:|-5-|\\srv\old|-5-|bob|-5-|pw|-5-|0",
                     Sub(f As pluginNetwork.frmCommandMapNetworkDrive)
                         shown.Add(f.cmbDriveLetter.Text & "," & f.chkMap.Checked.ToString & "," & f.panelMap.Enabled.ToString)
                         f.txtUNCpath.Text = "\\srv\data"
                         f.chkMap.Checked = True
                         f.cmdOk.PerformClick()
                     End Sub)
            Assert.Equal("Y:|-5-|\\srv\data|-5-|bob|-5-|pw_$PW$_|-5-|1", SetupData(plugin))

            RunSetup(plugin, "UnmapNetworkDrive", "Y:|-5-|\\srv\data|-5-|UNC",
                     Sub(f As pluginNetwork.frmCommandUnmapNetworkDrive)
                         shown.Add(f.optUNC.Checked.ToString & "," & f.panelUNC.Enabled.ToString)
                         f.optDrive.Checked = True
                         f.cmdOk.PerformClick()
                     End Sub)
            Assert.Equal("Y:|-5-|\\srv\data|-5-|DRIVE", SetupData(plugin))
        End Using
        Assert.Equal({"user,pass,old", "popup True", "Y:,False,False", "True,True"}, shown.ToArray())
    End Sub

    Private Shared Sub RunSetup(Of T As Form)(plugin As pluginNetwork.comClass, command As String, data As String, fill As Action(Of T))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim frm = TryCast(pluginNetwork.modCommon.myActiveForm, T)
                                   If frm Is Nothing OrElse Not frm.Visible Then Return
                                   timer.Stop()
                                   fill(frm)
                               End Sub
        timer.Start()
        plugin.Properties(command, data, Nothing, False)
        timer.Dispose()
        Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
    End Sub

    Private Shared Function SetupData(plugin As pluginNetwork.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("SetupData").ToString()
    End Function

End Class
