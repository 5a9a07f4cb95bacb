' Edits the settings of a "for each" command: what to run (a workflow, a plugin or a script) and
' what to iterate over (lines in a file, records, parts of a string, worksheets, files or
' directories). Load reads a 20-field positional array, garrData, into the controls, and cmdOk
' writes the same fields back in the same order into gData, joined by MASTER_SEP_5.
' SetVarOptionsTHEN and SetVarOptionsSCRIPT hold setup strings that are carried unchanged from
' load to save unless the plugin or script setup dialogs replace them. A runtime icon combo
' replaces the designer's cmbPlugins.
Imports ComponentFactory.Krypton.Toolkit
Imports System.ComponentModel
Imports System.IO

Public Class frmCommandForEach
    ''' <summary>
    ''' Icon combo built in code and placed over cmbPlugins during Load; WithEvents lets
    ''' pluginCombo1_SelectedIndexChanged clear the plugin options when the choice changes.
    ''' </summary>
    Private WithEvents pluginCombo1 As New ComboIcon

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmCommandForEach_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The empty Catch means any exception, such as garrData holding fewer than 20 entries,
        ' ends population at that point without a message, leaving the remaining controls at their
        ' designer values.
        Try

            ' The script option and its setup button are hidden entirely when gNoScript is set.
            optRunScript.Visible = Not gNoScript
            cmdSetupScript.Visible = Not gNoScript

            ' Copying width and location from cmbPlugins puts the new combo in the same spot; it
            ' stays disabled until optRunPlugin_CheckedChanged enables it.
            pluginCombo1.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo1.Width = cmbPlugins.Width
            pluginCombo1.Location = cmbPlugins.Location
            pluginCombo1.Enabled = False

            Dim imageListIcons As New ImageList
            imageListIcons.ImageSize = New Drawing.Size(16, 16)
            imageListIcons.ColorDepth = ColorDepth.Depth32Bit

            Dim vIconCount As Integer = 0

            '----- Populate Variable-Name combo -----
            pageExcel.Enabled = True
            cmbVarname.Items.Clear()
            ' "<ForEachValue>" is listed first and is the default selection; variables follow,
            ' local ones before shared, each wrapped in angle brackets.
            cmbVarname.Items.Add("<ForEachValue>")

            If gVariables IsNot Nothing Then
                For Each tVar In gVariables
                    cmbVarname.Items.Add("<" & tVar.varName & ">")
                Next
            End If

            If gVariablesShared IsNot Nothing Then
                For Each tVar In gVariablesShared
                    cmbVarname.Items.Add("<" & tVar.varName & ">")
                Next
            End If

            cmbVarname.Text = "<ForEachValue>"

            '----- Populate Database combo -----
            If gInfo.DBO = True Then
                ' The recordset page is usable only when gInfo.DBO is true; otherwise cmbHandle is
                ' not filled with database preset names.
                pageRecordInRecordset.Enabled = True
                cmbHandle.Items.Clear()
                For Each tDB In gDatabasePresets
                    cmbHandle.Items.Add(tDB.dbName)
                Next
            Else
                pageRecordInRecordset.Enabled = False
            End If

            '----- Populate Workflow combo -----
            Dim xWorkflow As clsWorkflow
            ' Non-shared workflows are listed first, then shared ones in a second pass; in both, a
            ' workflow is listed only if its Enabled value is eEnabled, eDisabled or eStandby.
            For Each xWorkflow In gWorkflows
                If xWorkflow.isShared = False Then
                    If xWorkflow.Enabled = enumEnabled.eEnabled Or xWorkflow.Enabled = enumEnabled.eDisabled Or xWorkflow.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(xWorkflow.Name)
                    End If
                End If
            Next xWorkflow

            '----- Add shared workflows -----
            For Each xWorkflow In gWorkflows
                If xWorkflow.isShared = True Then
                    If xWorkflow.Enabled = enumEnabled.eEnabled Or xWorkflow.Enabled = enumEnabled.eDisabled Or xWorkflow.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(xWorkflow.Name)
                    End If
                End If
            Next xWorkflow

            'Populate Plugin combo
            For Each xPlugin As clsPlugin In gPlugins
                ' Icons are added with the same filter and in the same order as the items below,
                ' so each item's vIconCount is the index of its own icon. For example, plugins A
                ' (included), B (no command), C (included) give A icon 0 and C icon 1.
                If xPlugin.IncludeSetup And xPlugin.Command <> "" Then imageListIcons.Images.Add(xPlugin.IconSmall)
            Next

            pluginCombo1.ImageList = imageListIcons

            ' we do this to keep the order
            For Each xPlugin As clsPlugin In gPlugins
                If xPlugin.IncludeSetup And xPlugin.Command <> "" Then
                    pluginCombo1.Items.Add(New ComboBoxIconItem(xPlugin.Command, vIconCount))
                    vIconCount += 1
                End If
            Next

            ' cmbPlugins stays on the form but hidden; all later reads and writes go through
            ' pluginCombo1.
            KryptonPage2.Controls.Add(pluginCombo1)
            cmbPlugins.Visible = False

            'populate form
            Select Case garrData(0)
                ' Any value other than PLUGIN or SCRIPT, including an empty string, selects the
                ' workflow option; checking a radio button runs its CheckedChanged handler, which
                ' sets which controls are enabled.
                Case "PLUGIN"
                    optRunPlugin.Checked = True
                Case "SCRIPT"
                    optRunScript.Checked = True
                Case Else
                    optWorkflow.Checked = True
            End Select

            cmbWorkflows.Text = garrData(1)
            ' Boolean fields are stored as "1" or "0"; CBool turns them into True or False, and
            ' the empty check keeps CBool from failing on "".
            If garrData(2) <> "" Then chkCommandsOnly.Checked = CBool(garrData(2))
            pluginCombo1.Text = garrData(3)
            ' Assigned after the plugin text, because pluginCombo1_SelectedIndexChanged clears
            ' SetVarOptionsTHEN whenever the selection changes.
            SetVarOptionsTHEN = garrData(4)

            ' These tokens must match those written in cmdOk_Click; an unknown token leaves the
            ' navigator on its designer page.
            Select Case garrData(5)
                Case "file"
                    navMain.SelectedPage = pageLineInFile
                Case "rs"
                    navMain.SelectedPage = pageRecordInRecordset
                Case "string"
                    navMain.SelectedPage = pagePartInString
                Case "excel"
                    navMain.SelectedPage = pageExcel
                Case "fileindir"
                    navMain.SelectedPage = pageFileInDirectory
                Case "dirindir"
                    navMain.SelectedPage = pageDirectoryInDirectory
            End Select

            txtFile.Text = garrData(6)
            If garrData(7) <> "" Then chkIgnore.Checked = CBool(garrData(7))
            cmbHandle.Text = garrData(8)
            txtColName.Text = garrData(9)
            txtString.Text = garrData(10)
            txtSeparator.Text = garrData(11)
            ' A stored variable name is applied only if it is still in the list, otherwise
            ' "<ForEachValue>" stays selected.
            If garrData(12) <> "" Then If cmbVarname.Items.Contains(garrData(12)) Then cmbVarname.Text = garrData(12)
            txtWorkbook.Text = garrData(13)
            SetVarOptionsSCRIPT = garrData(14)

            txtFileInDirectoryDirectory.Text = garrData(15)
            If garrData(16) <> "" Then chkIncludeSubdirFile.Checked = CBool(garrData(16))
            ' The filter is only overwritten when a value was stored, so an empty field keeps the
            ' designer's default filter.
            If garrData(17) <> "" Then txtFilter.Text = garrData(17)

            txtDirectoryInDirectoryDirectory.Text = garrData(18)
            If garrData(19) <> "" Then chkIncludeSubdirDir.Checked = CBool(garrData(19))

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Validates the required fields for the chosen page and action, then builds gData in the field
    ''' order Load reads from garrData.
    ''' </summary>
    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click

        ' Pages are identified by their visible Text in upper case, so renaming a page's caption
        ' also affects this check and the token mapping below.
        If navMain.SelectedPage.Text.ToUpper = "LINE IN FILE" And txtFile.Text = "" Then
            ErrorProvider1.SetError(txtFile, "Filename not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFile, "")
        End If

        If optWorkflow.Checked = True And cmbWorkflows.Text = "" Then
            ErrorProvider1.SetError(cmbWorkflows, "Workflow not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbWorkflows, "")
        End If

        If optRunPlugin.Checked = True And pluginCombo1.Text = "" Then
            ErrorProvider1.SetError(pluginCombo1, "Plugin not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(pluginCombo1, "")
        End If

        ' The continued single-line If picks workflow first, then script, and otherwise plugin.
        If optWorkflow.Checked = True Then gData = "WORKFLOW" & MASTER_SEP_5 _
        Else If optRunScript.Checked = True Then gData = "SCRIPT" & MASTER_SEP_5 Else gData = "PLUGIN" & MASTER_SEP_5

        ' Each field is followed by MASTER_SEP_5 except the last one. For example, workflow "W"
        ' with commands-only checked begins "WORKFLOW", separator, "W", separator, "1", separator.
        gData &= cmbWorkflows.Text & MASTER_SEP_5
        If chkCommandsOnly.Checked = True Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= pluginCombo1.Text & MASTER_SEP_5
        gData &= SetVarOptionsTHEN & MASTER_SEP_5

        ' If the page caption matches none of these cases, neither a token nor a separator is
        ' appended, so every later field sits one index lower when read back.
        Select Case navMain.SelectedPage.Text.ToUpper
            Case "LINE IN FILE"
                gData &= "file" & MASTER_SEP_5
            Case "RECORD IN RECORDSET"
                gData &= "rs" & MASTER_SEP_5
            Case "PART IN STRING"
                gData &= "string" & MASTER_SEP_5
            Case "WORKSHEET IN WORKBOOK"
                gData &= "excel" & MASTER_SEP_5
            Case "FILE IN DIRECTORY"
                gData &= "fileindir" & MASTER_SEP_5
            Case "DIRECTORY IN DIRECTORY"
                gData &= "dirindir" & MASTER_SEP_5
        End Select

        gData &= txtFile.Text & MASTER_SEP_5
        If chkIgnore.Checked = True Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= cmbHandle.Text & MASTER_SEP_5
        gData &= txtColName.Text & MASTER_SEP_5
        gData &= txtString.Text & MASTER_SEP_5
        gData &= txtSeparator.Text & MASTER_SEP_5
        gData &= cmbVarname.Text & MASTER_SEP_5
        gData &= txtWorkbook.Text & MASTER_SEP_5
        gData &= SetVarOptionsSCRIPT & MASTER_SEP_5
        gData &= txtFileInDirectoryDirectory.Text & MASTER_SEP_5
        If chkIncludeSubdirFile.Checked = True Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtFilter.Text & MASTER_SEP_5
        gData &= txtDirectoryInDirectoryDirectory.Text & MASTER_SEP_5
        If chkIncludeSubdirDir.Checked = True Then gData &= "1" Else gData &= "0"

        ' Setting DialogResult closes the modal form; the caller reads the result from gData.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseFile.Click

        With OpenFileDialog1
            If txtFile.Text <> "" Then
                ' Text containing "<" is treated as a variable reference and is not passed to the
                ' dialog as a starting file name.
                If txtFile.Text.Contains("<") = False Then
                    .FileName = txtFile.Text
                End If
            End If
            .Filter = "All files (*.*)|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picFile_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFile.MouseDown
        txtFile.Focus()
        ' Focus moves to the related field before the shared context menu opens at the click
        ' point, so that field is the active control while the menu is shown.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Each of the three option handlers sets all six enable flags, so the controls for the other
    ''' two actions are switched off.
    ''' </summary>
    Private Sub optWorkflow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optWorkflow.CheckedChanged
        PictureBox1.Enabled = True
        cmbWorkflows.Enabled = True
        chkCommandsOnly.Enabled = True
        pluginCombo1.Enabled = False
        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False
    End Sub

    Private Sub optRunPlugin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRunPlugin.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False
        pluginCombo1.Enabled = True
        cmdSetupPlugin.Enabled = True
        cmdSetupScript.Enabled = False
    End Sub

    Private Sub cmdSetupPlugin_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetupPlugin.Click
        If pluginCombo1.Text <> "" Then
            ' The stored options use MASTER_SEP_6 in place of MASTER_SEP_5, because MASTER_SEP_5
            ' separates the fields of gData; they are converted to MASTER_SEP_5 for SetupPluginSub
            ' and back again afterwards. An empty result leaves the previous options in place.
            Dim tempParameters = SetupPluginSub(pluginCombo1.Text, Replace(SetVarOptionsTHEN, MASTER_SEP_6, MASTER_SEP_5 & ""))
            If tempParameters <> "" Then SetVarOptionsTHEN = Replace(tempParameters, MASTER_SEP_5 & "", MASTER_SEP_6)
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        cmbWorkflows.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        txtColName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub PictureBox3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        cmbHandle.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picString_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picString.MouseDown
        txtString.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSeparator_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSeparator.MouseDown
        txtSeparator.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmbPlugins_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPlugins.SelectedIndexChanged
        ' Plugin options apply to one plugin, so choosing another discards them.
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub pluginCombo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo1.SelectedIndexChanged
        ' Same reset as cmbPlugins_SelectedIndexChanged, for the combo that is actually shown.
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub cmdBrowseWorkbook_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseWorkbook.Click

        With OpenFileDialog1
            If txtWorkbook.Text <> "" Then
                ' The current text is preset only when it has no invalid path characters; its
                ' folder becomes the starting directory.
                If txtWorkbook.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                    .FileName = txtWorkbook.Text
                    .InitialDirectory = Path.GetDirectoryName(txtWorkbook.Text)
                End If
            End If
            ' The first filter shows .xls and .xlsx files only; the second shows all files.
            .Filter = "Excel workbook|*.xls;*.xlsx|All files (*.*)|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtWorkbook.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picWorkbook_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picWorkbook.MouseDown
        txtWorkbook.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub optRunScript_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRunScript.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False
        pluginCombo1.Enabled = False
        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = True
    End Sub

    Private Sub cmdSetupScript_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetupScript.Click

        ' frmCommandList edits the script setup string; the result is kept only on OK, and Using
        ' disposes the dialog afterwards.
        Using f As New frmCommandList
            f.SetupData = SetVarOptionsSCRIPT
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then SetVarOptionsSCRIPT = f.SetupData
        End Using

    End Sub

    Private Sub picFileInDirectoryDirectory_MouseDown(sender As Object, e As MouseEventArgs) Handles picFileInDirectoryDirectory.MouseDown
        txtFileInDirectoryDirectory.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDirectoryInDirectoryDirectory_MouseDown(sender As Object, e As MouseEventArgs) Handles picDirectoryInDirectoryDirectory.MouseDown
        txtDirectoryInDirectoryDirectory.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click

        With FolderBrowserDialog1
            ' The dialog starts at the parent of the typed path, for example "C:\Data\In" starts
            ' at "C:\Data"; empty or invalid text starts with no preset.
            If txtFileInDirectoryDirectory.Text <> "" And txtFileInDirectoryDirectory.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtFileInDirectoryDirectory.Text)
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFileInDirectoryDirectory.Text = .SelectedPath
            End If
        End With

    End Sub

    Private Sub KryptonButton2_Click(sender As Object, e As EventArgs) Handles KryptonButton2.Click

        With FolderBrowserDialog1
            ' Same starting rule as KryptonButton1_Click, applied to the directory-in-directory
            ' field.
            If txtDirectoryInDirectoryDirectory.Text <> "" And txtDirectoryInDirectoryDirectory.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtDirectoryInDirectoryDirectory.Text)
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDirectoryInDirectoryDirectory.Text = .SelectedPath
            End If
        End With

    End Sub
End Class
