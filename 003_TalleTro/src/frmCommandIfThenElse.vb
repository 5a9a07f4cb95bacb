' Dialog for editing one if-then-else command: a first value, an operator and a second value, plus
' the action to take when the test is true (THEN page) and when it is false (ELSE page). The Load
' handler reads an 18-field record from garrData, fills the workflow and plugin lists and sets the
' controls. cmdOk_Click validates the input and writes the edited record back into gData, with the
' fields joined by MASTER_SEP_5 in the same order. In between, plugin and script settings are kept
' in the SetVarOptions strings and edited through SetupPluginSub and frmCommandList. SetForm shows
' or hides the second value and the case option for each operator, and the option button handlers
' enable only the controls of the chosen action.
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandIfThenElse

    ''' <summary>
    ''' Icon combo boxes placed over the designer combos cmbThenPlugins and cmbElsePlugins at
    ''' runtime. They are declared WithEvents so their SelectedIndexChanged handlers can clear the
    ''' plugin options of their branch.
    ''' </summary>
    Private WithEvents pluginCombo1 As New ComboIcon
    Private WithEvents pluginCombo2 As New ComboIcon

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmCommandIfThenElse_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' When gNoScript is set, the script action and its setup button are hidden on both
            ' pages.
            optRunScriptThen.Visible = Not gNoScript
            cmdSetupScriptThen.Visible = Not gNoScript
            optRunScriptElse.Visible = Not gNoScript
            cmdSetupScriptElse.Visible = Not gNoScript

            ' Each icon combo takes the width and location of the designer combo it covers. It
            ' stays disabled until a run-plugin option enables it.
            pluginCombo1.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo1.Width = cmbThenPlugins.Width
            pluginCombo1.Location = cmbThenPlugins.Location
            pluginCombo1.Enabled = False
            pluginCombo2.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
            pluginCombo2.Width = cmbElsePlugins.Width
            pluginCombo2.Location = cmbElsePlugins.Location
            pluginCombo2.Enabled = False

            ' create image list
            Dim imgListPlugins As New ImageList()
            imgListPlugins.ImageSize = New Size(16, 16)
            imgListPlugins.ColorDepth = ColorDepth.Depth32Bit
            ' Index of the next icon. It advances only for plugins that got an image, so item
            ' indexes match image list positions.
            Dim rowCount As Integer = 0

            ' fill workflow combo
            Dim w As clsWorkflow
            ' Non-shared workflows are listed first and shared ones after, in two passes over
            ' gWorkflows. Only workflows whose state is enabled, disabled or standby are offered,
            ' and both branches get the same list.
            For Each w In gWorkflows
                If w.isShared = True Then Continue For
                If w.Enabled = enumEnabled.eEnabled Or w.Enabled = enumEnabled.eDisabled Or w.Enabled = enumEnabled.eStandby Then
                    cmbThenWorkflows.Items.Add(w.Name)
                    cmbElseWorkflow.Items.Add(w.Name)
                End If
            Next
            For Each w In gWorkflows
                If w.isShared = False Then Continue For
                If w.Enabled = enumEnabled.eEnabled Or w.Enabled = enumEnabled.eDisabled Or w.Enabled = enumEnabled.eStandby Then
                    cmbThenWorkflows.Items.Add(w.Name)
                    cmbElseWorkflow.Items.Add(w.Name)
                End If
            Next

            ' fill plugins combo icon
            Dim p As clsPlugin
            ' Images are added with the same filter and order as the items below, so the Nth
            ' listed plugin uses image N. Example: with plugins A, B and C, where B has an empty
            ' Command, the images are A=0 and C=1, and the items are A with index 0 and C with
            ' index 1.
            For Each p In gPlugins
                If p.IncludeSetup = True And p.Command <> "" Then
                    imgListPlugins.Images.Add(p.IconSmall)
                End If
            Next
            pluginCombo1.ImageList = imgListPlugins
            pluginCombo2.ImageList = imgListPlugins
            For Each p In gPlugins
                If p.IncludeSetup = True And p.Command <> "" Then
                    pluginCombo1.Items.Add(New ComboBoxIconItem(p.Command, rowCount))
                    pluginCombo2.Items.Add(New ComboBoxIconItem(p.Command, rowCount))
                    rowCount += 1
                End If
            Next

            pageThen.Controls.Add(pluginCombo1)
            pageElse.Controls.Add(pluginCombo2)
            ' The designer combos are hidden so that only the icon combos show, and only the icon
            ' combos are read on save.
            cmbThenPlugins.Visible = False
            cmbElsePlugins.Visible = False

            ' use the global shared variable as a temp variable
            txtData1.Text = garrData(0)
            cmbOperator.Text = garrData(1)
            txtData2.Text = garrData(2)

            ' Field 3 is the THEN action. Any value not listed, including ABORT or an empty field,
            ' checks the abort option. Checking an option fires its CheckedChanged handler, which
            ' sets which THEN controls are enabled.
            Select Case garrData(3)
                Case "WORKFLOW" 'run workflow
                    optThenWorkflow.Checked = True
                Case "PLUGIN" 'run plugin
                    optThenRunPlugin.Checked = True
                Case "SCRIPT" 'run script
                    optRunScriptThen.Checked = True
                Case "CONTINUE" 'continue
                    optThenContinue.Checked = True
                Case Else 'abort
                    optThenAbort.Checked = True
            End Select
            cmbThenWorkflows.Text = garrData(4)
            ' Flags are stored as "1" or "0". An empty field leaves the check box in its designer
            ' state; otherwise CType turns the text into a Boolean.
            If garrData(5) <> "" Then chkThenCommandsOnly.Checked = CType(garrData(5), Boolean)
            ' Setting the plugin text can raise SelectedIndexChanged, which clears
            ' SetVarOptionsTHEN, so the stored plugin options are assigned after it.
            pluginCombo1.Text = garrData(6)
            SetVarOptionsTHEN = garrData(7)
            If garrData(8) <> "" Then chkThenExit.Checked = CType(garrData(8), Boolean)
            ' Field 9 is the ELSE action, read with the same rules as field 3.
            Select Case garrData(9)
                Case "WORKFLOW" 'run workflow
                    optElseWorkflow.Checked = True
                Case "PLUGIN" 'run plugin
                    optElseRunPlugin.Checked = True
                Case "SCRIPT" 'run script
                    optRunScriptElse.Checked = True
                Case "CONTINUE" 'continue
                    optElseContinue.Checked = True
                Case Else 'abort
                    optElseAbort.Checked = True
            End Select
            cmbElseWorkflow.Text = garrData(10)
            If garrData(11) <> "" Then chkElseCommandsOnly.Checked = CType(garrData(11), Boolean)
            ' As on the THEN side, the plugin is set before its options so the change handler
            ' cannot wipe them.
            pluginCombo2.Text = garrData(12)
            SetVarOptionsELSE = garrData(13)
            If garrData(14) <> "" Then chkElseExit.Checked = CType(garrData(14), Boolean)
            If garrData(15) <> "" Then chkCase.Checked = CType(garrData(15), Boolean)
            ' Fields 16 and 17 hold the script setups for THEN and ELSE, which are edited with
            ' frmCommandList.
            SetVarOptionsSCRIPT = garrData(16)
            SetVarOptionsSCRIPTelse = garrData(17)

            ' Runs after cmbOperator is filled, so the second value and the case box match the
            ' stored operator.
            SetForm()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validates in this order: value 1, then the THEN workflow or plugin, then the ELSE workflow
    ''' or plugin. The first failure marks its control, switches navMain to that control's page and
    ''' returns with the dialog still open. Each check that passes clears its earlier mark.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtData1.Text = "" Then
            ErrorProvider1.SetError(txtData1, "Value not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtData1, "")
        End If

        If optThenWorkflow.Checked = True And cmbThenWorkflows.Text = "" Then
            navMain.SelectedPage = pageThen
            ErrorProvider1.SetError(cmbThenWorkflows, "Workflow not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbThenWorkflows, "")
        End If
        If optThenRunPlugin.Checked = True And pluginCombo1.Text = "" Then
            navMain.SelectedPage = pageThen
            ErrorProvider1.SetError(pluginCombo1, "Plugin not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(pluginCombo1, "")
        End If

        ' else
        If optElseWorkflow.Checked = True And cmbElseWorkflow.Text = "" Then
            navMain.SelectedPage = pageElse
            ErrorProvider1.SetError(cmbElseWorkflow, "Workflow not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbElseWorkflow, "")
        End If
        If optElseRunPlugin.Checked = True And pluginCombo2.Text = "" Then
            navMain.SelectedPage = pageElse
            ErrorProvider1.SetError(pluginCombo2, "Plugin not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(pluginCombo2, "")
        End If
        ' ok
        gData = txtData1.Text & MASTER_SEP_5          ' data 1
        gData = gData & cmbOperator.Text & MASTER_SEP_5 ' Operator
        gData = gData & txtData2.Text & MASTER_SEP_5  ' data 2
        ' The action word comes from the first checked option in this order. If none of the first
        ' four is checked, CONTINUE is written.
        If optThenWorkflow.Checked = True Then
            gData = gData & "WORKFLOW" & MASTER_SEP_5 'run workflow
        ElseIf optThenRunPlugin.Checked = True Then
            gData = gData & "PLUGIN" & MASTER_SEP_5 'run plugin
        ElseIf optRunScriptThen.Checked Then
            gData = gData & "SCRIPT" & MASTER_SEP_5 'run script
        ElseIf optThenAbort.Checked = True Then
            gData = gData & "ABORT" & MASTER_SEP_5 'abort
        Else
            gData = gData & "CONTINUE" & MASTER_SEP_5 'continue
        End If
        ' The workflow and plugin fields are written even when another action is chosen, so they
        ' are restored on the next load.
        gData = gData & cmbThenWorkflows.Text & MASTER_SEP_5  ' Workflow
        If chkThenCommandsOnly.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & pluginCombo1.Text & MASTER_SEP_5 ' Plugin
        ' The plugin options use MASTER_SEP_6 inside, so they add no MASTER_SEP_5 splits to this
        ' record.
        gData = gData & SetVarOptionsTHEN & MASTER_SEP_5 ' Plugin
        If chkThenExit.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If optElseWorkflow.Checked = True Then
            gData = gData & "WORKFLOW" & MASTER_SEP_5 'run workflow
        ElseIf optElseRunPlugin.Checked = True Then
            gData = gData & "PLUGIN" & MASTER_SEP_5 'run plugin
        ElseIf optRunScriptElse.Checked Then
            gData = gData & "SCRIPT" & MASTER_SEP_5 'run script
        ElseIf optElseAbort.Checked = True Then
            gData = gData & "ABORT" & MASTER_SEP_5 'abort
        Else
            gData = gData & "CONTINUE" & MASTER_SEP_5 'continue
        End If
        gData = gData & cmbElseWorkflow.Text & MASTER_SEP_5  ' Workflow
        If chkElseCommandsOnly.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & pluginCombo2.Text & MASTER_SEP_5 ' Plugin
        gData = gData & SetVarOptionsELSE & MASTER_SEP_5 ' Plugin
        If chkElseExit.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        ' Saved even when SetForm has hidden the box, so the fixed value SetForm gave it goes into
        ' field 15.
        If chkCase.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5 ' Case
        Else
            gData = gData & "0" & MASTER_SEP_5 ' not Case
        End If
        gData = gData & SetVarOptionsSCRIPT & MASTER_SEP_5
        ' The last field has no trailing separator, so splitting on MASTER_SEP_5 gives 18 fields
        ' when no field holds that separator.
        gData = gData & SetVarOptionsSCRIPTelse

        ' Setting DialogResult on a modal form closes it and returns OK from ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles cmdCancel.Click
        ' Closes the dialog without touching gData.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Shows value 2, its picker and the case box first, then hides or locks them for each
    ''' operator. Operators not listed keep all three visible. Where a format hint applies, it goes
    ''' in the tooltip of value 1 and is also placed in value 1 when that box is empty, so the user
    ''' can edit the hint in place.
    ''' </summary>
    Private Sub SetForm()
        txtData2.Visible = True
        picData2.Visible = True
        chkCase.Visible = True

        Select Case cmbOperator.Text
            Case "FileExists", "DirectoryExists", "ProcesRunning", "IsEven", "IsOdd", "IsNumeric", "WindowExists", "ServiceRunning", "Ping", "VariableExists", "LocalVariableExists", "SharedVariableExists", "WebUrlExists"
                txtData2.Visible = False
                picData2.Visible = False
                ' Hidden case boxes are also given a fixed value, since the Checked state is saved
                ' with the record. It is false here and true for ADvalidUser, RDPloginOK,
                ' RegExpTest and DatabaseReachable.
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
                chkCase.Checked = True
                chkCase.Visible = False
                ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"
            ' Keeps value 2 visible, unlike ADobjectExists, but locks case matching off.
            Case "ADgroupContainsUser"
                ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"
                chkCase.Checked = False
                chkCase.Visible = False
            Case "ContainsString", "FileContainsString"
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
                ' Value 2 holds both bounds, as its tooltip shows.
                ToolTip1.SetToolTip(txtData2.TextBox, "value1 value2")
            Case "rsEOF"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = False
                chkCase.Visible = False
            Case "TimeBefore", "TimeAfter", "DateBefore", "DateAfter"
                chkCase.Checked = False
                chkCase.Visible = False
            Case "DatabaseReachable"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = True
                chkCase.Visible = False
                ToolTip1.SetToolTip(txtData1.TextBox, "preset database handle")
                If txtData1.Text = "" Then txtData1.Text = "preset database handle"
            Case "AwsGlacierJobCompleted"
                ToolTip1.SetToolTip(txtData1.TextBox, "AccessKey@SecretKey@RegionEndpoint@Vault@JobID")
                If txtData1.Text = "" Then txtData1.Text = "AccessKey@SecretKey@RegionEndpoint@Vault@JobID"
                txtData2.Visible = False
                picData2.Visible = False
                chkCase.Checked = False
                chkCase.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Reapplies the layout whenever the operator changes. A placeholder is inserted into value 1
    ''' only while that box is empty, so earlier text stays.
    ''' </summary>
    Private Sub cmbOperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOperator.SelectedIndexChanged
        SetForm()
    End Sub

    ''' <summary>
    ''' Each action option handler sets the full enabled state of the THEN page without reading
    ''' Checked, so it does the same thing on check and on uncheck. The workflow option enables the
    ''' workflow box, its picker, commands only and exit. The plugin option disables the first three
    ''' and enables the icon combo and its setup button instead.
    ''' </summary>
    Private Sub optThenWorkflow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optThenWorkflow.CheckedChanged
        picThen.Enabled = True
        cmbThenWorkflows.Enabled = True
        chkThenCommandsOnly.Enabled = True
        pluginCombo1.Enabled = False
        cmdThenSetupPlugin.Enabled = False
        cmdSetupScriptThen.Enabled = False
        chkThenExit.Enabled = True
    End Sub

    Private Sub optThenRunPlugin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optThenRunPlugin.CheckedChanged
        picThen.Enabled = False
        cmbThenWorkflows.Enabled = False
        chkThenCommandsOnly.Enabled = False
        pluginCombo1.Enabled = True
        cmdThenSetupPlugin.Enabled = True
        cmdSetupScriptThen.Enabled = False
        chkThenExit.Enabled = True
    End Sub

    ''' <summary>
    ''' Continue and abort disable every THEN control, exit included.
    ''' </summary>
    Private Sub optThenContinue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optThenContinue.CheckedChanged
        picThen.Enabled = False
        cmbThenWorkflows.Enabled = False
        chkThenCommandsOnly.Enabled = False
        pluginCombo1.Enabled = False
        cmdThenSetupPlugin.Enabled = False
        cmdSetupScriptThen.Enabled = False
        chkThenExit.Enabled = False
    End Sub

    Private Sub optThenAbort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optThenAbort.CheckedChanged
        picThen.Enabled = False
        cmbThenWorkflows.Enabled = False
        chkThenCommandsOnly.Enabled = False
        pluginCombo1.Enabled = False
        cmdThenSetupPlugin.Enabled = False
        cmdSetupScriptThen.Enabled = False
        chkThenExit.Enabled = False
    End Sub

    ''' <summary>
    ''' Does nothing until a plugin is chosen. The options are stored with MASTER_SEP_6 separators,
    ''' turned back to MASTER_SEP_5 for SetupPluginSub, and the result is turned to MASTER_SEP_6
    ''' again. An empty result keeps the old options.
    ''' </summary>
    Private Sub cmdThenSetupPlugin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThenSetupPlugin.Click
        Dim r As String

        If pluginCombo1.Text = "" Then Exit Sub
        r = SetupPluginSub(pluginCombo1.Text, Replace(SetVarOptionsTHEN, MASTER_SEP_6, MASTER_SEP_5))
        If r <> "" Then SetVarOptionsTHEN = Replace(r, MASTER_SEP_5, MASTER_SEP_6)
    End Sub

    ''' <summary>
    ''' Mirrors the THEN handlers for the controls on the ELSE page.
    ''' </summary>
    Private Sub optElseWorkflow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optElseWorkflow.CheckedChanged
        picElse.Enabled = True
        cmbElseWorkflow.Enabled = True
        chkElseCommandsOnly.Enabled = True
        pluginCombo2.Enabled = False
        cmdElseSetupPlugin.Enabled = False
        cmdSetupScriptElse.Enabled = False
        chkElseExit.Enabled = True
    End Sub

    Private Sub optElseRunPlugin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optElseRunPlugin.CheckedChanged
        picElse.Enabled = False
        cmbElseWorkflow.Enabled = False
        chkElseCommandsOnly.Enabled = False
        pluginCombo2.Enabled = True
        cmdElseSetupPlugin.Enabled = True
        cmdSetupScriptElse.Enabled = False
        chkElseExit.Enabled = True
    End Sub

    Private Sub optElseContinue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optElseContinue.CheckedChanged
        picElse.Enabled = False
        cmbElseWorkflow.Enabled = False
        chkElseCommandsOnly.Enabled = False
        pluginCombo2.Enabled = False
        cmdElseSetupPlugin.Enabled = False
        cmdSetupScriptElse.Enabled = False
        chkElseExit.Enabled = False
    End Sub

    Private Sub optElseAbort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optElseAbort.CheckedChanged
        picElse.Enabled = False
        cmbElseWorkflow.Enabled = False
        chkElseCommandsOnly.Enabled = False
        pluginCombo2.Enabled = False
        cmdElseSetupPlugin.Enabled = False
        cmdSetupScriptElse.Enabled = False
        chkElseExit.Enabled = False
    End Sub

    ''' <summary>
    ''' Same separator conversion as cmdThenSetupPlugin_Click, applied to the ELSE options.
    ''' </summary>
    Private Sub cmdElseSetupPlugin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElseSetupPlugin.Click
        Dim r As String

        If pluginCombo2.Text = "" Then Exit Sub
        r = SetupPluginSub(pluginCombo2.Text, Replace(SetVarOptionsELSE, MASTER_SEP_6, MASTER_SEP_5))
        If r <> "" Then SetVarOptionsELSE = Replace(r, MASTER_SEP_5, MASTER_SEP_6)
    End Sub

    ''' <summary>
    ''' Focus goes to the text box first, so it is the focused control when the popup menu opens at
    ''' the click point.
    ''' </summary>
    Private Sub picData1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picData1.MouseDown
        txtData1.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picData2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picData2.MouseDown
        txtData2.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focusing the combo can change its text selection, so the caret position and selection length
    ''' are saved first and restored afterwards. This keeps what the user had selected before the
    ''' popup menu opens.
    ''' </summary>
    Private Sub picThen_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picThen.MouseDown
        With cmbThenWorkflows
            Dim Cursor As Integer = .SelectionStart
            Dim selection As Integer = .SelectionLength
            .Focus()
            .SelectionStart = Cursor
            .SelectionLength = selection
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picElse_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picElse.MouseDown
        With cmbElseWorkflow
            Dim Cursor As Integer = .SelectionStart
            Dim selection As Integer = .SelectionLength
            .Focus()
            .SelectionStart = Cursor
            .SelectionLength = selection
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' A new plugin selection drops the options, since they belong to the previously chosen plugin.
    ''' </summary>
    Private Sub cmbThenPlugins_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbThenPlugins.SelectedIndexChanged
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub cmbElsePlugins_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbElsePlugins.SelectedIndexChanged
        SetVarOptionsELSE = ""
    End Sub

    ''' <summary>
    ''' Same reset for the visible icon combos, which are the ones the user actually picks from.
    ''' </summary>
    Private Sub pluginCombo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pluginCombo1.SelectedIndexChanged
        SetVarOptionsTHEN = ""
    End Sub

    Private Sub pluginCombo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pluginCombo2.SelectedIndexChanged
        SetVarOptionsELSE = ""
    End Sub

    ''' <summary>
    ''' The script action enables only the script setup button. Exit and commands only are disabled
    ''' for it.
    ''' </summary>
    Private Sub optRunScriptThen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRunScriptThen.CheckedChanged
        picThen.Enabled = False
        cmbThenWorkflows.Enabled = False
        chkThenCommandsOnly.Enabled = False
        pluginCombo1.Enabled = False
        cmdThenSetupPlugin.Enabled = False
        cmdSetupScriptThen.Enabled = True
        chkThenExit.Enabled = False
    End Sub

    ''' <summary>
    ''' The script setup is handed to frmCommandList and copied back only on OK, so Cancel keeps the
    ''' previous setup. Using disposes the form afterwards.
    ''' </summary>
    Private Sub cmdSetupScriptThen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetupScriptThen.Click
        Using frmSet As New frmCommandList
            frmSet.SetupData = SetVarOptionsSCRIPT
            If frmSet.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarOptionsSCRIPT = frmSet.SetupData
            End If
        End Using
    End Sub

    Private Sub cmdSetupScriptElse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetupScriptElse.Click
        Using frmSet As New frmCommandList
            frmSet.SetupData = SetVarOptionsSCRIPTelse
            If frmSet.ShowDialog = Windows.Forms.DialogResult.OK Then
                SetVarOptionsSCRIPTelse = frmSet.SetupData
            End If
        End Using
    End Sub

    ''' <summary>
    ''' ELSE counterpart of optRunScriptThen_CheckedChanged.
    ''' </summary>
    Private Sub optRunScriptElse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRunScriptElse.CheckedChanged
        picElse.Enabled = False
        cmbElseWorkflow.Enabled = False
        chkElseCommandsOnly.Enabled = False
        pluginCombo2.Enabled = False
        cmdElseSetupPlugin.Enabled = False
        cmdSetupScriptElse.Enabled = True
        chkElseExit.Enabled = False
    End Sub
End Class
