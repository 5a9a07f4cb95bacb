' Prepares the editor for a Select Case command when the form loads, then refills it from saved
' settings. Script options are hidden when gNoScript is set. Each of the eight plugin drop-downs
' (cases 1 to 7 and Else) is overlaid by an icon combo that shares one ImageList. Workflow and
' plugin names come from gWorkflows and gPlugins. Saved values are read back from garrData, which
' must hold at least 41 entries; any exception ends the restore in the Catch.
Imports ComponentFactory.Krypton.Toolkit
Partial Public Class frmCommandSelectCase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Icon combos for case 7 and the Else branch; pluginCombo8 belongs to Else and is sized and
    ''' placed from cmbPluginsElse, not from a numbered combo.
    ''' </summary>
    Private WithEvents pluginCombo7 As ComboIcon
    Private WithEvents pluginCombo8 As ComboIcon

    ''' <summary>
    ''' Order matters: the lists are filled before garrData is applied, so the saved workflow and
    ''' plugin text lands in combos that already hold their items. Item n in each icon combo shows
    ''' image n of the shared ImageList, so the three plugin loops must use the same filter. For
    ''' example, with plugins A (included), B (excluded) and C (included), A gets image 0 and C gets
    ''' image 1.
    ''' </summary>
    Private Sub frmCommandSelectCase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The run-script option and its setup button go together for every slot; both are
            ' hidden when gNoScript is True, leaving only the plugin and workflow choices.
            optRunScript1.Visible = Not gNoScript
            cmdSetupScript1.Visible = Not gNoScript

            optRunScript2.Visible = Not gNoScript
            cmdSetupScript2.Visible = Not gNoScript

            optRunScript3.Visible = Not gNoScript
            cmdSetupScript3.Visible = Not gNoScript

            optRunScript4.Visible = Not gNoScript
            cmdSetupScript4.Visible = Not gNoScript

            optRunScript5.Visible = Not gNoScript
            cmdSetupScript5.Visible = Not gNoScript

            optRunScript6.Visible = Not gNoScript
            cmdSetupScript6.Visible = Not gNoScript

            optRunScript7.Visible = Not gNoScript
            cmdSetupScript7.Visible = Not gNoScript

            optRunScriptElse.Visible = Not gNoScript
            cmdSetupScriptElse.Visible = Not gNoScript

            'Add plugins cmbo icons.
            pluginCombo1.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            ' Width and location are copied from the designer combo so the icon combo sits exactly
            ' where it was; the designer combo is hidden further down.
            pluginCombo1.Width = cmbPlugins1.Width
            pluginCombo1.Location = cmbPlugins1.Location
            ' Every icon combo starts disabled; this handler never enables one itself, even when
            ' it checks a plugin option below.
            pluginCombo1.Enabled = False

            pluginCombo2.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo2.Width = cmbPlugins2.Width
            pluginCombo2.Location = cmbPlugins2.Location
            pluginCombo2.Enabled = False

            pluginCombo3.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo3.Width = cmbPlugins3.Width
            pluginCombo3.Location = cmbPlugins3.Location
            pluginCombo3.Enabled = False

            pluginCombo4.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo4.Width = cmbPlugins4.Width
            pluginCombo4.Location = cmbPlugins4.Location
            pluginCombo4.Enabled = False

            pluginCombo5.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo5.Width = cmbPlugins5.Width
            pluginCombo5.Location = cmbPlugins5.Location
            pluginCombo5.Enabled = False

            pluginCombo6.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo6.Width = cmbPlugins6.Width
            pluginCombo6.Location = cmbPlugins6.Location
            pluginCombo6.Enabled = False

            pluginCombo7.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo7.Width = cmbPlugins7.Width
            pluginCombo7.Location = cmbPlugins7.Location
            pluginCombo7.Enabled = False

            pluginCombo8.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Regular, GraphicsUnit.Point)
            ' The Else icon combo takes its size and place from cmbPluginsElse, since there is no
            ' eighth numbered designer combo.
            pluginCombo8.Width = cmbPluginsElse.Width
            pluginCombo8.Location = cmbPluginsElse.Location
            pluginCombo8.Enabled = False

            ' One 16x16, 32-bit ImageList is assigned to all eight icon combos, so images are
            ' added once rather than per combo.
            Dim imageList As ImageList = New ImageList
            imageList.ImageSize = New System.Drawing.Size(16, 16)
            imageList.ColorDepth = ColorDepth.Depth32Bit

            ' Running image index handed to each icon item; it grows only for plugins that pass
            ' the filter, keeping it in step with the ImageList.
            Dim intseed As Integer = 0

            ' Non-shared workflows are listed first and shared ones in the second loop, so shared
            ' workflows end up at the bottom of every list. Only the eEnabled, eDisabled and
            ' eStandby states are listed; a workflow in any other enumEnabled state is left out.
            For Each wf As clsWorkflow In gWorkflows
                If wf.isShared = False Then
                    If wf.Enabled = enumEnabled.eEnabled Or _
                        wf.Enabled = enumEnabled.eDisabled Or _
                        wf.Enabled = enumEnabled.eStandby Then

                        cmbWorkflows1.Items.Add(wf.Name)
                        cmbWorkflows2.Items.Add(wf.Name)
                        cmbWorkflows3.Items.Add(wf.Name)
                        cmbWorkflows4.Items.Add(wf.Name)
                        cmbWorkflows5.Items.Add(wf.Name)
                        cmbWorkflows6.Items.Add(wf.Name)
                        cmbWorkflows7.Items.Add(wf.Name)
                        cmbWorkflowsElse.Items.Add(wf.Name)
                    End If
                End If
            Next

            ' Same three-state filter as above, applied to shared workflows only.
            For Each wf As clsWorkflow In gWorkflows
                'if we have a triggered workflow sharing our data, then
                'add it for selection
                If wf.isShared = True Then
                    If wf.Enabled = enumEnabled.eEnabled Or _
                        wf.Enabled = enumEnabled.eDisabled Or _
                        wf.Enabled = enumEnabled.eStandby Then

                        cmbWorkflows1.Items.Add(wf.Name)
                        cmbWorkflows2.Items.Add(wf.Name)
                        cmbWorkflows3.Items.Add(wf.Name)
                        cmbWorkflows4.Items.Add(wf.Name)
                        cmbWorkflows5.Items.Add(wf.Name)
                        cmbWorkflows6.Items.Add(wf.Name)
                        cmbWorkflows7.Items.Add(wf.Name)
                        cmbWorkflowsElse.Items.Add(wf.Name)
                    End If
                End If
            Next

            ' The hidden designer combos still receive the plugin commands. Only plugins with
            ' IncludeSetup set and a non-empty Command are listed, the same test used for images
            ' and icon items.
            For Each p As clsPlugin In gPlugins
                If p.IncludeSetup = True And p.Command <> "" Then
                    cmbPlugins1.Items.Add(p.Command)
                    cmbPlugins2.Items.Add(p.Command)
                    cmbPlugins3.Items.Add(p.Command)
                    cmbPlugins4.Items.Add(p.Command)
                    cmbPlugins5.Items.Add(p.Command)
                    cmbPlugins6.Items.Add(p.Command)
                    cmbPlugins7.Items.Add(p.Command)
                    cmbPluginsElse.Items.Add(p.Command)
                End If
            Next

            ' The images are added in gPlugins order under the same filter, so image n belongs to
            ' the nth listed plugin.
            For Each p As clsPlugin In gPlugins
                If p.IncludeSetup = True And p.Command <> "" Then
                    imageList.Images.Add(p.IconSmall)
                End If
            Next
            pluginCombo1.ImageList = imageList
            pluginCombo2.ImageList = imageList
            pluginCombo3.ImageList = imageList
            pluginCombo4.ImageList = imageList
            pluginCombo5.ImageList = imageList
            pluginCombo6.ImageList = imageList
            pluginCombo7.ImageList = imageList
            pluginCombo8.ImageList = imageList

            'We will now overwrite the original combo box with our custom version that has icons.
            For Each p As clsPlugin In gPlugins
                If p.IncludeSetup = True And p.Command <> "" Then
                    ' Each icon item pairs the command text with intseed as its image index; all
                    ' eight combos get an identical item for the plugin.
                    pluginCombo1.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    pluginCombo2.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    pluginCombo3.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    pluginCombo4.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    pluginCombo5.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    pluginCombo6.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    pluginCombo7.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    pluginCombo8.Items.Add(New ComboBoxIconItem(p.Command, intseed))
                    ' Incremented only inside the filter, so skipped plugins leave no gaps between
                    ' item and image indexes.
                    intseed += 1
                End If
            Next

            'Add new combo boxes to panels.
            KryptonGroup2.Panel.Controls.Add(pluginCombo1)
            ' Each icon combo goes into its own KryptonGroup panel, shifted by one: pluginCombo2
            ' into KryptonGroup3 and so on up to pluginCombo8 into KryptonGroup9. Its copied
            ' location is then taken relative to that panel.
            KryptonGroup3.Panel.Controls.Add(pluginCombo2)
            KryptonGroup4.Panel.Controls.Add(pluginCombo3)
            KryptonGroup5.Panel.Controls.Add(pluginCombo4)
            KryptonGroup6.Panel.Controls.Add(pluginCombo5)
            KryptonGroup7.Panel.Controls.Add(pluginCombo6)
            KryptonGroup8.Panel.Controls.Add(pluginCombo7)
            KryptonGroup9.Panel.Controls.Add(pluginCombo8)

            'Hide original combo boxes.
            cmbPlugins1.Visible = False
            ' The designer combos are only hidden, not removed, so they keep their items.
            cmbPlugins2.Visible = False
            cmbPlugins3.Visible = False
            cmbPlugins4.Visible = False
            cmbPlugins5.Visible = False
            cmbPlugins6.Visible = False
            cmbPlugins7.Visible = False
            cmbPluginsElse.Visible = False

            ' Layout of garrData: 0 is the Select expression. Cases 1 to 7 each use four entries
            ' starting at 1, 5, 9 and so on: case text, action string, value, extra. 29 is case
            ' sensitivity, 30 to 32 the Else action, and 33 to 40 the per-slot scripts.
            txtSelect.Text = garrData(0)
            txtCase1.Text = garrData(1)
            ' An empty action string leaves case 1 at its designer defaults. Otherwise the first
            ' six characters choose the action: PLUGIN, SCRIPT, or anything else for a workflow. A
            ' non-empty string shorter than six characters makes Substring throw, which stops the
            ' rest of the restore in the Catch.
            If garrData(2) <> "" Then
                If garrData(2).Substring(0, 6) = "PLUGIN" Then
                    optPlugins1.Checked = True
                    ' For a plugin action, entry 4 is the command shown in the icon combo and
                    ' entry 3 goes to SetVarOptions. For a workflow, entry 3 is the workflow name
                    ' and entry 4 the commands-only flag, converted implicitly from its string
                    ' form.
                    pluginCombo1.Text = garrData(4)
                    SetVarOptions(1) = garrData(3)
                ElseIf garrData(2).Substring(0, 6) = "SCRIPT" Then
                    optRunScript1.Checked = True
                    SetVarOptions(1) = garrData(3)
                Else
                    optWorkflows1.Checked = True
                    cmbWorkflows1.Text = garrData(3)
                    chkCommandsOnly1.Checked = garrData(4)
                End If
                ' A trailing digit on the action string sets the exit box through implicit
                ' string-to-Boolean conversion. For example, "PLUGIN1" ends in "1", which converts
                ' to True, while "SCRIPT0" converts to False. A string not ending in a digit
                ' leaves chkExit1 unchanged.
                If IsNumeric(garrData(2).Substring(garrData(2).Length - 1, 1)) = True Then _
                    chkExit1.Checked = garrData(2).Substring(garrData(2).Length - 1, 1)
            End If

            ' Case 2 repeats the case 1 pattern four entries later: text 5, action 6, value 7,
            ' extra 8.
            txtCase2.Text = garrData(5)
            If garrData(6) <> "" Then
                If garrData(6).Substring(0, 6) = "PLUGIN" Then
                    optPlugins2.Checked = True
                    pluginCombo2.Text = garrData(8)
                    SetVarOptions(2) = garrData(7)
                ElseIf garrData(6).Substring(0, 6) = "SCRIPT" Then
                    optRunScript2.Checked = True
                    SetVarOptions(2) = garrData(7)
                Else
                    optWorkflows2.Checked = True
                    cmbWorkflows2.Text = garrData(7)
                    chkCommandsOnly2.Checked = garrData(8)
                End If
                If IsNumeric(garrData(6).Substring(garrData(6).Length - 1, 1)) = True Then _
                    chkExit2.Checked = garrData(6).Substring(garrData(6).Length - 1, 1)
            End If

            ' Case 3 uses entries 9 to 12, with SetVarOptions index 3.
            txtCase3.Text = garrData(9)
            If garrData(10) <> "" Then
                If garrData(10).Substring(0, 6) = "PLUGIN" Then
                    optPlugins3.Checked = True
                    pluginCombo3.Text = garrData(12)
                    SetVarOptions(3) = garrData(11)
                ElseIf garrData(10).Substring(0, 6) = "SCRIPT" Then
                    optRunScript3.Checked = True
                    SetVarOptions(3) = garrData(11)
                Else
                    optWorkflows3.Checked = True
                    cmbWorkflows3.Text = garrData(11)
                    chkCommandsOnly3.Checked = garrData(12)
                End If
                If IsNumeric(garrData(10).Substring(garrData(10).Length - 1, 1)) = True Then _
                    chkExit3.Checked = garrData(10).Substring(garrData(10).Length - 1, 1)
            End If

            ' Case 4 uses entries 13 to 16.
            txtCase4.Text = garrData(13)
            If garrData(14) <> "" Then
                If garrData(14).Substring(0, 6) = "PLUGIN" Then
                    optPlugins4.Checked = True
                    pluginCombo4.Text = garrData(16)
                    SetVarOptions(4) = garrData(15)
                ElseIf garrData(14).Substring(0, 6) = "SCRIPT" Then
                    optRunScript4.Checked = True
                    SetVarOptions(4) = garrData(15)
                Else
                    optWorkflows4.Checked = True
                    cmbWorkflows4.Text = garrData(15)
                    chkCommandsOnly4.Checked = garrData(16)
                End If
                If IsNumeric(garrData(14).Substring(garrData(14).Length - 1, 1)) = True Then _
                    chkExit4.Checked = garrData(14).Substring(garrData(14).Length - 1, 1)
            End If

            ' Case 5 uses entries 17 to 20.
            txtCase5.Text = garrData(17)
            If garrData(18) <> "" Then
                If garrData(18).Substring(0, 6) = "PLUGIN" Then
                    optPlugins5.Checked = True
                    pluginCombo5.Text = garrData(20)
                    SetVarOptions(5) = garrData(19)
                ElseIf garrData(18).Substring(0, 6) = "SCRIPT" Then
                    optRunScript5.Checked = True
                    SetVarOptions(5) = garrData(19)
                Else
                    optWorkflows5.Checked = True
                    cmbWorkflows5.Text = garrData(19)
                    chkCommandsOnly5.Checked = garrData(20)
                End If
                If IsNumeric(garrData(18).Substring(garrData(18).Length - 1, 1)) = True Then _
                    chkExit5.Checked = garrData(18).Substring(garrData(18).Length - 1, 1)
            End If

            ' Case 6 uses entries 21 to 24.
            txtCase6.Text = garrData(21)
            If garrData(22) <> "" Then
                If garrData(22).Substring(0, 6) = "PLUGIN" Then
                    optPlugins6.Checked = True
                    pluginCombo6.Text = garrData(24)
                    SetVarOptions(6) = garrData(23)
                ElseIf garrData(22).Substring(0, 6) = "SCRIPT" Then
                    optRunScript6.Checked = True
                    SetVarOptions(6) = garrData(23)
                Else
                    optWorkflows6.Checked = True
                    cmbWorkflows6.Text = garrData(23)
                    chkCommandsOnly6.Checked = garrData(24)
                End If
                If IsNumeric(garrData(22).Substring(garrData(22).Length - 1, 1)) = True Then _
                    chkExit6.Checked = garrData(22).Substring(garrData(22).Length - 1, 1)
            End If

            ' Case 7 uses entries 25 to 28, the last of the four-entry groups.
            txtCase7.Text = garrData(25)
            If garrData(26) <> "" Then
                If garrData(26).Substring(0, 6) = "PLUGIN" Then
                    optPlugins7.Checked = True
                    pluginCombo7.Text = garrData(28)
                    SetVarOptions(7) = garrData(27)
                ElseIf garrData(26).Substring(0, 6) = "SCRIPT" Then
                    optRunScript7.Checked = True
                    SetVarOptions(7) = garrData(27)
                Else
                    optWorkflows7.Checked = True
                    cmbWorkflows7.Text = garrData(27)
                    chkCommandsOnly7.Checked = garrData(28)
                End If
                If IsNumeric(garrData(26).Substring(garrData(26).Length - 1, 1)) = True Then _
                    chkExit7.Checked = garrData(26).Substring(garrData(26).Length - 1, 1)
            End If

            ' An empty value leaves the case-sensitivity box at its designer state; otherwise the
            ' string is converted implicitly to Boolean.
            If garrData(29) <> "" Then
                chkCaseSensitive.Checked = garrData(29)
            End If

            If garrData(30) <> "" Then
                ' Only the Else branch has a DISABLED state. It is matched on the whole string
                ' before the six-character prefix test. Else uses entries 31 and 32,
                ' SetVarOptions(8) and pluginCombo8.
                If garrData(30) = "DISABLED" Then
                    optElseDisabled.Checked = True
                ElseIf garrData(30).Substring(0, 6) = "PLUGIN" Then
                    optPluginsElse.Checked = True
                    pluginCombo8.Text = garrData(32)
                    SetVarOptions(8) = garrData(31)
                ElseIf garrData(30).Substring(0, 6) = "SCRIPT" Then
                    optRunScriptElse.Checked = True
                    SetVarOptions(8) = garrData(31)
                Else
                    optWorkflowsElse.Checked = True
                    cmbWorkflowsElse.Text = garrData(31)
                    chkCommandsOnlyElse.Checked = garrData(32)
                End If
                ' "DISABLED" ends in a letter, so a disabled Else leaves chkExitElse unchanged.
                If IsNumeric(garrData(30).Substring(garrData(30).Length - 1, 1)) = True Then _
                    chkExitElse.Checked = garrData(30).Substring(garrData(30).Length - 1, 1)
            End If

            ' Slots 1 to 8 (Else is 8) receive entries 33 to 40 every time, whichever action was
            ' restored for the slot.
            SetVarSCRIPT(1) = garrData(33)
            SetVarSCRIPT(2) = garrData(34)
            SetVarSCRIPT(3) = garrData(35)
            SetVarSCRIPT(4) = garrData(36)
            SetVarSCRIPT(5) = garrData(37)
            SetVarSCRIPT(6) = garrData(38)
            SetVarSCRIPT(7) = garrData(39)
            SetVarSCRIPT(8) = garrData(40)

        Catch ex As Exception
            ' Any exception in the handler, including a short action string or a garrData with
            ' fewer than 41 entries, is reported here with the form's title. The form still opens
            ' with whatever was set before the failure.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
