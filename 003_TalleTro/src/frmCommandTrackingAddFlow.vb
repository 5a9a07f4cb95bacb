' A dialog for entering a tracking flow: its group, name, description, step count, a delete-jobs
' flag and a description for each step. On load it fills the group list from WEB_GROUPS, leaving
' out '@System Tracking', then prefills the fields from garrData. Element 5 of garrData holds the
' steps, joined by "]#[", with each step's number and text split by MASTER_SEP_A. On OK it checks
' the group and name, then writes the fields into gData in the same order, split by MASTER_SEP_5,
' and adds the steps in the same "]#[" form. It then sets DialogResult to OK.
Option Strict On
Option Explicit On
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandTrackingAddFlow

    Private Sub frmCommandTrackingAddFlow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try

            ' The database stays open only for the group query and is closed after the rows are
            ' read. If opening fails, the group list stays empty, but prefilling still runs.
            If OpenWEBDatabase(CType(gDatabasePresets.Item("WEB"), clsDBpreset), True, False) = True Then

                'Retrieve WEB portals group list
                If CType(gDatabase.Item("WEB"), clsDatabase).Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") Then

                    For Each datRow As DataRow In CType(gDatabase.Item("WEB"), clsDatabase).ReadDataset.Tables(0).Rows

                        Me.cmbFlowGroup.Items.Add(datRow("colName").ToString)

                    Next

                End If
                dbCloseHandle("WEB")
            End If


            Me.cmbSteps.Text = "1"


            ' garrData needs at least six elements, or the Catch ends loading. An empty element
            ' keeps the control's default, while name and description are always overwritten.
            If garrData(0) <> "" Then Me.cmbFlowGroup.Text = garrData(0)
            Me.txtFlowName.Text = garrData(1)
            Me.txtFlowDescription.Text = garrData(2)
            If garrData(3) <> "" Then Me.cmbSteps.Text = garrData(3)
            ' This reads back the flag that OK writes: "1" gives True and "0" gives False.
            If garrData(4) <> "" Then Me.chkDeleteJobs.Checked = CBool(garrData(4))

            ' The steps load after cmbSteps.Text is set, so any grid rebuild from the step
            ' selection runs first and does not wipe these rows.
            If garrData(5) <> "" Then

                Me.gridTrackingGroupSteps.Rows.Clear()

                For Each stp As String In Split(garrData(5), "]#[", -1, CompareMethod.Text)

                    ' OK ends every step with "]#[", so a value such as "A]#[B]#[" splits into
                    ' "A", "B" and a trailing "", which is skipped here.
                    If stp <> "" Then
                        Dim gridRow As DataGridViewRow = New DataGridViewRow()
                        gridRow.CreateCells(Me.gridTrackingGroupSteps)

                        ' A step without MASTER_SEP_A throws here, and the Catch stops
                        ' loading with only the rows added so far and reports the error.
                        gridRow.Cells(0).Value = Split(stp, MASTER_SEP_A, -1, CompareMethod.Text)(0)
                        ' Only the first two pieces are used, so any further MASTER_SEP_A pieces
                        ' in a step are dropped.
                        gridRow.Cells(1).Value = Split(stp, MASTER_SEP_A, -1, CompareMethod.Text)(1)

                        gridTrackingGroupSteps.Rows.Add(gridRow)
                    End If

                Next

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        Try

            ' The group is checked before the name. The first missing field stops OK and keeps the
            ' dialog open. Clearing the error marks removes marks left from an earlier attempt.
            If Me.cmbFlowGroup.Text = "" Then
                Me.ErrorProvider1.SetError(Me.cmbFlowGroup, "Flow Group not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(Me.cmbFlowGroup, "")
            End If

            If Me.txtFlowName.Text = "" Then
                Me.ErrorProvider1.SetError(Me.txtFlowName, "Flow Name not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(Me.txtFlowName, "")
            End If

            ' The field order here must match the garrData indexes read on load: group, name,
            ' description, step count, flag, then steps.
            gData = Me.cmbFlowGroup.Text & MASTER_SEP_5
            gData = gData & Me.txtFlowName.Text & MASTER_SEP_5

            gData = gData & Me.txtFlowDescription.Text & MASTER_SEP_5
            gData = gData & Me.cmbSteps.Text & MASTER_SEP_5

            If Me.chkDeleteJobs.Checked = True Then
                gData = gData & "1" & MASTER_SEP_5
            Else
                gData = gData & "0" & MASTER_SEP_5
            End If

            For Each Rw As DataGridViewRow In Me.gridTrackingGroupSteps.Rows

                ' Rows with an empty description are skipped. The step count written above can
                ' then exceed the number of steps.
                If Rw.Cells(1).Value Is Nothing OrElse Rw.Cells(1).Value.ToString = "" Then Continue For
                If Rw.Index < Me.gridTrackingGroupSteps.Rows.Count Then gData = gData & Rw.Cells(0).Value.ToString & MASTER_SEP_A & Rw.Cells(1).Value.ToString & "]#["

            Next


            ' DialogResult is set only once the whole string is built. If anything throws, gData
            ' may be partly written and the dialog stays open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub picFlowName_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picFlowName.MouseDown
        Me.txtFlowName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFlowDescription_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picFlowDescription.MouseDown
        Me.txtFlowDescription.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmbSteps_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSteps.SelectedIndexChanged

        ' The grid is rebuilt with rows numbered 1 to N, which discards any step texts already
        ' typed. For example, "3" gives rows 1, 2 and 3.
        Me.gridTrackingGroupSteps.Rows.Clear()
        For ii As Int32 = 1 To Integer.Parse(Me.cmbSteps.Text)

            Dim gridRow As DataGridViewRow = New DataGridViewRow()
            gridRow.CreateCells(Me.gridTrackingGroupSteps)

            gridRow.Cells(0).Value = ii.ToString
            gridTrackingGroupSteps.Rows.Add(gridRow)

        Next

    End Sub

    Private Sub picFlowGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picFlowGroup.MouseDown

        ' The selection is saved before Focus and restored after it, so focusing the combo does
        ' not change what the user had selected when the popup menu opens.
        Dim comboControl As KryptonComboBox = Me.cmbFlowGroup
        Dim currentSelectionStart As Integer = comboControl.SelectionStart
        Dim currentSelectionLength As Integer = comboControl.SelectionLength

        comboControl.Focus()

        comboControl.SelectionStart = currentSelectionStart
        comboControl.SelectionLength = currentSelectionLength

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSteps_MouseDown(sender As Object, e As MouseEventArgs) Handles picSteps.MouseDown

        Dim comboControl As KryptonComboBox = Me.cmbSteps
        Dim currentSelectionStart As Integer = comboControl.SelectionStart
        Dim currentSelectionLength As Integer = comboControl.SelectionLength

        comboControl.Focus()

        comboControl.SelectionStart = currentSelectionStart
        comboControl.SelectionLength = currentSelectionLength

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub cmdInitSteps_Click(sender As Object, e As EventArgs) Handles cmdInitSteps.Click

        Me.gridTrackingGroupSteps.Rows.Clear()
        ' This always makes 25 rows, whatever cmbSteps shows, so the step count that is saved can
        ' differ from the number of rows.
        For ii As Int32 = 1 To 25

            Dim gridRow As DataGridViewRow = New DataGridViewRow()
            gridRow.CreateCells(Me.gridTrackingGroupSteps)

            gridRow.Cells(0).Value = ii.ToString
            gridTrackingGroupSteps.Rows.Add(gridRow)

        Next


    End Sub
End Class
