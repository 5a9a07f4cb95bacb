' Builds one delimited string from a select-case editor and leaves it in gData, then closes with
' OK. The editor has a select value, seven case slots, a case-sensitive flag, an else slot and
' eight script values. Each slot chooses among workflow, script or plugin actions. The
' CheckedChanged handlers turn each slot's controls on or off to match that choice. The setup
' buttons send the slot's stored options through SetupPluginSub and save the result back into
' SetVarOptions, which the OK handler later writes out. The text-change and picture-box handlers
' update tab captions, show or hide the action groups, and open the shared ContextPopupMenu on the
' field being edited.
Partial Public Class frmCommandSelectCase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends fields to gData in a fixed order, joined by MASTER_SEP_5: the select value, then
    ''' seven case blocks, then the case-sensitive flag, then the else block, then eight
    ''' SetVarSCRIPT entries. A reader must split the string in this same order, so adding, removing
    ''' or reordering a field changes the format.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Only the select value is checked. Empty case texts pass through and are written as empty
        ' fields.
        If txtSelect.Text = "" Then
            ErrorProvider1.SetError(txtSelect, "Value not configured!")
            Return
        Else
            ' An empty message clears any error icon left by an earlier failed attempt.
            ErrorProvider1.SetError(txtSelect, "")
        End If

        ' gData is rebuilt from scratch here, so any earlier content is dropped.
        gData = txtSelect.Text + MASTER_SEP_5

        ' Every case block writes exactly four fields: case text, action tag, then two fields that
        ' depend on the tag. For example, with S standing for MASTER_SEP_5, case "a" with workflow
        ' W, exit checked and commands-only checked adds "aSWORKFLOW1SWS1S".
        gData = gData + txtCase1.Text + MASTER_SEP_5
        If optWorkflows1.Checked = True Then
            gData = gData + "WORKFLOW"
            ' The exit choice is a "1" appended straight onto the tag, giving "WORKFLOW1". When
            ' exit is unchecked the tag stays bare and no "0" is written.
            If chkExit1.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflows1.Text + MASTER_SEP_5
            ' The commands-only flag is always written as "1" or "0" to fill the block's fourth
            ' field.
            If chkCommandsOnly1.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScript1.Checked Then

            gData = gData + "SCRIPT"
            If chkExit1.Checked = True Then
                gData = gData + "1"
            End If
            ' Script and plugin blocks put SetVarOptions for this slot in the third field. The
            ' index passed to it matches the case number.
            gData = gData + MASTER_SEP_5 + SetVarOptions(1) + MASTER_SEP_5
            ' The extra separator writes an empty fourth field where a plugin name would go, so a
            ' script block has four fields like the others.
            gData = gData + MASTER_SEP_5

        Else
            gData = gData + "PLUGIN"
            If chkExit1.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(1) + MASTER_SEP_5
            ' The plugin name is taken from the combo's text, which may be empty if nothing was
            ' chosen.
            gData = gData + pluginCombo1.Text + MASTER_SEP_5
        End If

        ' Case 2 uses the same four-field layout with its own controls and SetVarOptions(2).
        gData = gData + txtCase2.Text + MASTER_SEP_5
        If optWorkflows2.Checked = True Then
            gData = gData + "WORKFLOW"
            If chkExit2.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflows2.Text + MASTER_SEP_5
            If chkCommandsOnly2.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScript2.Checked Then

            gData = gData + "SCRIPT"
            If chkExit2.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(2) + MASTER_SEP_5
            gData = gData + MASTER_SEP_5

        Else
            gData = gData + "PLUGIN"
            If chkExit2.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(2) + MASTER_SEP_5
            gData = gData + pluginCombo2.Text + MASTER_SEP_5
        End If

        ' Case 3 follows the same layout, using SetVarOptions(3).
        gData = gData + txtCase3.Text + MASTER_SEP_5
        If optWorkflows3.Checked = True Then
            gData = gData + "WORKFLOW"
            If chkExit3.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflows3.Text + MASTER_SEP_5
            If chkCommandsOnly3.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScript3.Checked Then

            gData = gData + "SCRIPT"
            If chkExit3.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(3) + MASTER_SEP_5
            gData = gData + MASTER_SEP_5

        Else
            gData = gData + "PLUGIN"
            If chkExit3.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(3) + MASTER_SEP_5
            gData = gData + pluginCombo3.Text + MASTER_SEP_5
        End If

        ' Case 4 follows the same layout, using SetVarOptions(4).
        gData = gData + txtCase4.Text + MASTER_SEP_5
        If optWorkflows4.Checked = True Then
            gData = gData + "WORKFLOW"
            If chkExit4.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflows4.Text + MASTER_SEP_5
            If chkCommandsOnly4.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScript4.Checked Then

            gData = gData + "SCRIPT"
            If chkExit4.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(4) + MASTER_SEP_5
            gData = gData + MASTER_SEP_5

        Else
            gData = gData + "PLUGIN"
            If chkExit4.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(4) + MASTER_SEP_5
            gData = gData + pluginCombo4.Text + MASTER_SEP_5
        End If

        ' Case 5 follows the same layout, using SetVarOptions(5).
        gData = gData + txtCase5.Text + MASTER_SEP_5
        If optWorkflows5.Checked = True Then
            gData = gData + "WORKFLOW"
            If chkExit5.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflows5.Text + MASTER_SEP_5
            If chkCommandsOnly5.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScript5.Checked Then

            gData = gData + "SCRIPT"
            If chkExit5.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(5) + MASTER_SEP_5
            gData = gData + MASTER_SEP_5

        Else
            gData = gData + "PLUGIN"
            If chkExit5.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(5) + MASTER_SEP_5
            gData = gData + pluginCombo5.Text + MASTER_SEP_5
        End If

        ' Case 6 follows the same layout, using SetVarOptions(6).
        gData = gData + txtCase6.Text + MASTER_SEP_5
        If optWorkflows6.Checked = True Then
            gData = gData + "WORKFLOW"
            If chkExit6.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflows6.Text + MASTER_SEP_5
            If chkCommandsOnly6.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScript6.Checked Then

            gData = gData + "SCRIPT"
            If chkExit6.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(6) + MASTER_SEP_5
            gData = gData + MASTER_SEP_5

        Else
            gData = gData + "PLUGIN"
            If chkExit6.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(6) + MASTER_SEP_5
            gData = gData + pluginCombo6.Text + MASTER_SEP_5
        End If

        ' Case 7 follows the same layout and is the last case block written.
        gData = gData + txtCase7.Text + MASTER_SEP_5
        If optWorkflows7.Checked = True Then
            gData = gData + "WORKFLOW"
            If chkExit7.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflows7.Text + MASTER_SEP_5
            If chkCommandsOnly7.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScript7.Checked Then

            gData = gData + "SCRIPT"
            If chkExit7.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(7) + MASTER_SEP_5
            gData = gData + MASTER_SEP_5

        Else
            gData = gData + "PLUGIN"
            If chkExit7.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(7) + MASTER_SEP_5
            gData = gData + pluginCombo7.Text + MASTER_SEP_5
        End If

        ' The case-sensitive flag comes after all seven case blocks and before the else block,
        ' always as "1" or "0".
        If chkCaseSensitive.Checked = True Then
            gData = gData + "1" + MASTER_SEP_5
        Else
            gData = gData + "0" + MASTER_SEP_5
        End If

        ' The else block has no case-text field. It starts directly with the tag, so a workflow,
        ' script or plugin else writes three fields.
        If optWorkflowsElse.Checked = True Then
            gData = gData + "WORKFLOW"
            If chkExitElse.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + cmbWorkflowsElse.Text + MASTER_SEP_5
            If chkCommandsOnlyElse.Checked = True Then
                gData = gData + "1" + MASTER_SEP_5
            Else
                gData = gData + "0" + MASTER_SEP_5
            End If
        ElseIf optRunScriptElse.Checked Then

            gData = gData + "SCRIPT"
            If chkExitElse.Checked = True Then
                gData = gData + "1"
            End If
            ' The else slot's options are stored at index 8, one past the seven cases.
            gData = gData + MASTER_SEP_5 + SetVarOptions(8) + MASTER_SEP_5
            gData = gData + MASTER_SEP_5

        ElseIf optPluginsElse.Checked Then
            gData = gData + "PLUGIN"
            If chkExitElse.Checked = True Then
                gData = gData + "1"
            End If
            gData = gData + MASTER_SEP_5 + SetVarOptions(8) + MASTER_SEP_5
            gData = gData + pluginCombo8.Text + MASTER_SEP_5
        Else
            gData = gData + "DISABLED" + MASTER_SEP_5
        End If

        ' The eight SetVarSCRIPT entries are indexed 1 to 8 to match the seven cases plus the else
        ' slot.
        gData = gData + SetVarSCRIPT(1) + MASTER_SEP_5
        gData = gData + SetVarSCRIPT(2) + MASTER_SEP_5
        gData = gData + SetVarSCRIPT(3) + MASTER_SEP_5
        gData = gData + SetVarSCRIPT(4) + MASTER_SEP_5
        gData = gData + SetVarSCRIPT(5) + MASTER_SEP_5
        gData = gData + SetVarSCRIPT(6) + MASTER_SEP_5
        gData = gData + SetVarSCRIPT(7) + MASTER_SEP_5
        ' The last entry has no separator after it, so the string ends without one.
        gData = gData + SetVarSCRIPT(8)

        ' Setting DialogResult closes a form shown modally and reports OK. It runs only after
        ' gData is fully built.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Closes with Cancel without touching gData, so gData keeps whatever value it held before.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Derives every enabled state in slot 1 from all three option buttons rather than from the
    ''' sender. This lets the same body serve both handlers and stay correct whichever button
    ''' changed.
    ''' </summary>
    Private Sub optWorkflows1_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflows1.CheckedChanged
        picWorkflow1.Enabled = optWorkflows1.Checked
        cmbWorkflows1.Enabled = optWorkflows1.Checked
        chkCommandsOnly1.Enabled = optWorkflows1.Checked
        ' When the previous choice was workflow or plugin, checking the script option unchecks
        ' that button and fires this handler. That is how cmdSetupScript1 gets enabled even with
        ' no script handler.
        pluginCombo1.Enabled = optPlugins1.Checked
        cmdSetup1.Enabled = optPlugins1.Checked
        cmdSetupScript1.Enabled = optRunScript1.Checked
    End Sub

    ''' <summary>
    ''' Same body as the workflow handler, so a change on either button gives the same control
    ''' states.
    ''' </summary>
    Private Sub optPlugins1_CheckedChanged(sender As Object, e As EventArgs) Handles optPlugins1.CheckedChanged
        picWorkflow1.Enabled = optWorkflows1.Checked
        cmbWorkflows1.Enabled = optWorkflows1.Checked
        chkCommandsOnly1.Enabled = optWorkflows1.Checked
        pluginCombo1.Enabled = optPlugins1.Checked
        cmdSetup1.Enabled = optPlugins1.Checked
        cmdSetupScript1.Enabled = optRunScript1.Checked
    End Sub

    ''' <summary>
    ''' Opens plugin setup for slot 1 with its stored options. The stored options keep MASTER_SEP_6
    ''' in place of MASTER_SEP_5, so they can sit inside one gData field without splitting it.
    ''' </summary>
    Private Sub cmdSetup1_Click(sender As Object, e As EventArgs) Handles cmdSetup1.Click
        'Setup plugin 
        Dim pluginData As String
        ' With no plugin name chosen, nothing is opened and the stored options stay as they are.
        If pluginCombo1.Text <> "" Then
            ' The stored options are turned back to MASTER_SEP_5 before SetupPluginSub sees them.
            pluginData = SetupPluginSub(pluginCombo1.Text, Replace(SetVarOptions(1), MASTER_SEP_6, MASTER_SEP_5 & ""))
            ' An empty result leaves SetVarOptions(1) unchanged, so earlier settings are not
            ' wiped.
            If pluginData <> "" Then
                'the separators were changed when saving, change them back here
                SetVarOptions(1) = Replace(pluginData, MASTER_SEP_5 & "", MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tab caption gets an asterisk when the case has a value. The action group is shown only
    ''' then, so an empty case hides its action settings.
    ''' </summary>
    Private Sub txtCase1_TextChanged(sender As Object, e As EventArgs) Handles txtCase1.TextChanged
        If txtCase1.Text = "" Then
            navCase1.Text = "Case1"
            ' Case 1's action controls are in KryptonGroup2. Each case N uses group N+1.
            KryptonGroup2.Visible = False
        Else
            navCase1.Text = "Case1*"
            KryptonGroup2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the workflow combo and then opens the shared popup menu at the click point on
    ''' the picture box.
    ''' </summary>
    Private Sub picWorkflow1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picWorkflow1.MouseDown
        Dim txtBox = cmbWorkflows1
        ' The selection is saved before focusing because focusing the combo can change it. It is
        ' restored afterwards so the menu acts on the text the user had selected.
        Dim intSelectStart = txtBox.SelectionStart
        Dim intSelectLen = txtBox.SelectionLength
        txtBox.Focus()
        txtBox.SelectionStart = intSelectStart
        txtBox.SelectionLength = intSelectLen

        ' ContextPopupMenu gets this form. The menu is shown relative to the clicked picture box,
        ' at the mouse position inside it.
        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focuses the case text box before opening the shared menu. Unlike the workflow picture box,
    ''' it does not restore the selection.
    ''' </summary>
    Private Sub picCase1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picCase1.MouseDown
        txtCase1.Focus()
        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Slot 2 version of the enable logic. Here the picture box is named picWorkflows2.
    ''' </summary>
    Private Sub optWorkflows2_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflows2.CheckedChanged
        picWorkflows2.Enabled = optWorkflows2.Checked
        cmbWorkflows2.Enabled = optWorkflows2.Checked
        chkCommandsOnly2.Enabled = optWorkflows2.Checked
        pluginCombo2.Enabled = optPlugins2.Checked
        cmdSetup2.Enabled = optPlugins2.Checked
        cmdSetupScript2.Enabled = optRunScript2.Checked
    End Sub

    ''' <summary>
    ''' Same body as the slot 2 workflow handler.
    ''' </summary>
    Private Sub optPlugins2_CheckedChanged(sender As Object, e As EventArgs) Handles optPlugins2.CheckedChanged
        picWorkflows2.Enabled = optWorkflows2.Checked
        cmbWorkflows2.Enabled = optWorkflows2.Checked
        chkCommandsOnly2.Enabled = optWorkflows2.Checked
        pluginCombo2.Enabled = optPlugins2.Checked
        cmdSetup2.Enabled = optPlugins2.Checked
        cmdSetupScript2.Enabled = optRunScript2.Checked
    End Sub

    ''' <summary>
    ''' Slot 2 plugin setup, with the same separator swap in both directions on SetVarOptions(2).
    ''' </summary>
    Private Sub cmdSetup2_Click(sender As Object, e As EventArgs) Handles cmdSetup2.Click
        'Setup plugin 
        Dim pluginData As String
        If pluginCombo2.Text <> "" Then
            pluginData = SetupPluginSub(pluginCombo2.Text, Replace(SetVarOptions(2), MASTER_SEP_6, MASTER_SEP_5 & ""))
            If pluginData <> "" Then
                'the separators were changed when saving, change them back here
                SetVarOptions(2) = Replace(pluginData, MASTER_SEP_5 & "", MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Case 2 shows or hides KryptonGroup3 and marks its tab.
    ''' </summary>
    Private Sub txtCase2_TextChanged(sender As Object, e As EventArgs) Handles txtCase2.TextChanged
        If txtCase2.Text = "" Then
            navCase2.Text = "Case2"
            KryptonGroup3.Visible = False
        Else
            navCase2.Text = "Case2*"
            KryptonGroup3.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the selection in cmbWorkflows2 before the menu opens, as in slot 1.
    ''' </summary>
    Private Sub picWorkflow2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picWorkflows2.MouseDown
        Dim txtBox = cmbWorkflows2
        Dim intSelectStart = txtBox.SelectionStart
        Dim intSelectLen = txtBox.SelectionLength
        txtBox.Focus()
        txtBox.SelectionStart = intSelectStart
        txtBox.SelectionLength = intSelectLen

        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focuses txtCase2 before opening the shared menu.
    ''' </summary>
    Private Sub picCase2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picCase2.MouseDown
        txtCase2.Focus()
        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Slot 3 enable logic, driven by all three option buttons.
    ''' </summary>
    Private Sub optWorkflows3_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflows3.CheckedChanged
        picWorkflows3.Enabled = optWorkflows3.Checked
        cmbWorkflows3.Enabled = optWorkflows3.Checked
        chkCommandsOnly3.Enabled = optWorkflows3.Checked
        pluginCombo3.Enabled = optPlugins3.Checked
        cmdSetup3.Enabled = optPlugins3.Checked
        cmdSetupScript3.Enabled = optRunScript3.Checked
    End Sub

    ''' <summary>
    ''' Same body as the slot 3 workflow handler.
    ''' </summary>
    Private Sub optPlugins3_CheckedChanged(sender As Object, e As EventArgs) Handles optPlugins3.CheckedChanged
        picWorkflows3.Enabled = optWorkflows3.Checked
        cmbWorkflows3.Enabled = optWorkflows3.Checked
        chkCommandsOnly3.Enabled = optWorkflows3.Checked
        pluginCombo3.Enabled = optPlugins3.Checked
        cmdSetup3.Enabled = optPlugins3.Checked
        cmdSetupScript3.Enabled = optRunScript3.Checked
    End Sub

    ''' <summary>
    ''' Slot 3 plugin setup on SetVarOptions(3), with the separator swap in both directions.
    ''' </summary>
    Private Sub cmdSetup3_Click(sender As Object, e As EventArgs) Handles cmdSetup3.Click
        'Setup plugin 
        Dim pluginData As String
        If pluginCombo3.Text <> "" Then
            pluginData = SetupPluginSub(pluginCombo3.Text, Replace(SetVarOptions(3), MASTER_SEP_6, MASTER_SEP_5 & ""))
            If pluginData <> "" Then
                'the separators were changed when saving, change them back here
                SetVarOptions(3) = Replace(pluginData, MASTER_SEP_5 & "", MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Case 3 shows or hides KryptonGroup4 and marks its tab.
    ''' </summary>
    Private Sub txtCase3_TextChanged(sender As Object, e As EventArgs) Handles txtCase3.TextChanged
        If txtCase3.Text = "" Then
            navCase3.Text = "Case3"
            KryptonGroup4.Visible = False
        Else
            navCase3.Text = "Case3*"
            KryptonGroup4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the selection in cmbWorkflows3 before the menu opens.
    ''' </summary>
    Private Sub picWorkflow3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picWorkflows3.MouseDown
        Dim txtBox = cmbWorkflows3
        Dim intSelectStart = txtBox.SelectionStart
        Dim intSelectLen = txtBox.SelectionLength
        txtBox.Focus()
        txtBox.SelectionStart = intSelectStart
        txtBox.SelectionLength = intSelectLen

        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focuses txtCase3 before opening the shared menu.
    ''' </summary>
    Private Sub picCase3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picCase3.MouseDown
        txtCase3.Focus()
        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Slot 4 enable logic, driven by all three option buttons.
    ''' </summary>
    Private Sub optWorkflows4_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflows4.CheckedChanged
        picWorkflows4.Enabled = optWorkflows4.Checked
        cmbWorkflows4.Enabled = optWorkflows4.Checked
        chkCommandsOnly4.Enabled = optWorkflows4.Checked
        pluginCombo4.Enabled = optPlugins4.Checked
        cmdSetup4.Enabled = optPlugins4.Checked
        cmdSetupScript4.Enabled = optRunScript4.Checked
    End Sub

    ''' <summary>
    ''' Same body as the slot 4 workflow handler.
    ''' </summary>
    Private Sub optPlugins4_CheckedChanged(sender As Object, e As EventArgs) Handles optPlugins4.CheckedChanged
        picWorkflows4.Enabled = optWorkflows4.Checked
        cmbWorkflows4.Enabled = optWorkflows4.Checked
        chkCommandsOnly4.Enabled = optWorkflows4.Checked
        pluginCombo4.Enabled = optPlugins4.Checked
        cmdSetup4.Enabled = optPlugins4.Checked
        cmdSetupScript4.Enabled = optRunScript4.Checked
    End Sub

    ''' <summary>
    ''' Slot 4 plugin setup on SetVarOptions(4). An empty result keeps the old options.
    ''' </summary>
    Private Sub cmdSetup4_Click(sender As Object, e As EventArgs) Handles cmdSetup4.Click
        'Setup plugin 
        Dim pluginData As String
        If pluginCombo4.Text <> "" Then
            pluginData = SetupPluginSub(pluginCombo4.Text, Replace(SetVarOptions(4), MASTER_SEP_6, MASTER_SEP_5 & ""))
            If pluginData <> "" Then
                'the separators were changed when saving, change them back here
                SetVarOptions(4) = Replace(pluginData, MASTER_SEP_5 & "", MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Case 4 shows or hides KryptonGroup5 and marks its tab.
    ''' </summary>
    Private Sub txtCase4_TextChanged(sender As Object, e As EventArgs) Handles txtCase4.TextChanged
        If txtCase4.Text = "" Then
            navCase4.Text = "Case4"
            KryptonGroup5.Visible = False
        Else
            navCase4.Text = "Case4*"
            KryptonGroup5.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the selection in cmbWorkflows4 before the menu opens.
    ''' </summary>
    Private Sub picWorkflow4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picWorkflows4.MouseDown
        Dim txtBox = cmbWorkflows4
        Dim intSelectStart = txtBox.SelectionStart
        Dim intSelectLen = txtBox.SelectionLength
        txtBox.Focus()
        txtBox.SelectionStart = intSelectStart
        txtBox.SelectionLength = intSelectLen

        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focuses txtCase4 before opening the shared menu.
    ''' </summary>
    Private Sub picCase4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picCase4.MouseDown
        txtCase4.Focus()
        Dim cMenu As ContextMenuStrip = ContextPopupMenu(Me)
        cMenu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Slot 5 enable logic, driven by all three option buttons.
    ''' </summary>
    Private Sub optWorkflows5_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflows5.CheckedChanged
        picWorkflows5.Enabled = optWorkflows5.Checked
        cmbWorkflows5.Enabled = optWorkflows5.Checked
        chkCommandsOnly5.Enabled = optWorkflows5.Checked
        pluginCombo5.Enabled = optPlugins5.Checked
        cmdSetup5.Enabled = optPlugins5.Checked
        cmdSetupScript5.Enabled = optRunScript5.Checked
    End Sub

    ''' <summary>
    ''' Same body as the slot 5 workflow handler.
    ''' </summary>
    Private Sub optPlugins5_CheckedChanged(sender As Object, e As EventArgs) Handles optPlugins5.CheckedChanged
        picWorkflows5.Enabled = optWorkflows5.Checked
        cmbWorkflows5.Enabled = optWorkflows5.Checked
        chkCommandsOnly5.Enabled = optWorkflows5.Checked
        pluginCombo5.Enabled = optPlugins5.Checked
        cmdSetup5.Enabled = optPlugins5.Checked
        cmdSetupScript5.Enabled = optRunScript5.Checked
    End Sub

    ''' <summary>
    ''' Slot 5 plugin setup on SetVarOptions(5). An empty result keeps the old options.
    ''' </summary>
    Private Sub cmdSetup5_Click(sender As Object, e As EventArgs) Handles cmdSetup5.Click
        'Setup plugin 
        Dim pluginData As String
        If pluginCombo5.Text <> "" Then
            pluginData = SetupPluginSub(pluginCombo5.Text, Replace(SetVarOptions(5), MASTER_SEP_6, MASTER_SEP_5 & ""))
            If pluginData <> "" Then
                'the separators were changed when saving, change them back here
                SetVarOptions(5) = Replace(pluginData, MASTER_SEP_5 & "", MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Case 5 shows or hides KryptonGroup6 and marks its tab.
    ''' </summary>
    Private Sub txtCase5_TextChanged(sender As Object, e As EventArgs) Handles txtCase5.TextChanged
        If txtCase5.Text = "" Then
            navCase5.Text = "Case5"
            KryptonGroup6.Visible = False
        Else
            navCase5.Text = "Case5*"
            KryptonGroup6.Visible = True
        End If
    End Sub

End Class
