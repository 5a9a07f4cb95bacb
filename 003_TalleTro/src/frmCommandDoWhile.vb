''' <summary>
''' Dialog that edits the settings of a do-while command. Load reads a positional field list from
''' garrData into the controls, and cmdOk_Click joins the same fields, in the same order, into gData
''' with MASTER_SEP_5 between them. The user picks a condition operator, one or two operands and an
''' action: run a workflow, a plugin or a script. SetForm shows or hides inputs for the chosen
''' operator, and the three option handlers enable only the chosen action's controls. Plugin and
''' script option strings stay in SetVarOptionsTHEN and SetVarOptionsSCRIPT from Load until OK, and
''' the caller reads DialogResult and gData.
''' </summary>
Public Class frmCommandDoWhile


#Region "Variables"

    ''' <summary>
    ''' Icon combo that replaces the designer's cmbPlugins at runtime, taking its location and
    ''' width. It is declared WithEvents so its SelectedIndexChanged is handled below.
    ''' </summary>
    Private WithEvents pluginCombo1 As New ComboIcon

#End Region

#Region "Form Procedures"


    Private Sub frmCommandDoWhile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The script action and its setup button are hidden whenever gNoScript is set, though
            ' a stored "SCRIPT" value can still check optRunScript below.
            optRunScript.Visible = Not gNoScript
            cmdSetupScript.Visible = Not gNoScript

            'comboicon
            pluginCombo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            pluginCombo1.Width = cmbPlugins.Width
            pluginCombo1.Location = cmbPlugins.Location
            ' Starts disabled; only optRunPlugin_CheckedChanged enables it.
            pluginCombo1.Enabled = False

            Dim il As New ImageList
            il.ImageSize = New Size(16, 16)
            il.ColorDepth = ColorDepth.Depth32Bit
            Dim i As Integer = 0
            Dim wf As clsWorkflow
            ' Two passes put non-shared workflows first and shared ones after them. A workflow
            ' whose Enabled value is not one of the three listed states is left out of the list.
            For Each wf In gWorkflows
                If wf.isShared = False Then
                    If wf.Enabled = enumEnabled.eEnabled Or wf.Enabled = enumEnabled.eDisabled Or wf.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(wf.Name)
                    End If
                End If
            Next
            For Each wf In gWorkflows
                If wf.isShared Then
                    If wf.Enabled = enumEnabled.eEnabled Or wf.Enabled = enumEnabled.eDisabled Or wf.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(wf.Name)
                    End If
                End If
            Next

            ' Images are added under the same filter as the items in the next loop. This keeps
            ' image positions matching the index i passed to each ComboBoxIconItem; changing one
            ' filter and not the other misaligns the icons.
            For Each plugin As clsPlugin In gPlugins
                If plugin.IncludeSetup = True And plugin.Command <> "" Then
                    il.Images.Add(plugin.IconSmall)
                End If
            Next
            pluginCombo1.ImageList = il

            For Each plugin As clsPlugin In gPlugins
                If plugin.IncludeSetup = True And plugin.Command <> "" Then
                    ' Example: if only the first and third plugins qualify, they get image indices
                    ' 0 and 1.
                    pluginCombo1.Items.Add(New ComboBoxIconItem(plugin.Command, i))
                    i += 1
                End If
            Next

            KryptonPage2.Controls.Add(pluginCombo1)
            cmbPlugins.Visible = False


            ' Field order is 0 first operand, 1 operator, 2 case flag, 3 second operand, 4
            ' workflow, 5 commands-only, 6 not, 7 action, 8 plugin options, 9 move-next, 10 plugin
            ' name, 11 script options. Flag fields are converted to Boolean on assignment; empty
            ' ones are skipped so the checkboxes keep their defaults.
            txtData1.Text = garrData(0)
            cmbOperator.Text = garrData(1)
            If garrData(2) <> "" Then chkCase.Checked = garrData(2)
            txtData2.Text = garrData(3)
            cmbWorkflows.Text = garrData(4)
            If garrData(5) <> "" Then chkCommandsOnly.Checked = garrData(5)
            If garrData(6) <> "" Then chkNot.Checked = garrData(6)
            ' An empty or unknown action falls back to the workflow option.
            Select Case garrData(7)
                Case "WORKFLOW"
                    optWorkflow.Checked = True
                Case "PLUGIN"
                    optRunPlugin.Checked = True
                Case "SCRIPT"
                    optRunScript.Checked = True
                Case Else
                    optWorkflow.Checked = True
            End Select
            If garrData(9) <> "" Then chkMoveNext.Checked = garrData(9)
            pluginCombo1.Text = garrData(10)

            ' Plugin options are restored only after the plugin name, since a selection change in
            ' pluginCombo1 clears SetVarOptionsTHEN.
            SetVarOptionsTHEN = garrData(8)
            SetVarOptionsSCRIPT = garrData(11)
            ' Runs after the operator is restored so the visible inputs match it.
            SetForm()


        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' SetForm still runs after an error, leaving the form usable with whatever fields were
            ' loaded.
            SetForm()
        End Try
    End Sub

    ''' <summary>
    ''' Checks stop at the first failure and leave the dialog open; a check that passes clears any
    ''' error it set earlier.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'set error provider if necessary, clear error provider if previously set
        If txtData1.Text = "" Then
            ErrorProvider1.SetError(txtData1, "No value configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtData1, "")
        End If
        If optWorkflow.Checked And cmbWorkflows.Text = "" Then
            ErrorProvider1.SetError(cmbWorkflows, "Workflow not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbWorkflows, "")
        End If
        If (optRunPlugin.Checked And pluginCombo1.Text = "") Then
            ErrorProvider1.SetError(pluginCombo1, "Plugin not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(pluginCombo1, "")
        End If


        ' Writes 12 fields with a separator after each but the last, in the order Load reads from
        ' garrData. Flags are written as "1" or "0".
        gData = txtData1.Text & MASTER_SEP_5
        gData = gData & cmbOperator.Text & MASTER_SEP_5
        If chkCase.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtData2.Text & MASTER_SEP_5
        gData = gData & cmbWorkflows.Text & MASTER_SEP_5
        If chkCommandsOnly.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        If chkNot.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        If optWorkflow.Checked Then
            gData = gData & "WORKFLOW" & MASTER_SEP_5
        ElseIf optRunPlugin.Checked Then
            gData = gData & "PLUGIN" & MASTER_SEP_5
        Else
            ' Neither workflow nor plugin checked means the script action.
            gData = gData & "SCRIPT" & MASTER_SEP_5
        End If
        gData = gData & SetVarOptionsTHEN & MASTER_SEP_5
        If chkMoveNext.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData &= pluginCombo1.Text & MASTER_SEP_5
        gData &= SetVarOptionsSCRIPT
        ' Setting DialogResult closes the modal dialog with OK.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

#Region "Form Functions and Subs"

    Private Sub cmdSetupPlugin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetupPlugin.Click
        If pluginCombo1.Text <> "" Then
            Dim res As String
            ' Stored plugin options use MASTER_SEP_6 internally so they do not split the
            ' MASTER_SEP_5 field list. They are converted to MASTER_SEP_5 for the setup routine
            ' and back afterwards. An empty result keeps the previous options.
            res = SetupPluginSub(pluginCombo1.Text, Replace(SetVarOptionsTHEN, MASTER_SEP_6, MASTER_SEP_5))
            If res <> "" Then
                SetVarOptionsTHEN = Replace(res, MASTER_SEP_5, MASTER_SEP_6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each action handler enables the controls of its own action and disables the other two
    ''' actions' controls.
    ''' </summary>
    Private Sub optWorkflow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWorkflow.CheckedChanged
        PictureBox1.Enabled = True
        cmbWorkflows.Enabled = True
        chkCommandsOnly.Enabled = True

        pluginCombo1.Enabled = False
        cmdSetupPlugin.Enabled = False

        cmdSetupScript.Enabled = False
    End Sub

    Private Sub optRunPlugin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRunPlugin.CheckedChanged
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = True
        cmdSetupPlugin.Enabled = True

        cmdSetupScript.Enabled = False
    End Sub

    ''' <summary>
    ''' Every call first resets the shared controls, then hides or sets inputs for the current
    ''' operator; operators not listed keep the reset state. Placeholder text is written only into
    ''' an empty first operand, so entered values survive. A placeholder also counts as a value in
    ''' the OK check.
    ''' </summary>
    Private Sub SetForm()
        'set form according to selected operator        

        'reset all
        txtData2.Visible = True
        picData2.Visible = True
        chkCase.Visible = True
        chkMoveNext.Visible = False
        'show what is necessary
        'when adding or removing do not forget to modify wifcommandNRTSop
        Select Case cmbOperator.Text

            ' These operators take a single operand, so the second operand is hidden and the case
            ' flag is forced off.
            Case "FileExists", "DirectoryExists", "ProcesRunning", "IsEven", "IsOdd", "IsNumeric", "WindowExists", "ServiceRunning", "Ping", "VariableExists", "LocalVariableExists", "SharedVariableExists", "WebUrlExists"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = False
                chkCase.Visible = False

            Case "ADobjectExists"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = False
                chkCase.Visible = False
                ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"

            Case "ADvalidUser"
                txtData2.Visible = False
                picData2.Visible = False
                ' The case flag is checked but hidden, so "1" is saved for this operator.
                chkCase.Checked = True
                chkCase.Visible = False
                ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"

            Case "DatabaseReachable"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = True
                chkCase.Visible = False
                ToolTip1.SetToolTip(txtData1.TextBox, "preset database handle")
                If txtData1.Text = "" Then txtData1.Text = "preset database handle"

            Case "ADgroupContainsUser"
                ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"
                chkCase.Checked = False
                chkCase.Visible = False

            Case "ContainsString", "FileContainsString"
                ' Only the reset state applies here; both operands and the case flag stay visible.
                chkCase.Visible = True

            Case "RDPloginOK"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = True
                chkCase.Visible = False
                ToolTip1.SetToolTip(txtData1.TextBox, "type¦server¦username¦password")
                If txtData1.Text = "" Then txtData1.Text = "type¦server¦username¦password"

            Case "SubString"
                ToolTip1.SetToolTip(txtData1.TextBox, "string,start,length")
                If txtData1.Text = "" Then txtData1.Text = "string,start,length"

            Case "Left", "Right"
                ToolTip1.SetToolTip(txtData1.TextBox, "string,length")
                If txtData1.Text = "" Then txtData1.Text = "string,length"

            Case "RegExpTest"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = True
                chkCase.Visible = False
                ToolTip1.SetToolTip(txtData1.TextBox, "string,expression,i")
                If txtData1.Text = "" Then txtData1.Text = "string,expression,i"

            Case "Between"
                ToolTip1.SetToolTip(txtData1.TextBox, "value")
                ToolTip1.SetToolTip(txtData2.TextBox, "value1 value2")

            Case "rsEOF"
                ' rsEOF is the only operator that shows the move-next checkbox, which the reset
                ' hides for all others.
                chkMoveNext.Visible = True
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = False
                chkCase.Visible = False

            Case "TimeBefore", "TimeAfter", "DateBefore", "DateAfter"
                chkCase.Checked = False
                chkCase.Visible = False

            Case "AwsGlacierJobCompleted"
                ToolTip1.SetToolTip(txtData1.TextBox, "AccessKey@SecretKey@RegionEndpoint@Vault@JobID")
                If txtData1.Text = "" Then txtData1.Text = "AccessKey@SecretKey@RegionEndpoint@Vault@JobID"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = False
                chkCase.Visible = False

        End Select


    End Sub

    Private Sub cmbOperator_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOperator.SelectedIndexChanged
        ' Changing the operator re-applies the visibility rules at once.
        SetForm()
    End Sub

    Private Sub picData1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picData1.MouseDown
        txtData1.Focus()
        ' Focus moves to the paired field before the popup menu opens at the click point.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picData2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picData2.MouseDown
        txtData2.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        cmbWorkflows.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmbPlugins_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlugins.SelectedIndexChanged
        ' cmbPlugins is hidden after Load, but its handler clears the plugin options the same way
        ' as pluginCombo1's.
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub pluginCombo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles pluginCombo1.SelectedIndexChanged
        ' Choosing another plugin discards the options configured for the previous one.
        SetVarOptionsTHEN = ""
    End Sub
    Private Sub cmdSetupScript_Click(sender As Object, e As EventArgs) Handles cmdSetupScript.Click
        ' Script options are edited in frmCommandList and replaced only when that dialog returns
        ' OK.
        Using dlg As New frmCommandList
            dlg.SetupData = SetVarOptionsSCRIPT
            If dlg.ShowDialog() = DialogResult.OK Then SetVarOptionsSCRIPT = dlg.SetupData
        End Using
    End Sub
    Private Sub optRunScript_CheckedChanged(sender As Object, e As EventArgs) Handles optRunScript.CheckedChanged
        ' Mirrors the other action handlers, leaving only the script setup button enabled.
        PictureBox1.Enabled = False
        cmbWorkflows.Enabled = False
        chkCommandsOnly.Enabled = False

        pluginCombo1.Enabled = False
        cmdSetupPlugin.Enabled = False

        cmdSetupScript.Enabled = True
    End Sub
#End Region

End Class
