' These are the event handlers for case slots 6 and 7 and the Else slot, plus the plugin-reset and
' script-setup handlers for every slot. Each slot offers three modes: workflow, plugin or
' run-script. Every mode handler recomputes the enabled state of all three control sets from the
' current Checked values. Two arrays indexed by slot number hold the shared state: SetVarOptions
' holds plugin settings and SetVarSCRIPT holds script data, with the Else slot stored at index 8.
' Plugin setup converts the options' separators on the way in and back on the way out. Choosing
' another plugin wipes that slot's options.
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class frmCommandSelectCase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the context menu beside the workflow picture box while keeping the combo's text
    ''' selection as it was before the click.
    ''' </summary>
    Private Sub picWorkflow5_MouseDown(sender As Object, e As MouseEventArgs) Handles picWorkflows5.MouseDown
        Dim combo As KryptonComboBox = cmbWorkflows5
        ' The selection is captured before Focus() because focusing the combo can change
        ' SelectionStart and SelectionLength. Restoring them afterwards lets the menu act on the
        ' user's original caret or selection.
        Dim selStart As Integer = combo.SelectionStart
        Dim selLength As Integer = combo.SelectionLength
        combo.Focus()
        combo.SelectionStart = selStart
        combo.SelectionLength = selLength
        ' The point passed is e.Location, which is relative to the clicked control passed as the
        ' first argument, so the menu appears where the mouse went down.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Puts focus in the case-value text box before showing the same context menu, so that box is
    ''' the focused control while the menu is open.
    ''' </summary>
    Private Sub picCase5_MouseDown(sender As Object, e As MouseEventArgs) Handles picCase5.MouseDown
        txtCase5.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this option is checked and when it is unchecked. Every
    ''' control set is therefore derived from all three options rather than from this option alone,
    ''' which makes the result the same whichever of the slot's handlers runs.
    ''' </summary>
    Private Sub optWorkflows6_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflows6.CheckedChanged
        picWorkflows6.Enabled = optWorkflows6.Checked
        cmbWorkflows6.Enabled = optWorkflows6.Checked
        chkCommandsOnly6.Enabled = optWorkflows6.Checked

        ' The plugin combo and its Setup button are usable only in plugin mode. The workflow
        ' controls above follow workflow mode in the same way.
        pluginCombo6.Enabled = optPlugins6.Checked
        cmdSetup6.Enabled = optPlugins6.Checked

        ' The script button follows optRunScript6. optRunScript6_CheckedChanged applies the same
        ' three assignments, so all three handlers for slot 6 produce identical state.
        cmdSetupScript6.Enabled = optRunScript6.Checked
    End Sub

    ''' <summary>
    ''' Same recomputation as optWorkflows6_CheckedChanged, triggered by the plugin option instead.
    ''' </summary>
    Private Sub optPlugins6_CheckedChanged(sender As Object, e As EventArgs) Handles optPlugins6.CheckedChanged
        picWorkflows6.Enabled = optWorkflows6.Checked
        cmbWorkflows6.Enabled = optWorkflows6.Checked
        chkCommandsOnly6.Enabled = optWorkflows6.Checked

        pluginCombo6.Enabled = optPlugins6.Checked
        cmdSetup6.Enabled = optPlugins6.Checked

        cmdSetupScript6.Enabled = optRunScript6.Checked
    End Sub

    ''' <summary>
    ''' Lets the selected plugin edit slot 6's stored options. Nothing happens when no plugin name
    ''' is entered.
    ''' </summary>
    Private Sub cmdSetup6_Click(sender As Object, e As EventArgs) Handles cmdSetup6.Click
        ' VB string comparison treats Nothing as equal to "", so an unset combo text also skips
        ' setup.
        If Not pluginCombo6.Text = "" Then
            ' VB Replace with Start = 1 keeps the whole string and replaces every MASTER_SEP_6
            ' with MASTER_SEP_5 before the text is handed to SetupPluginSub. For example, options
            ' "a" & MASTER_SEP_6 & "b" arrive as "a" & MASTER_SEP_5 & "b".
            Dim temp = SetupPluginSub(pluginCombo6.Text, Replace(SetVarOptions(6), MASTER_SEP_6, MASTER_SEP_5, 1))
            ' An empty return keeps the previous options untouched, so a setup that yields nothing
            ' cannot wipe the stored value.
            If Not temp = "" Then
                ' Every MASTER_SEP_5 in the result is stored as MASTER_SEP_6, including any the
                ' plugin itself wrote, which reverses the conversion made on the way in.
                SetVarOptions(6) = Replace(temp, MASTER_SEP_5, MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The asterisk on the navigator text marks case 6 as having a value. KryptonGroup7 is shown
    ''' only while txtCase6 is non-empty.
    ''' </summary>
    Private Sub txtCase6_TextChanged(sender As Object, e As EventArgs) Handles txtCase6.TextChanged
        ' Clearing the text after it was filled hides KryptonGroup7 again, but it does not clear
        ' anything stored for slot 7.
        If txtCase6.Text = "" Then
            navCase6.Text = "Case6"
            KryptonGroup7.Visible = False
        Else
            navCase6.Text = "Case6*"
            KryptonGroup7.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same selection-preserving context-menu logic as picWorkflow5_MouseDown, applied to
    ''' cmbWorkflows6.
    ''' </summary>
    Private Sub picWorkflow6_MouseDown(sender As Object, e As MouseEventArgs) Handles picWorkflows6.MouseDown
        Dim combo As KryptonComboBox = cmbWorkflows6
        Dim selStart As Integer = combo.SelectionStart
        Dim selLength As Integer = combo.SelectionLength
        combo.Focus()
        combo.SelectionStart = selStart
        combo.SelectionLength = selLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Focuses txtCase6 so it is the active control while the context menu is shown.
    ''' </summary>
    Private Sub picCase6_MouseDown(sender As Object, e As MouseEventArgs) Handles picCase6.MouseDown
        txtCase6.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Slot 7 uses the same derivation as slot 6: each control set follows exactly one of
    ''' optWorkflows7, optPlugins7 or optRunScript7.
    ''' </summary>
    Private Sub optWorkflows7_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflows7.CheckedChanged
        picWorkflows7.Enabled = optWorkflows7.Checked
        cmbWorkflows7.Enabled = optWorkflows7.Checked
        chkCommandsOnly7.Enabled = optWorkflows7.Checked

        pluginCombo7.Enabled = optPlugins7.Checked
        cmdSetup7.Enabled = optPlugins7.Checked

        cmdSetupScript7.Enabled = optRunScript7.Checked
    End Sub

    Private Sub optPlugins7_CheckedChanged(sender As Object, e As EventArgs) Handles optPlugins7.CheckedChanged
        picWorkflows7.Enabled = optWorkflows7.Checked
        cmbWorkflows7.Enabled = optWorkflows7.Checked
        chkCommandsOnly7.Enabled = optWorkflows7.Checked

        pluginCombo7.Enabled = optPlugins7.Checked
        cmdSetup7.Enabled = optPlugins7.Checked

        cmdSetupScript7.Enabled = optRunScript7.Checked
    End Sub

    ''' <summary>
    ''' Same separator round trip as cmdSetup6_Click, reading and writing SetVarOptions(7).
    ''' </summary>
    Private Sub cmdSetup7_Click(sender As Object, e As EventArgs) Handles cmdSetup7.Click
        If Not pluginCombo7.Text = "" Then
            Dim temp = SetupPluginSub(pluginCombo7.Text, Replace(SetVarOptions(7), MASTER_SEP_6, MASTER_SEP_5, 1))
            If Not temp = "" Then
                SetVarOptions(7) = Replace(temp, MASTER_SEP_5, MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows KryptonGroup8 only while case 7 has text, and marks the navigator title with an
    ''' asterisk in that state.
    ''' </summary>
    Private Sub txtCase7_TextChanged(sender As Object, e As EventArgs) Handles txtCase7.TextChanged
        If txtCase7.Text = "" Then
            navCase7.Text = "Case7"
            KryptonGroup8.Visible = False
        Else
            navCase7.Text = "Case7*"
            KryptonGroup8.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same selection-preserving context-menu logic, applied to cmbWorkflows7.
    ''' </summary>
    Private Sub picWorkflow7_MouseDown(sender As Object, e As MouseEventArgs) Handles picWorkflows7.MouseDown
        Dim combo As KryptonComboBox = cmbWorkflows7
        Dim selStart As Integer = combo.SelectionStart
        Dim selLength As Integer = combo.SelectionLength
        combo.Focus()
        combo.SelectionStart = selStart
        combo.SelectionLength = selLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Focuses txtCase7 before the context menu opens.
    ''' </summary>
    Private Sub picCase7_MouseDown(sender As Object, e As MouseEventArgs) Handles picCase7.MouseDown
        txtCase7.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The Else slot adds a title marker and an exit checkbox to the usual mode handling.
    ''' </summary>
    Private Sub optWorkflowsElse_CheckedChanged(sender As Object, e As EventArgs) Handles optWorkflowsElse.CheckedChanged
        ' The title gets its asterisk on any change of this option, including when it is unchecked
        ' because another Else option was chosen.
        navElse.Text = "Else*"

        picWorkflowsElse.Enabled = optWorkflowsElse.Checked
        cmbWorkflowsElse.Enabled = optWorkflowsElse.Checked
        chkCommandsOnlyElse.Enabled = optWorkflowsElse.Checked

        pluginCombo8.Enabled = optPluginsElse.Checked
        cmdSetupElse.Enabled = optPluginsElse.Checked
        ' chkExitElse is enabled in every active Else mode and is disabled only by
        ' optElseNothing_CheckedChanged.
        chkExitElse.Enabled = True

        cmdSetupScriptElse.Enabled = optRunScriptElse.Checked
    End Sub

    ''' <summary>
    ''' Same recomputation as optWorkflowsElse_CheckedChanged. The Else plugin combo is
    ''' pluginCombo8, matching index 8 in SetVarOptions.
    ''' </summary>
    Private Sub optPluginsElse_CheckedChanged(sender As Object, e As EventArgs) Handles optPluginsElse.CheckedChanged
        navElse.Text = "Else*"

        picWorkflowsElse.Enabled = optWorkflowsElse.Checked
        cmbWorkflowsElse.Enabled = optWorkflowsElse.Checked
        chkCommandsOnlyElse.Enabled = optWorkflowsElse.Checked

        pluginCombo8.Enabled = optPluginsElse.Checked
        cmdSetupElse.Enabled = optPluginsElse.Checked
        chkExitElse.Enabled = True

        cmdSetupScriptElse.Enabled = optRunScriptElse.Checked
    End Sub

    ''' <summary>
    ''' Plugin setup for Else follows the same separator round trip, using pluginCombo8 and
    ''' SetVarOptions(8).
    ''' </summary>
    Private Sub cmdSetupElse_Click(sender As Object, e As EventArgs) Handles cmdSetupElse.Click
        If Not pluginCombo8.Text = "" Then
            Dim temp = SetupPluginSub(pluginCombo8.Text, Replace(SetVarOptions(8), MASTER_SEP_6, MASTER_SEP_5, 1))
            If Not temp = "" Then
                SetVarOptions(8) = Replace(temp, MASTER_SEP_5, MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same selection-preserving context-menu logic, applied to cmbWorkflowsElse.
    ''' </summary>
    Private Sub picWorkflowElse_MouseDown(sender As Object, e As MouseEventArgs) Handles picWorkflowsElse.MouseDown
        Dim combo As KryptonComboBox = cmbWorkflowsElse
        Dim selStart As Integer = combo.SelectionStart
        Dim selLength As Integer = combo.SelectionLength
        combo.Focus()
        combo.SelectionStart = selStart
        combo.SelectionLength = selLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Runs on optElseDisabled and switches off every Else control, then restores the plain "Else"
    ''' title.
    ''' </summary>
    Private Sub optElseNothing_CheckedChanged(sender As Object, e As EventArgs) Handles optElseDisabled.CheckedChanged
        navElse.Text = "Else"
        picWorkflowsElse.Enabled = False
        cmbWorkflowsElse.Enabled = False
        chkCommandsOnlyElse.Enabled = False

        ' cmbPluginsElse is disabled here, but none of the Else mode handlers above set it.
        cmbPluginsElse.Enabled = False
        pluginCombo8.Enabled = False
        cmdSetupElse.Enabled = False
        chkExitElse.Enabled = False

        cmdSetupScriptElse.Enabled = False
    End Sub

    ''' <summary>
    ''' Focuses txtSelect so it is the active control when the context menu appears.
    ''' </summary>
    Private Sub picSelect_MouseDown(sender As Object, e As MouseEventArgs) Handles picSelect.MouseDown
        txtSelect.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Stored options belong to whichever plugin was selected, so switching plugins resets slot 1
    ''' to "". The next Setup call then starts from an empty options string.
    ''' </summary>
    Private Sub cmbPlugins1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins1.SelectedIndexChanged
        SetVarOptions(1) = ""
    End Sub

    Private Sub cmbPlugins2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins2.SelectedIndexChanged
        SetVarOptions(2) = ""
    End Sub

    Private Sub cmbPlugins3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins3.SelectedIndexChanged
        SetVarOptions(3) = ""
    End Sub

    Private Sub cmbPlugins4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins4.SelectedIndexChanged
        SetVarOptions(4) = ""
    End Sub

    Private Sub cmbPlugins5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins5.SelectedIndexChanged
        SetVarOptions(5) = ""
    End Sub

    Private Sub cmbPlugins6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins6.SelectedIndexChanged
        SetVarOptions(6) = ""
    End Sub

    Private Sub cmbPlugins7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins7.SelectedIndexChanged
        SetVarOptions(7) = ""
    End Sub

    Private Sub cmbPluginsElse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPluginsElse.SelectedIndexChanged
        SetVarOptions(8) = ""
    End Sub

    ''' <summary>
    ''' Both cmbPluginsElse and pluginCombo8 write slot 8, so a change in either one discards the
    ''' Else options.
    ''' </summary>
    Private Sub pluginCombo8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo8.SelectedIndexChanged
        SetVarOptions(8) = ""
    End Sub

    ''' <summary>
    ''' pluginCombo1 through pluginCombo7 clear the same slots as cmbPlugins1 through cmbPlugins7,
    ''' so either combo for a slot resets it.
    ''' </summary>
    Private Sub pluginCombo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo1.SelectedIndexChanged
        SetVarOptions(1) = ""
    End Sub

    Private Sub pluginCombo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo2.SelectedIndexChanged
        SetVarOptions(2) = ""
    End Sub

    Private Sub pluginCombo3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo3.SelectedIndexChanged
        SetVarOptions(3) = ""
    End Sub

    Private Sub pluginCombo4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo4.SelectedIndexChanged
        SetVarOptions(4) = ""
    End Sub

    Private Sub pluginCombo5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo5.SelectedIndexChanged
        SetVarOptions(5) = ""
    End Sub

    Private Sub pluginCombo6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo6.SelectedIndexChanged
        SetVarOptions(6) = ""
    End Sub

    Private Sub pluginCombo7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo7.SelectedIndexChanged
        SetVarOptions(7) = ""
    End Sub

    ''' <summary>
    ''' Edits slot 1's script in a frmCommandList dialog, seeding the dialog with the current
    ''' SetVarSCRIPT(1) value.
    ''' </summary>
    Private Sub cmdSetupScript1_Click(sender As Object, e As EventArgs) Handles cmdSetupScript1.Click
        ' Using disposes the dialog after ShowDialog returns and the result has been read.
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(1)
            ' Only an OK result copies SetupData back. Cancel or closing the dialog leaves the
            ' stored script as it was.
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(1) = frmLoop.SetupData
            End If
        End Using
    End Sub

    Private Sub cmdSetupScript2_Click(sender As Object, e As EventArgs) Handles cmdSetupScript2.Click
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(2)
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(2) = frmLoop.SetupData
            End If
        End Using
    End Sub

    Private Sub cmdSetupScript3_Click(sender As Object, e As EventArgs) Handles cmdSetupScript3.Click
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(3)
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(3) = frmLoop.SetupData
            End If
        End Using
    End Sub

    Private Sub cmdSetupScript4_Click(sender As Object, e As EventArgs) Handles cmdSetupScript4.Click
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(4)
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(4) = frmLoop.SetupData
            End If
        End Using
    End Sub

    Private Sub cmdSetupScript5_Click(sender As Object, e As EventArgs) Handles cmdSetupScript5.Click
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(5)
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(5) = frmLoop.SetupData
            End If
        End Using
    End Sub

    Private Sub cmdSetupScript6_Click(sender As Object, e As EventArgs) Handles cmdSetupScript6.Click
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(6)
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(6) = frmLoop.SetupData
            End If
        End Using
    End Sub

    Private Sub cmdSetupScript7_Click(sender As Object, e As EventArgs) Handles cmdSetupScript7.Click
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(7)
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(7) = frmLoop.SetupData
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The Else slot's script is stored at index 8, the same index SetVarOptions uses for the Else
    ''' plugin.
    ''' </summary>
    Private Sub cmdSetupScriptElse_Click(sender As Object, e As EventArgs) Handles cmdSetupScriptElse.Click
        Using frmLoop As New frmCommandList
            frmLoop.SetupData = SetVarSCRIPT(8)
            If frmLoop.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarSCRIPT(8) = frmLoop.SetupData
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Run-script mode for Else. Like the other Else mode handlers, it marks the title and keeps
    ''' chkExitElse enabled.
    ''' </summary>
    Private Sub optRunScriptElse_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScriptElse.CheckedChanged
        navElse.Text = "Else*"

        picWorkflowsElse.Enabled = optWorkflowsElse.Checked
        cmbWorkflowsElse.Enabled = optWorkflowsElse.Checked
        chkCommandsOnlyElse.Enabled = optWorkflowsElse.Checked

        pluginCombo8.Enabled = optPluginsElse.Checked
        cmdSetupElse.Enabled = optPluginsElse.Checked
        chkExitElse.Enabled = True

        cmdSetupScriptElse.Enabled = optRunScriptElse.Checked
    End Sub

    ''' <summary>
    ''' Slot 1's workflow picture box is named picWorkflow1. The other slots use picWorkflowsN.
    ''' </summary>
    Private Sub optRunScript1_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript1.CheckedChanged
        picWorkflow1.Enabled = optWorkflows1.Checked
        cmbWorkflows1.Enabled = optWorkflows1.Checked
        chkCommandsOnly1.Enabled = optWorkflows1.Checked

        pluginCombo1.Enabled = optPlugins1.Checked
        cmdSetup1.Enabled = optPlugins1.Checked

        cmdSetupScript1.Enabled = optRunScript1.Checked
    End Sub

    Private Sub optRunScript2_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript2.CheckedChanged
        picWorkflows2.Enabled = optWorkflows2.Checked
        cmbWorkflows2.Enabled = optWorkflows2.Checked
        chkCommandsOnly2.Enabled = optWorkflows2.Checked

        pluginCombo2.Enabled = optPlugins2.Checked
        cmdSetup2.Enabled = optPlugins2.Checked

        cmdSetupScript2.Enabled = optRunScript2.Checked
    End Sub

    Private Sub optRunScript3_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript3.CheckedChanged
        picWorkflows3.Enabled = optWorkflows3.Checked
        cmbWorkflows3.Enabled = optWorkflows3.Checked
        chkCommandsOnly3.Enabled = optWorkflows3.Checked

        pluginCombo3.Enabled = optPlugins3.Checked
        cmdSetup3.Enabled = optPlugins3.Checked

        cmdSetupScript3.Enabled = optRunScript3.Checked
    End Sub

    Private Sub optRunScript4_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript4.CheckedChanged
        picWorkflows4.Enabled = optWorkflows4.Checked
        cmbWorkflows4.Enabled = optWorkflows4.Checked
        chkCommandsOnly4.Enabled = optWorkflows4.Checked

        pluginCombo4.Enabled = optPlugins4.Checked
        cmdSetup4.Enabled = optPlugins4.Checked

        cmdSetupScript4.Enabled = optRunScript4.Checked
    End Sub

    Private Sub optRunScript5_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript5.CheckedChanged
        picWorkflows5.Enabled = optWorkflows5.Checked
        cmbWorkflows5.Enabled = optWorkflows5.Checked
        chkCommandsOnly5.Enabled = optWorkflows5.Checked

        pluginCombo5.Enabled = optPlugins5.Checked
        cmdSetup5.Enabled = optPlugins5.Checked

        cmdSetupScript5.Enabled = optRunScript5.Checked
    End Sub

    ''' <summary>
    ''' Completes the three-handler set for slot 6. It applies the same assignments as
    ''' optWorkflows6_CheckedChanged and optPlugins6_CheckedChanged.
    ''' </summary>
    Private Sub optRunScript6_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript6.CheckedChanged
        picWorkflows6.Enabled = optWorkflows6.Checked
        cmbWorkflows6.Enabled = optWorkflows6.Checked
        chkCommandsOnly6.Enabled = optWorkflows6.Checked

        pluginCombo6.Enabled = optPlugins6.Checked
        cmdSetup6.Enabled = optPlugins6.Checked

        cmdSetupScript6.Enabled = optRunScript6.Checked
    End Sub

    Private Sub optRunScript7_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript7.CheckedChanged
        picWorkflows7.Enabled = optWorkflows7.Checked
        cmbWorkflows7.Enabled = optWorkflows7.Checked
        chkCommandsOnly7.Enabled = optWorkflows7.Checked

        pluginCombo7.Enabled = optPlugins7.Checked
        cmdSetup7.Enabled = optPlugins7.Checked

        cmdSetupScript7.Enabled = optRunScript7.Checked
    End Sub

End Class
