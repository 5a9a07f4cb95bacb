' Edits a process trigger's settings, which are held as one separator-delimited string in
' setupData. The caller must set setupData before the form loads. On load, six variable combo
' boxes are filled from gVariables and then gVariablesShared, and setupData is split into fifteen
' fields to restore the controls. OK validates the input, rebuilds setupData in the same field
' order and sets DialogResult to OK, and the caller then reads setupData back. The option and
' check box handlers enable dependent panels, and each picture box focuses its text box before
' showing the popup returned by ManagerContextPopupMenu.
Imports ComponentFactory.Krypton.Toolkit
Public Class frmTriggerProcess

    ''' <summary>
    ''' Input and output of the dialog. An empty string means no saved settings, so the controls
    ''' keep their designer defaults.
    ''' </summary>
    Public setupData As String = ""

    Private Sub frmTriggerProcess_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try


            ' Each name is wrapped in angle brackets, and the same list goes into all six combos,
            ' so the Contains checks below must compare against the bracketed form.
            If gVariables IsNot Nothing Then

                'LOAD VARIABLES
                For Each varVariable As clsVariable In gVariables

                    cmbName.Items.Add("<" & varVariable.varName & ">")
                    cmbID.Items.Add("<" & varVariable.varName & ">")
                    cmbStartTime.Items.Add("<" & varVariable.varName & ">")
                    cmbRunTime.Items.Add("<" & varVariable.varName & ">")
                    cmbProcessorTime.Items.Add("<" & varVariable.varName & ">")
                    cmbMatchCount.Items.Add("<" & varVariable.varName & ">")

                Next

            End If


            ' Shared variables are appended after the local ones, so a name present in both lists
            ' appears twice in each combo.
            If gVariablesShared IsNot Nothing Then

                'LOAD VARIABLES
                For Each varVariable As clsVariable In gVariablesShared

                    cmbName.Items.Add("<" & varVariable.varName & ">")
                    cmbID.Items.Add("<" & varVariable.varName & ">")
                    cmbStartTime.Items.Add("<" & varVariable.varName & ">")
                    cmbRunTime.Items.Add("<" & varVariable.varName & ">")
                    cmbProcessorTime.Items.Add("<" & varVariable.varName & ">")
                    cmbMatchCount.Items.Add("<" & varVariable.varName & ">")

                Next

            End If


            ' Field layout: 0 process, 1 state, 2 count, 3 run time flag, 4 run time, 5 processor
            ' time flag, 6 processor time, 7 to 12 the variable combos, 13 LOCAL or REMOTE, 14
            ' computer. If the string has fewer fields, indexing throws and the empty Catch leaves
            ' the remaining controls unchanged.
            If setupData <> "" Then


                'READ VALUES FROM SETUPDATA
                Dim arrValues() As String = Split(setupData, MASTER_SEP_5, -1, CompareMethod.Text)

                txtProcess.Text = arrValues(0)

                ' Any value other than RUNNING, including empty, selects Not Running, whose
                ' handler disables the main panel and the variables group.
                Select Case arrValues(1)
                    Case "RUNNING"
                        optRunning.Checked = True
                    Case Else
                        optNotRunning.Checked = True
                End Select

                If arrValues(2) <> "" Then txtNumProcesses.Text = arrValues(2)
                ' The saved flag is "1" or "0", which CBool turns into True or False. A
                ' non-numeric, non-boolean text would throw and stop the restore here.
                If arrValues(3) <> "" Then chkRuntime.Checked = CBool(arrValues(3))
                If arrValues(4) <> "" Then txtRuntime.Text = arrValues(4)
                If arrValues(5) <> "" Then chkProcessorTime.Checked = CBool(arrValues(5))
                If arrValues(6) <> "" Then txtProcessorTime.Text = arrValues(6)
                ' A saved variable is restored only if its name is still in the list. Otherwise
                ' the combo stays blank, and the next OK writes an empty field.
                If arrValues(7) <> "" Then If cmbName.Items.Contains(arrValues(7)) Then cmbName.Text = arrValues(7)
                If arrValues(8) <> "" Then If cmbID.Items.Contains(arrValues(8)) Then cmbID.Text = arrValues(8)
                If arrValues(9) <> "" Then If cmbStartTime.Items.Contains(arrValues(9)) Then cmbStartTime.Text = arrValues(9)
                ' Index 10 is processor time and 11 is run time, which matches the order cmdOk
                ' writes them.
                If arrValues(10) <> "" Then If cmbProcessorTime.Items.Contains(arrValues(10)) Then cmbProcessorTime.Text = arrValues(10)
                If arrValues(11) <> "" Then If cmbRunTime.Items.Contains(arrValues(11)) Then cmbRunTime.Text = arrValues(11)
                If arrValues(12) <> "" Then If cmbMatchCount.Items.Contains(arrValues(12)) Then cmbMatchCount.Text = arrValues(12)

                ' Only REMOTE selects remote, and LOCAL or anything else selects local.
                Select Case arrValues(13)
                    Case "REMOTE"
                        optRemote.Checked = True
                    Case Else
                        optLocal.Checked = True
                End Select
                If arrValues(14) <> "" Then txtComputer.Text = arrValues(14)


            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Try

            ' Each check returns without setting DialogResult, so the dialog stays open for
            ' correction.
            If txtProcess.Text = "" Then
                MessageBox.Show("Process Name or ID not configured!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If txtNumProcesses.Text = "" Then
                MessageBox.Show("Number of processes not configured!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' A time value is required only when its check box is ticked.
            If chkRuntime.Checked = True And txtRuntime.Text = "" Then
                MessageBox.Show("Run Time not configured!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If chkProcessorTime.Checked = True And txtProcessorTime.Text = "" Then
                MessageBox.Show("Processor time not configured!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The order of the appends must match the indices read in Load. For example, notepad,
            ' Running, count 1, both checks off, no variables and Local give fifteen fields:
            ' notepad, RUNNING, 1, 0, empty, 0, empty, six empties, LOCAL, empty.
            setupData = txtProcess.Text & MASTER_SEP_5

            If optRunning.Checked = True Then
                setupData &= ("RUNNING" & MASTER_SEP_5)
            Else
                setupData &= ("NOTRUNNING" & MASTER_SEP_5)
            End If

            setupData &= (txtNumProcesses.Text & MASTER_SEP_5)

            If chkRuntime.Checked = True Then
                setupData &= ("1" & MASTER_SEP_5)
            Else
                setupData &= ("0" & MASTER_SEP_5)
            End If

            ' The run time text is saved even when its check box is off, so it reappears on the
            ' next load.
            setupData &= (txtRuntime.Text & MASTER_SEP_5)

            If chkProcessorTime.Checked = True Then
                setupData &= ("1" & MASTER_SEP_5)
            Else
                setupData &= ("0" & MASTER_SEP_5)
            End If

            setupData &= (txtProcessorTime.Text & MASTER_SEP_5)
            setupData &= (cmbName.Text & MASTER_SEP_5)
            setupData &= (cmbID.Text & MASTER_SEP_5)
            setupData &= (cmbStartTime.Text & MASTER_SEP_5)
            setupData &= (cmbProcessorTime.Text & MASTER_SEP_5)
            setupData &= (cmbRunTime.Text & MASTER_SEP_5)
            setupData &= (cmbMatchCount.Text & MASTER_SEP_5)

            If optLocal.Checked = True Then
                setupData &= ("LOCAL" & MASTER_SEP_5)
            Else
                setupData &= ("REMOTE" & MASTER_SEP_5)
            End If

            ' The last field has no trailing separator, so Split in Load yields exactly fifteen
            ' elements.
            setupData &= (txtComputer.Text)

            ' Setting DialogResult closes a modal dialog. If an exception is caught before this
            ' line, the dialog stays open with setupData partly rebuilt.
            Me.DialogResult = DialogResult.OK


        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' setupData is not touched here, so the caller keeps whatever it passed in.
        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub chkRuntime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRuntime.CheckedChanged
        ' Also runs when Load changes Checked, so the panel state follows restored settings.
        panelRuntime.Enabled = chkRuntime.Checked
    End Sub

    Private Sub chkProcessorTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProcessorTime.CheckedChanged
        panelProcessorTime.Enabled = chkProcessorTime.Checked
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click

        ' Clears the selection in all six variable combos, so none of the process details is tied
        ' to a variable.
        cmbName.SelectedItem = Nothing
        cmbID.SelectedItem = Nothing
        cmbStartTime.SelectedItem = Nothing
        cmbRunTime.SelectedItem = Nothing
        cmbProcessorTime.SelectedItem = Nothing
        cmbMatchCount.SelectedItem = Nothing

    End Sub

    ''' <summary>
    ''' Focus moves to the matching text box before the popup is shown at the click point, given
    ''' relative to the picture box. The other picture box handlers repeat this pattern.
    ''' </summary>
    Private Sub picProcess_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picProcess.MouseDown
        txtProcess.Focus()
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picNumProcesses_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picNumProcesses.MouseDown
        txtNumProcesses.Focus()
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picProcessorTime_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picProcessorTime.MouseDown
        txtProcessorTime.Focus()
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRuntime_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRuntime.MouseDown
        txtRuntime.Focus()
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Enables the detail controls. Running is the only state where they can be edited.
    ''' </summary>
    Private Sub optRunning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRunning.CheckedChanged
        groupVariables.Enabled = True
        panelMain.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables editing, but the values in these controls are still written into setupData on OK.
    ''' </summary>
    Private Sub optNotRunning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotRunning.CheckedChanged
        groupVariables.Enabled = False
        panelMain.Enabled = False
    End Sub

    ''' <summary>
    ''' Only the computer name entry depends on the local or remote choice. Its text is still saved
    ''' as field 14 when Local is selected.
    ''' </summary>
    Private Sub optLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLocal.CheckedChanged
        picComputer.Enabled = False
        txtComputer.Enabled = False
    End Sub

    Private Sub optRemote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRemote.CheckedChanged
        picComputer.Enabled = True
        txtComputer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same focus-then-popup pattern, for the computer name box, which is disabled while Local is
    ''' selected.
    ''' </summary>
    Private Sub picComputer_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picComputer.MouseDown
        txtComputer.Focus()
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
