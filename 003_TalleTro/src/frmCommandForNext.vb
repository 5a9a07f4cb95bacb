''' <summary>
''' Edits the settings of a For/Next command. The load handler fills the variable, workflow and
''' plugin lists, then restores earlier settings from garrData by position. The OK handler validates
''' the inputs and writes ten fields, joined by MASTER_SEP_5 in the same order, into gData. The
''' three option buttons decide which target controls are usable. Plugin and script setup strings
''' are kept in SetVarOptionsTHEN and SetVarOptionsSCRIPT between their setup dialogs and saved as
''' fields seven and ten.
''' </summary>
Public Class frmCommandForNext
    Private Sub frmCommandForNext_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The script option and its setup button are hidden when gNoScript is set.
            optRunScript.Visible = Not gNoScript
            cmdSetupScript.Visible = Not gNoScript

            ' pluginCombo1 takes the place and width of cmbPlugins, which is hidden below. It
            ' stays disabled until the plugin option is checked.
            pluginCombo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            pluginCombo1.Width = cmbPlugins.Width
            pluginCombo1.Location = cmbPlugins.Location
            pluginCombo1.Enabled = False
            Dim imgListSmall As New ImageList
            imgListSmall.ImageSize = New Size(16, 16)
            imgListSmall.ColorDepth = ColorDepth.Depth32Bit
            ' i becomes each combo item's icon index. Both plugin loops apply the same filter to
            ' gPlugins in the same order, so item n matches image n. If only the first and third
            ' plugins qualify, they get indexes 0 and 1.
            Dim i = 0
            cmbVarname.Items.Clear()
            ' The loop value is always offered first and is the default. Local variables follow,
            ' then shared ones, each wrapped in angle brackets.
            cmbVarname.Items.Add("<ForNextValue>")
            If gVariables IsNot Nothing Then
                For Each v In gVariables
                    cmbVarname.Items.Add("<" & v.varName & ">")
                Next
            End If
            If gVariablesShared IsNot Nothing Then
                For Each v In gVariablesShared
                    cmbVarname.Items.Add("<" & v.varName & ">")
                Next
            End If
            cmbVarname.Text = "<ForNextValue>"

            Dim w As clsWorkflow
            ' Non-shared workflows are listed before shared ones. Only the enabled, disabled and
            ' standby states are included.
            For Each w In gWorkflows
                If w.isShared = False Then
                    If w.Enabled = enumEnabled.eEnabled Or w.Enabled = enumEnabled.eDisabled Or w.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(w.Name)
                    End If
                End If
            Next
            For Each w In gWorkflows
                If w.isShared = True Then
                    If w.Enabled = enumEnabled.eEnabled Or w.Enabled = enumEnabled.eDisabled Or w.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(w.Name)
                    End If
                End If
            Next

            ' add iconcombo
            Dim plugin As clsPlugin
            For Each plugin In gPlugins
                If plugin.IncludeSetup = True And plugin.Command <> "" Then
                    imgListSmall.Images.Add(plugin.IconSmall)
                End If
            Next
            pluginCombo1.ImageList = imgListSmall

            ' add items to icon combo
            For Each plugin In gPlugins
                If plugin.IncludeSetup = True And plugin.Command <> "" Then

                    Me.pluginCombo1.Items.Add(New ComboBoxIconItem(plugin.Command, i))
                    i += 1
                End If
            Next

            ' add icons combo to form
            Me.KryptonPage2.Controls.Add(pluginCombo1)
            ' hide original combo box
            cmbPlugins.Visible = False

            ' Indexes 0 to 9 follow the field order written by cmdOk_Click. Index 5 holds "1" or
            ' "0" and is converted to Boolean on assignment.
            txtFrom.Text = garrData(0)
            txtTo.Text = garrData(1)
            txtStep.Text = garrData(2)
            ' Any mode other than WORKFLOW or SCRIPT, including an empty one, selects the plugin
            ' option.
            Select Case garrData(3)
                Case "WORKFLOW"
                    optWorkflow.Checked = True
                Case "SCRIPT"
                    optRunScript.Checked = True
                Case Else
                    optRunPlugin.Checked = True
            End Select
            cmbWorkflows.Text = garrData(4)
            If garrData(5) <> "" Then
                chkCommandsOnly.Checked = garrData(5)
            End If
            pluginCombo1.Text = garrData(6)

            ' The plugin setup is restored after the plugin name.
            ' pluginCombo1_SelectedIndexChanged clears this value, so a selection raised by
            ' setting the name cannot wipe it.
            SetVarOptionsTHEN = garrData(7)
            If garrData(8) <> "" Then
                ' A saved variable name is reused only if it is still in the list. Otherwise the
                ' loop value stays selected.
                If cmbVarname.Items.Contains(garrData(8)) Then cmbVarname.Text = garrData(8)
            End If
            SetVarOptionsSCRIPT = garrData(9)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Checks run in order and stop at the first failure. Each passing check clears that
        ' control's earlier error. The workflow is required only in workflow mode and the plugin
        ' only in plugin mode. Script setup is not checked.
        If txtFrom.Text = "" Then
            ErrorProvider1.SetError(txtFrom, "From not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFrom, "")
        End If

        If txtTo.Text = "" Then
            ErrorProvider1.SetError(txtTo, "To not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTo, "")
        End If
        If txtStep.Text = "" Then
            ErrorProvider1.SetError(txtStep, "Step not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtStep, "")
        End If
        If txtFrom.Text = "" Then
            ErrorProvider1.SetError(txtFrom, "From not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFrom, "")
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

        ' Ten fields are joined with MASTER_SEP_5 and no trailing separator. With From 1, To 10,
        ' Step 2, workflow mode, workflow W and commands-only checked, the result begins 1, 10, 2,
        ' WORKFLOW, W, 1, followed by the plugin name, plugin setup, variable name and script
        ' setup.
        gData = txtFrom.Text & MASTER_SEP_5
        gData = gData & txtTo.Text & MASTER_SEP_5
        gData = gData & txtStep.Text & MASTER_SEP_5
        If optWorkflow.Checked Then
            gData = gData & "WORKFLOW" & MASTER_SEP_5
        Else
            If optRunScript.Checked Then
                gData = gData & "SCRIPT" & MASTER_SEP_5
            Else
                gData = gData & "PLUGIN" & MASTER_SEP_5
            End If
        End If


        ' Workflow and plugin names are saved whatever the mode, so the choice not in use is kept
        ' for next time.
        gData = gData & cmbWorkflows.Text & MASTER_SEP_5
        If chkCommandsOnly.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & pluginCombo1.Text & MASTER_SEP_5

        ' This value holds MASTER_SEP_6 in place of MASTER_SEP_5 (see cmdSetupPlugin_Click), so it
        ' does not add extra fields when the string is split.
        gData = gData & SetVarOptionsTHEN & MASTER_SEP_5
        gData = gData & cmbVarname.Text & MASTER_SEP_5
        gData = gData & SetVarOptionsSCRIPT
        ' Setting DialogResult closes the modal form and reports OK to the caller.
        DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Leaves gData unchanged and closes the dialog with Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Focus moves to the matching field before the shared popup menu opens at the click point.
    ''' </summary>
    Private Sub picFrom_MouseDown(sender As Object, e As MouseEventArgs) Handles picFrom.MouseDown
        ' callup menu
        txtFrom.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picTo_MouseDown(sender As Object, e As MouseEventArgs) Handles picTo.MouseDown
        ' callup menu
        txtTo.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picStep_MouseDown(sender As Object, e As MouseEventArgs) Handles picStep.MouseDown
        ' callup menu
        txtStep.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' callup menu
        cmbWorkflows.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub optWorkflow_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflow.CheckedChanged
        ' Each option handler enables only the controls for its own mode.
        PictureBox1.Enabled = True
        cmbWorkflows.Enabled = True
        chkCommandsOnly.Enabled = True
        pluginCombo1.Enabled = False
        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False
    End Sub

    Private Sub optRunPlugin_CheckedChanged(sender As Object, e As EventArgs) Handles optRunPlugin.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False
        pluginCombo1.Enabled = True
        cmdSetupPlugin.Enabled = True
        cmdSetupScript.Enabled = False
    End Sub
    Private Sub cmdSetupPlugin_Click(sender As Object, e As EventArgs) Handles cmdSetupPlugin.Click
        If pluginCombo1.Text <> "" Then
            ' The stored setup has MASTER_SEP_6 turned back into MASTER_SEP_5 for the plugin's
            ' setup routine, and its result is converted back. An empty result keeps the old
            ' setup.
            Dim SetupData = SetupPluginSub(pluginCombo1.Text, Replace(SetVarOptionsTHEN, MASTER_SEP_6, MASTER_SEP_5))
            If SetupData <> "" Then
                SetVarOptionsTHEN = Replace(SetupData, MASTER_SEP_5, MASTER_SEP_6)
            End If
        End If
    End Sub

    Private Sub cmbPlugins_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins.SelectedIndexChanged
        ' Picking another plugin discards the setup made for the previous one.
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub pluginCombo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo1.SelectedIndexChanged
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub optRunScript_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False
        pluginCombo1.Enabled = False
        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = True
    End Sub

    Private Sub cmdSetupScript_Click(sender As Object, e As EventArgs) Handles cmdSetupScript.Click
        ' The script is edited in a frmCommandList dialog. Only OK replaces SetVarOptionsSCRIPT,
        ' and the dialog is disposed either way.
        Using frm As New frmCommandList
            frm.SetupData = SetVarOptionsSCRIPT
            If frm.ShowDialog = DialogResult.OK Then
                SetVarOptionsSCRIPT = frm.SetupData
            End If
        End Using

    End Sub

End Class
