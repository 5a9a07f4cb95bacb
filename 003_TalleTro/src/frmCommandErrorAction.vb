''' <summary>
''' Lets the user choose what happens when a command fails, and packs that choice into one
''' separator-joined string. On load, the form reads the saved choice from the six fields of
''' garrData. It fills a workflow list and an icon combo of plugins, then checks the matching radio
''' buttons. The option handlers enable only the inputs that the checked action uses. The plugin and
''' script setup dialogs share SetVarOptionsTHEN as their options store. OK checks the required
''' fields and writes the six fields back into gData, joined by MASTER_SEP_5, in the same order load
''' reads them.
''' </summary>
Public Class frmCommandErrorAction

    ''' <summary>
    ''' Icon combo that takes the place of cmbPlugins at run time; WithEvents lets its selection
    ''' change clear the stored plugin options.
    ''' </summary>
    Private WithEvents pluginCombo1 As New ComboIcon

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            ' When gNoScript is set, the script action and its setup button are hidden, so a saved
            ' "SCRIPT" choice checks a radio button the user cannot see.
            optRunScript.Visible = Not (gNoScript)
            cmdSetupScript.Visible = Not (gNoScript)

            pluginCombo1.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
            ' Takes the designer combo's width and position so the icon combo sits exactly over
            ' it; cmbPlugins is hidden once the new combo is added to the panel.
            pluginCombo1.Width = cmbPlugins.Width
            pluginCombo1.Location = cmbPlugins.Location
            pluginCombo1.Enabled = False

            Dim tmpImageList5 As New ImageList()
            tmpImageList5.ImageSize = New Size(16, 16)

            tmpImageList5.ColorDepth = ColorDepth.Depth32Bit
            Dim counter As Integer = 0
            ' Workflows are listed in two passes, non-shared first and then shared, so each group
            ' keeps its own order in gWorkflows; workflows in any other enabled state are left
            ' out.
            For Each w As clsWorkflow In gWorkflows
                'exclude incorrect workflows
                If w.isShared = False AndAlso (w.Enabled = enumEnabled.eEnabled Or w.Enabled = enumEnabled.eDisabled Or w.Enabled = enumEnabled.eStandby) Then
                    cmbWorkflows.Items.Add(w.Name)
                End If
            Next

            For Each w As clsWorkflow In gWorkflows
                'exclude incorrect workflows
                If w.isShared = True AndAlso (w.Enabled = enumEnabled.eDisabled Or w.Enabled = enumEnabled.eEnabled Or w.Enabled = enumEnabled.eStandby) Then
                    cmbWorkflows.Items.Add(w.Name)
                End If
            Next


            ' This pass and the item pass below must use the same filter in the same order,
            ' because each item's image index comes from counter. For example, if the plugins are
            ' A (included), B (no command) and C (included), then A gets image 0 and C gets image
            ' 1.
            For Each p As clsPlugin In gPlugins
                If p.IncludeSetup And p.Command <> "" Then

                    tmpImageList5.Images.Add(p.IconSmall)
                End If
            Next

            pluginCombo1.ImageList = tmpImageList5



            For Each p As clsPlugin In gPlugins
                If p.IncludeSetup And p.Command <> "" Then
                    pluginCombo1.Items.Add(New ComboBoxIconItem(p.Command, counter))

                    counter += 1
                End If
            Next


            Me.KryptonPanel.Controls.Add(pluginCombo1)
            cmbPlugins.Visible = False


            ' Field 0 holds the action keyword; "STOPALL" maps to the disable-tree option, and any
            ' unknown or empty value falls back to plain abort.
            If garrData(0) = "STOP" Then
                optStopDaemon.Checked = True
            ElseIf garrData(0) = "PLUGIN" Then
                optRunPlugin.Checked = True
            ElseIf garrData(0) = "SCRIPT" Then
                optRunScript.Checked = True
            ElseIf garrData(0) = "WORKFLOW" Then
                optWorkflow.Checked = True
            ElseIf garrData(0) = "ABORTTREE" Then
                optAbortTree.Checked = True
            ElseIf garrData(0) = "CONTINUE" Then
                optContinue.Checked = True
            ElseIf garrData(0) = "STOPWORKFLOW" Then
                optStopWorkflow.Checked = True
            ElseIf garrData(0) = "STOPALL" Then
                optDisableTree.Checked = True


            Else
                optAbort.Checked = True
            End If


            cmbWorkflows.Text = garrData(1)

            ' An empty flag leaves the checkbox in its designer state instead of passing an empty
            ' string to CBool.
            If garrData(2) <> "" Then chkCommandsOnly.Checked = CBool(garrData(2))

            ' Setting the plugin text can raise the selection-change handler, which clears
            ' SetVarOptionsTHEN, so the saved options must be restored after this line.
            pluginCombo1.Text = garrData(3)
            SetVarOptionsTHEN = garrData(4)

            ' Field 5 is the follow-up action; a stored "ABORT" has no branch of its own and
            ' reaches the default, which is the same abort-workflow option that OK writes as
            ' "ABORT".
            If garrData(5) = "ABORTALL" Then
                optPostAbortTree.Checked = True
            ElseIf garrData(5) = "RESUME" Then
                optPostResume.Checked = True
            ElseIf garrData(5) = "DISABLE" Then
                optPostDisable.Checked = True
            ElseIf garrData(5) = "DISABLEALL" Then
                optPostDisableAll.Checked = True

            Else
                optPostAbortWorkflow.Checked = True
            End If


        Catch ex As Exception


        End Try

    End Sub


    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        ' Each failed check leaves DialogResult unset, so the dialog stays open with the error
        ' icon showing; a passing check clears any earlier error.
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


        ' The action keywords here are the same ones load reads; "STOPWORKFLOW" is written
        ' whenever none of the other action options is checked.
        gData = ""
        If optWorkflow.Checked = True Then
            gData = "WORKFLOW"
        ElseIf optRunPlugin.Checked = True Then
            gData = "PLUGIN"
        ElseIf optRunScript.Checked = True Then
            gData = "SCRIPT"
        ElseIf optAbort.Checked = True Then
            gData = "ABORT"
        ElseIf optAbortTree.Checked = True Then
            gData = "ABORTTREE"
        ElseIf optContinue.Checked = True Then
            gData = "CONTINUE"
        ElseIf optStopDaemon.Checked = True Then
            gData = "STOP"
        ElseIf optDisableTree.Checked = True Then
            gData = "STOPALL"
        Else
            gData = "STOPWORKFLOW"


        End If

        ' Field order must match load: action, workflow, commands-only flag ("1" or "0"), plugin,
        ' plugin or script options, follow-up action. Fields that do not apply to the action are
        ' still written, so the count stays at six.
        gData = gData & MASTER_SEP_5 & cmbWorkflows.Text
        If chkCommandsOnly.Checked = True Then
            gData = gData & MASTER_SEP_5 & "1"
        Else
            gData = gData & MASTER_SEP_5 & "0"
        End If

        gData = gData & MASTER_SEP_5 & pluginCombo1.Text
        gData = gData & MASTER_SEP_5 & SetVarOptionsTHEN

        ' If no other follow-up option is checked, "RESUME" is written.
        If optPostAbortWorkflow.Checked = True Then
            gData = gData & MASTER_SEP_5 & "ABORT"
        ElseIf optPostAbortTree.Checked = True Then
            gData = gData & MASTER_SEP_5 & "ABORTALL"
        ElseIf optPostDisable.Checked = True Then
            gData = gData & MASTER_SEP_5 & "DISABLE"
        ElseIf optPostDisableAll.Checked = True Then
            gData = gData & MASTER_SEP_5 & "DISABLEALL"

        Else
            gData = gData & MASTER_SEP_5 & "RESUME"

        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    ''' <summary>
    ''' Only the workflow, plugin and script actions enable navPost, because only they are followed
    ''' by a follow-up step; each handler sets every dependent control so that no earlier state
    ''' carries over.
    ''' </summary>
    Private Sub optWorkflow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optWorkflow.CheckedChanged
        PictureBox1.Enabled = True
        cmbWorkflows.Enabled = True
        chkCommandsOnly.Enabled = True

        pluginCombo1.Enabled = False

        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False

        navPost.Enabled = True
    End Sub

    Private Sub optRunPlugin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRunPlugin.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = True

        cmdSetupPlugin.Enabled = True
        cmdSetupScript.Enabled = False


        navPost.Enabled = True
    End Sub

    Private Sub optAbort_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optAbort.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False

        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False


        navPost.Enabled = False

    End Sub

    Private Sub optAbortTree_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optAbortTree.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False

        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False


        navPost.Enabled = False
    End Sub
    Private Sub optContinue_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optContinue.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False

        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False


        navPost.Enabled = False
    End Sub

    Private Sub optStopWorkflow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optStopWorkflow.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False

        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False


        navPost.Enabled = False
    End Sub

    Private Sub optStopDaemon_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optStopDaemon.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False

        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False


        navPost.Enabled = False
    End Sub

    Private Sub cmdSetupPlugin_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetupPlugin.Click
        If pluginCombo1.Text <> "" Then


            Dim res As String
            ' Inside gData the options use MASTER_SEP_6, so a MASTER_SEP_5 inside them cannot
            ' split the record into extra fields. They are converted to MASTER_SEP_5 for the setup
            ' routine and back again for storage.
            res = SetupPluginSub(pluginCombo1.Text, Replace(SetVarOptionsTHEN, MASTER_SEP_6, MASTER_SEP_5))

            ' An empty result keeps the options already held, rather than wiping them.
            If res <> "" Then
                SetVarOptionsTHEN = Replace(res, MASTER_SEP_5, MASTER_SEP_6)
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Focus moves to the workflow combo before the menu from ContextPopupMenu opens at the
        ' click point within the picture box.
        cmbWorkflows.Focus()


        Dim pp As ContextMenuStrip = ContextPopupMenu(Me)

        pp.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub optDisableTree_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDisableTree.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False
        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = False
        navPost.Enabled = False
    End Sub

    Private Sub cmbPlugins_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPlugins.SelectedIndexChanged

        ' Choosing another plugin throws away the options set up for the one chosen before.
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub pluginCombo1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles pluginCombo1.SelectedIndexChanged
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub optRunScript_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRunScript.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False

        cmdSetupPlugin.Enabled = False
        cmdSetupScript.Enabled = True

        navPost.Enabled = True

    End Sub

    Private Sub cmdSetupScript_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetupScript.Click

        ' The command list dialog edits the same SetVarOptionsTHEN store; on Cancel the value is
        ' kept, and Using disposes the dialog either way.
        Using o As New frmCommandList
            o.SetupData = SetVarOptionsTHEN

            If o.ShowDialog() = Windows.Forms.DialogResult.OK Then
                SetVarOptionsTHEN = o.SetupData

            End If
        End Using
    End Sub
End Class
