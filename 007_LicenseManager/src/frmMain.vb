' Drives the main window for viewing, installing, removing and exporting license entries stored
' under a master key in HKEY_LOCAL_MACHINE. The tree tvKeys mirrors that key: top-level nodes are
' pack subkeys and child nodes are license subkeys beneath them. Selecting either kind of node
' resolves to the pack key, whose Title, Version, Type, Machine and Primary values fill the detail
' labels. The pack name is kept in the shared gItemHive, which is passed to InstallLicensePack,
' while export builds its file name from the labels. When started with -InstallLP and a file path,
' the form installs from that file and closes.
Imports System.Threading
Imports System.Runtime.InteropServices

<ComVisible(False)> _
Public Class frmMain

#Region " VARIABLES "
    
    ''' <summary>
    ''' Node last clicked in tvKeys, set by the click handler before it resolves the pack key.
    ''' </summary>
    Friend lNode As TreeNode
    Friend pTitle As String
    Friend pVersion As String
    Friend pType As String
    Friend pMachine As String
    Friend pPrimary As String

#End Region

#Region " GUI ROUTINES "

    ''' <summary>
    ''' Enables the remove and export buttons, then fills the detail labels from the registry values
    ''' of the pack the clicked node belongs to; any failure is shown as a message box.
    ''' </summary>
    Private Sub tvKeys_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvKeys.NodeMouseClick
        On Error GoTo ErrorHandler
        If e Is Nothing Then Exit Sub
        lNode = e.Node

        tvKeys.SelectedNode = lNode
        cmdRemoveLicense.Enabled = True
        cmdExportLicensePack.Enabled = True
        lblTitel.Visible = True
        lblVersion.Visible = True
        lblType.Visible = True
        lblComputername.Visible = True
        lblPrimary.Visible = True

        ' A node with children is a pack, so its own text names the key; a childless node is
        ' treated as a license, and its parent's text names the pack key. GetValue falls back to
        ' "" when a value is absent.
        If lNode.Nodes.Count > 0 Then
            gItemHive = lNode.Text
            lblTitel.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Text, "Title", "")
            lblVersion.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Text, "Version", "")
            lblType.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Text, "Type", "")
            lblComputername.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Text, "Machine", "")
            lblPrimary.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Text, "Primary", "")
        Else
            gItemHive = lNode.Parent.Text
            lblTitel.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Parent.Text, "Title", "")
            lblVersion.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Parent.Text, "Version", "")
            lblType.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Parent.Text, "Type", "")
            lblComputername.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Parent.Text, "Machine", "")
            lblPrimary.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & lNode.Parent.Text, "Primary", "")
        End If

        ' Packs whose Primary value is "serial" are shown as dongle-protected. For example,
        ' Primary "serial" with Machine "A123" shows "Serial nr. : A123" and "Protection :
        ' Dongle".
        If lblPrimary.Text = "serial" Then
            Label3.Text = "Serial nr. :"
            Label4.Text = "Protection :"
            lblPrimary.Text = "Dongle"
        Else
            Label3.Text = "Computername :"
            Label4.Text = "Primary :"
        End If

        Exit Sub
ErrorHandler:
        MessageBox.Show(Err.Description, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' Tab 0 calls SetPackInfo(False); tab 1 calls SetPackInfo(True), rebuilds the tree and
        ' selects its first top-level node, filling the labels just like a click on a pack.
        Select Case tabMain.SelectedIndex
            Case 0
                SetPackInfo(False)
            Case 1
                SetPackInfo(True)
                LoadKeys()
                ' An empty tree leaves the labels untouched and gItemHive unchanged.
                If Not tvKeys.Nodes.Count > 0 Then Exit Sub
                tvKeys.SelectedNode = tvKeys.Nodes(0)
                gItemHive = tvKeys.SelectedNode.Text
                lblTitel.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & tvKeys.SelectedNode.Text, "Title", "")
                lblVersion.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & tvKeys.SelectedNode.Text, "Version", "")
                lblType.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & tvKeys.SelectedNode.Text, "Type", "")
                lblComputername.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & tvKeys.SelectedNode.Text, "Machine", "")
                lblPrimary.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & tvKeys.SelectedNode.Text, "Primary", "")
                lblTitel.Visible = True
                lblVersion.Visible = True
                lblType.Visible = True
                lblComputername.Visible = True
                lblPrimary.Visible = True
        End Select

        Exit Sub
ErrorHandler:
        MessageBox.Show(Err.Description, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Obterel License Manager v" & Application.ProductVersion
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        On Error GoTo ErrorHandler
        Startup()

        ' Exactly two arguments are taken as an install request; with two arguments whose first is
        ' not "-InstallLP", the form stays on its current tab.
        If My.Application.CommandLineArgs.Count = 2 Then
            If My.Application.CommandLineArgs(0) = "-InstallLP" Then
                ' Installation is offered only when LoadLicenses returns True, and the form is
                ' disposed only on that path, whether the user answers Yes or No.
                If LoadLicenses(My.Application.CommandLineArgs(1)) Then
                    If MessageBox.Show("Are you sure you want to install the selected items?", "Install Licenses", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        InstallLicensePack(gItemHive)
                    End If
                    Dispose()
                End If
            End If
        Else
            ' Switching to tab 1 raises SelectedIndexChanged, which loads the keys, provided the
            ' tab was not already selected.
            tabMain.SelectTab(1)
        End If

        Exit Sub
ErrorHandler:
        MessageBox.Show(Err.Description, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
#End Region

#Region " INSTALL ROUTINES "

    ''' <summary>
    ''' Installs into the pack named by gItemHive, the last pack selected in the tree or on the keys
    ''' tab.
    ''' </summary>
    Private Sub cmdInstallLicensePack_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstallLicensePack.Click
        If MessageBox.Show("Are you sure you want to install the selected items?", "Install Licenses", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            InstallLicensePack(gItemHive)
        End If
    End Sub

    Private Sub cmdOpenLicensePack_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenLicensePack.Click
        With fileOpen
            ' Restricts the dialog to the license pack extension; a cancelled dialog loads
            ' nothing.
            .Filter = "LicensePack Files (*." & C_LIC_EXT & ")|*." & C_LIC_EXT
            If .ShowDialog() = DialogResult.OK Then
                Call LoadLicenses(.FileName)
            End If
        End With
    End Sub

#End Region

#Region " REMOVE ROUTINES "
    ''' <summary>
    ''' Deletes either one license subkey or a whole pack with all its licenses, keeping the tree in
    ''' step with the registry.
    ''' </summary>
    Private Sub cmdRemoveLicense_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveLicense.Click

        On Error GoTo ErrorHandler

        ' A childless node is a single license, deleted from under its parent pack key.
        If tvKeys.SelectedNode.Nodes.Count = 0 Then
            If MessageBox.Show("Are you sure you want to remove [" & tvKeys.SelectedNode.Text & "]?", "Remove License", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(MASTER_HIVE & "\" & tvKeys.SelectedNode.Parent.Text, True)
                key.DeleteSubKey(tvKeys.SelectedNode.Text)
            End Using

            tvKeys.SelectedNode.Remove()
            MessageBox.Show("The selected license has been removed!", "License Removed", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' After removal the tree may move the selection to another node; only when nothing is
            ' left selected are the details reset and the buttons disabled.
            If tvKeys.SelectedNode Is Nothing Then
                SetPackInfo(True)
                cmdRemoveLicense.Enabled = False
                cmdExportLicensePack.Enabled = False
            End If
        Else
            If MessageBox.Show("Are you sure you want to remove package [" & tvKeys.SelectedNode.Text & "]?" & vbCrLf & vbCrLf & "All licenses in the group will be removed!", "Remove License Pack", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            ' The form is disabled during the loop so the user cannot act on nodes being removed;
            ' the error handler re-enables it.
            Enabled = False
            sbStatus.Text = "Removing licenses, please wait....."

            tvKeys.SelectedNode.Expand()

' Removing a node inside For Each changes the collection being enumerated, so after each deletion
' the loop is restarted from here and ends when the pack has no children left. DoEvents and the
' pause let each removal be seen in the tree.
RemoveNext:
            For Each treeitem As TreeNode In tvKeys.SelectedNode.Nodes
                treeitem.EnsureVisible()
                Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(MASTER_HIVE & "\" & tvKeys.SelectedNode.Text, True)
                    key.DeleteSubKey(treeitem.Text)
                End Using
                treeitem.Remove()
                Application.DoEvents()
                System.Threading.Thread.Sleep(150)
                GoTo RemoveNext
            Next
            ' The pack key itself is deleted only after all its license subkeys are gone.
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(MASTER_HIVE, True)
                key.DeleteSubKey(tvKeys.SelectedNode.Text)
            End Using
            tvKeys.SelectedNode.Remove()
            Enabled = True
            sbStatus.Text = ""
            MessageBox.Show("The selected licenses have been removed!", "Licenses Removed", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If tvKeys.SelectedNode Is Nothing Then
                SetPackInfo(True)
                cmdRemoveLicense.Enabled = False
                cmdExportLicensePack.Enabled = False
            End If
        End If

        My.Computer.Registry.CurrentUser.Close()

        Exit Sub
ErrorHandler:
        MessageBox.Show(Err.Description, "Remove Licenses", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Resume Next lets the form be re-enabled and the status cleared even if those steps fail
        ' too.
        On Error Resume Next
        Enabled = True
        sbStatus.Text = ""
    End Sub
#End Region

#Region " MISC ROUTINES "
    ''' <summary>
    ''' Ticks every item in lvLicenses; the next handler clears them all.
    ''' </summary>
    Private Sub cmdSelectAll_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        Dim litem As ListViewItem
        For Each litem In lvLicenses.Items
            litem.Checked = True
        Next
    End Sub

    Private Sub cmdUnselectAll_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnselectAll.Click
        Dim litem As ListViewItem
        For Each litem In lvLicenses.Items
            litem.Checked = False
        Next
    End Sub

    Private Sub cmdExportLicensePack_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportLicensePack.Click
        With fileDialog
            ' The suggested name joins title, version and computer name. For example, "App", "2.1"
            ' and "PC01" give "App_2.1_PC01." followed by the license pack extension.
            .FileName = lblTitel.Text & "_" & lblVersion.Text & "_" & lblComputername.Text & "." & C_LIC_EXT
            .Filter = "LicensePack Files (*." & C_LIC_EXT & ")|*." & C_LIC_EXT
            If .ShowDialog() = DialogResult.OK Then
                Call ExportPack(.FileName)
            End If
        End With
    End Sub
#End Region

End Class
