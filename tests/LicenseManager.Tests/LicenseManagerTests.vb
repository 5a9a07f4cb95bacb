Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports LicenseManager

''' <summary>
''' The pack the test makes holds the licence that the Core plugin's check reads
''' (HKLM\SOFTWARE\&lt;Company&gt;\LicenseManager\&lt;LicenseHive&gt;\Core), with values that are no
''' licence: no key is made. Mono's registry gives key names back in lower case.
''' </summary>
Public Class LicenseManagerTests
    Implements IDisposable

    Private ReadOnly packFile As String = Path.Combine(Path.GetTempPath(), "pack-" & Guid.NewGuid.ToString("N") & ".blp")
    Private ReadOnly exportFile As String = Path.Combine(Path.GetTempPath(), "export-" & Guid.NewGuid.ToString("N") & ".blp")
    Private ReadOnly frm As frmMain

    Public Sub New()
        ' Showing the window runs its start: Startup, then the Installed tab.
        frm = LicenseManager.My.MyProject.Forms.frmMain
        frm.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
        File.Delete(packFile)
        File.Delete(exportFile)
        My.Computer.Registry.LocalMachine.DeleteSubKeyTree(modMain.MASTER_HIVE & "\" & modMain.gInfo.LicenseHive, False)
    End Sub

    ''' <summary>
    ''' One pack field as pack files hold it: each character raised by the matching key character,
    ''' written as two hex digits.
    ''' </summary>
    Private Shared Function PackField(ByVal strData As String) As String
        Dim key As String = modMain.gInfo.LicensePackKey
        Dim result As String = ""
        For i As Integer = 1 To strData.Length
            result &= ((Asc(Mid(strData, i, 1)) + Asc(Mid(key, (i Mod key.Length) + 1, 1))) And &HFF).ToString("X2")
        Next
        Return result
    End Function

    <Fact>
    Public Sub InstallsListsExportsAndRemovesAPackThePluginCheckRefuses()
        Dim strHive As String = modMain.gInfo.LicenseHive
        File.WriteAllText(packFile, String.Join(":::", {PackField("Title:Test Pack"), PackField("Version:5"), PackField("Key:" & strHive),
                                                        PackField("Type:FULL"), PackField("Machine:" & SystemInformation.ComputerName.ToUpper), PackField("Primary:1"),
                                                        PackField("Core:not a name:not a company:not a key::FULL")}))

        ' Open License Pack, then Install Licenses.
        Assert.True(modMain.LoadLicenses(packFile))
        Assert.Equal("Core", frm.lvLicenses.Items(0).Text)
        Assert.True(frm.lvLicenses.Items(0).Checked)
        Assert.Equal("Test Pack", frm.lblTitel.Text)
        Using answers As New MessageBoxAnswers
            Assert.True(modMain.InstallLicensePack(modMain.gItemHive))
            Assert.Equal({"Licenses Installed"}, answers.Captions)
        End Using
        Assert.Equal("not a key", My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & modMain.MASTER_HIVE & "\" & strHive & "\Core", "LicenseKey", Nothing))

        ' Installed where the plugin looks, the pack still leaves it unregistered.
        Using plugin As New pluginCore.comClass
            Assert.False(plugin.Registered)
        End Using

        ' The Installed tab lists the pack with its licence; a click on the pack shows its values.
        frm.tabMain.SelectTab(0)
        frm.tabMain.SelectTab(1)
        Dim packNode As TreeNode = frm.tvKeys.Nodes(strHive)
        Assert.Equal({"Core"}, packNode.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text), StringComparer.OrdinalIgnoreCase)
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.tvKeys, {New TreeNodeMouseClickEventArgs(packNode, MouseButtons.Left, 1, 0, 0)})
        Assert.Equal("Test Pack", frm.lblTitel.Text)
        Assert.True(frm.cmdRemoveLicense.Enabled)

        ' Export License Pack writes a pack file that opens with the same licence.
        Using answers As New MessageBoxAnswers
            modMain.ExportPack(exportFile)
            Assert.Equal({"Export License Pack"}, answers.Captions)
        End Using
        Assert.True(modMain.LoadLicenses(exportFile))
        Assert.Equal({"Core", "not a name", "not a company", "not a key", "", "FULL"}, CType(frm.lvLicenses.Items(0).Tag, String()), StringComparer.OrdinalIgnoreCase)

        ' Remove takes the whole pack after "Yes".
        Using answers As New MessageBoxAnswers
            frm.cmdRemoveLicense.PerformClick()
            Assert.Equal({"Remove License Pack", "Licenses Removed"}, answers.Captions)
        End Using
        Assert.Null(frm.tvKeys.Nodes(strHive))
        Assert.Null(My.Computer.Registry.LocalMachine.OpenSubKey(modMain.MASTER_HIVE & "\" & strHive))
    End Sub

    <Fact>
    Public Sub AFileThatIsNoPackIsRefusedAndLeavesNothingToInstall()
        File.WriteAllText(packFile, "this is not a license pack")

        Using answers As New MessageBoxAnswers
            Assert.False(modMain.LoadLicenses(packFile))
            Assert.Equal({"Open License Pack"}, answers.Captions)
        End Using
        Assert.Equal(0, frm.lvLicenses.Items.Count)
        Assert.False(frm.cmdInstallLicensePack.Enabled)
    End Sub

End Class
