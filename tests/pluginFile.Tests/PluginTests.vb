Imports System.Windows.Forms
Imports Xunit

''' <summary>The plugin as the hosts load it: its command list, the licence check, a setup dialog.</summary>
Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"MoveFile", "PurgeFile", "CreateDirectory", "RemoveDirectory", "CompressFile", "CompressDirectory", "DecompressFile",
        "FileDistributor", "AppendFile", "SetFileAttribute", "ReplaceText", "ExportXLS2CSV", "PS2PDF", "PrintFile", "PrintPDF", "FilterLog", "SyncDirectories", "LimitFileSize",
        "ExportXLS2PDF", "ExportDOC2PDF", "MoveDirectory", "SplitXLS", "CloseOpenFile", "ExportXLS2HTML", "ExcelRunMacro", "PrintXLS", "AddAccessRule", "RemoveAccessRule",
        "XMLcombine", "WordContentControlList"}

    <Fact>
    Public Sub RegistersItsThirtyCommandsWithIcons()
        Using plugin As pluginFile.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.Equal("XML", plugin.ModCat(28))
            Assert.Equal("zip", plugin.ModMetaData(4))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.CatIconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim dir As String = NewDir("unlicensed")
        Using plugin As pluginFile.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data(IO.Path.Combine(dir, "new"))
            plugin.Execute("CreateDirectory", args, args)
            Assert.False(IO.Directory.Exists(IO.Path.Combine(dir, "new")))
            Assert.True(plugin.RunError)
            Assert.Contains("CreateDirectory is not registered", ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>
    ''' The FileDistributor dialog opens as the manager opens it: its variable lists hold the workflow's
    ''' variables, a target's save switch turns its variable box on, and Ok hands back the data string.
    ''' </summary>
    <Fact>
    Public Sub FileDistributorSetupListsTheVariablesAndReturnsItsData()
        Using plugin As pluginFile.comClass = NewPlugin("")
            Dim vars As New DataTable
            For Each c As String In {"varName", "varGroup", "varValue"}
                vars.Columns.Add(c, GetType(String))
            Next
            vars.Columns.Add("varReadOnly", GetType(Boolean)) : vars.Columns.Add("varHidden", GetType(Boolean))
            vars.Rows.Add("count", "", "", False, False)
            vars.Rows.Add("target", "", "", False, False)
            plugin.SetVariables(vars)
            Dim seen As String = ""
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(pluginFile.modCommon.myActiveForm, pluginFile.frmCommandFileDistributor)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       seen = String.Join(",", frm.cmbSave1.Items.Cast(Of String)()) & ";" & frm.sav1.Enabled.ToString()
                                       frm.chkEnableSave1.Checked = True
                                       seen &= ";" & frm.sav1.Enabled.ToString()
                                       frm.cmbSave1.Text = "<count>"
                                       frm.cmbVarName.Text = "<target>"
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            plugin.Properties("FileDistributor", "NUMFILES|-5-|1>|</in/a>|<0>|<0>|<", Nothing, False)
            timer.Dispose()
            Assert.Equal("<count>,<target>;False;True", seen)
            Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
            Dim fields As String() = Split(plugin.SettingsRuntime.Rows(0)("SetupData").ToString(), "|-5-|")
            Assert.Equal("1>|</in/a>|<0>|<1>|<<count>", fields(1))
            Assert.Equal("<target>", fields(12))
        End Using
    End Sub

End Class
