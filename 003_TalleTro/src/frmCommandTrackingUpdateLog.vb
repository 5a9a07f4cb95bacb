' Edits one tracking-log entry: flow group, flow name, step number, step status, message and job
' name. On load, group names come from the WEB database and earlier values are restored from
' modManagerCommon.garrData in index order 0 to 5. Picking a group loads its flows, and picking a
' flow loads its steps. If there are no stored steps, 25 generic ones are used. OK checks the
' required fields and joins all six values into modManagerCommon.gData in that same order, so Load
' can read them back by index.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandTrackingUpdateLog

    Private Sub frmCommandTrackingUpdateFlow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The connection is opened and closed around each query here and in both selection
            ' handlers. If it doesn't open, the group list stays empty but the saved values below
            ' are still restored.
            If modManagerCommon.OpenWEBDatabase(CType(modDatabaseObjects.gDatabasePresets("WEB"), clsDBpreset), True, False) Then
                If CType(modDatabaseObjects.gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") Then
                    For Each row As DataRow In CType(modDatabaseObjects.gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
                        cmbFlowGroup.Items.Add(row("colName") & "")
                    Next
                End If
                modManagerCommon.dbCloseHandle("WEB")
            End If
            ' Generic steps are loaded first so that a saved step index has something to select
            ' even when no flow's steps get loaded.
            InitSteps()
            If modManagerCommon.garrData(0) <> "" Then
                cmbFlowGroup.Text = modManagerCommon.garrData(0)
            End If
            If modManagerCommon.garrData(1) <> "" Then
                cmbFlowName.Text = modManagerCommon.garrData(1)
            End If
            If modManagerCommon.garrData(2) <> "" Then
                ' Setting the group text can run the group handler, which clears listSteps. The
                ' generic list is rebuilt so that the saved index can still be applied.
                If listSteps.Items.Count = 0 Then
                    InitSteps()
                End If
                ' The saved step is 1-based, so "3" selects index 2. A value that doesn't parse or
                ' is out of range is ignored, so the status, message and job name below still load.
                Dim savedStep As Integer
                If Integer.TryParse(modManagerCommon.garrData(2), savedStep) AndAlso savedStep >= 1 AndAlso savedStep <= listSteps.Items.Count Then
                    listSteps.SelectedIndex = savedStep - 1
                End If
            End If
            If modManagerCommon.garrData(3) <> "" Then
                cmbStepStatus.Text = modManagerCommon.garrData(3)
            End If
            txtStepMessage.Text = modManagerCommon.garrData(4)
            txtJobName.Text = modManagerCommon.garrData(5)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The required fields are checked in screen order and the method stops at the first one
        ' that is empty. Each field that passes has its error marker cleared, so only one marker
        ' shows at a time. Status and message may be empty.
        If cmbFlowGroup.Text = "" Then
            ErrorProvider1.SetError(cmbFlowGroup, "Flow Group not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(cmbFlowGroup, "")
        If cmbFlowName.Text = "" Then
            ErrorProvider1.SetError(cmbFlowName, "Flow Name not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(cmbFlowName, "")
        If listSteps.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(listSteps, "Tracking Step not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(listSteps, "")
        If txtJobName.Text = "" Then
            ErrorProvider1.SetError(txtJobName, "Job Name not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtJobName, "")
        modManagerCommon.gData = cmbFlowGroup.Text & modEncryption.MASTER_SEP_5
        modManagerCommon.gData = modManagerCommon.gData & cmbFlowName.Text & modEncryption.MASTER_SEP_5
        ' The step is saved 1-based, so list index 2 is stored as "3", matching how Load turns it
        ' back into an index.
        modManagerCommon.gData = modManagerCommon.gData & (listSteps.SelectedIndex + 1).ToString() & modEncryption.MASTER_SEP_5
        modManagerCommon.gData = modManagerCommon.gData & cmbStepStatus.Text & modEncryption.MASTER_SEP_5
        modManagerCommon.gData = modManagerCommon.gData & txtStepMessage.Text & modEncryption.MASTER_SEP_5
        modManagerCommon.gData &= txtJobName.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub InitSteps()
        ' The list is cleared first so that repeated calls, from Load or the Init button, never
        ' add duplicates. The items run from "01.Step-1" to "25.Step-25".
        listSteps.Items.Clear()
        For stepNumber As Integer = 1 To 25
            listSteps.Items.Add(stepNumber.ToString().PadLeft(2, "0"c) & ".Step-" & stepNumber.ToString())
        Next
    End Sub

    Private Sub cmbFlowGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFlowGroup.SelectedIndexChanged
        ' Flows and steps belong to the old group, so both are emptied before the new group's
        ' flows are loaded.
        cmbFlowName.Items.Clear()
        listSteps.Items.Clear()
        If modManagerCommon.OpenWEBDatabase(CType(modDatabaseObjects.gDatabasePresets("WEB"), clsDBpreset), True, False) Then
            ' Single quotes are doubled before the text goes into the SQL literal, so a group
            ' named O'Neil is sent as 'O''Neil'.
            If CType(modDatabaseObjects.gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & Replace(cmbFlowGroup.Text, "'", "''") & "' ORDER BY colName") Then
                For Each row As DataRow In CType(modDatabaseObjects.gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
                    cmbFlowName.Items.Add(row("colName") & "")
                Next
            End If
            modManagerCommon.dbCloseHandle("WEB")
        End If
    End Sub

    Private Sub cmbFlowName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFlowName.SelectedIndexChanged
        If modManagerCommon.OpenWEBDatabase(CType(modDatabaseObjects.gDatabasePresets("WEB"), clsDBpreset), True, False) Then
            If CType(modDatabaseObjects.gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_STEPS WHERE colFlow='" & Replace(cmbFlowName.Text, "'", "''") & "' AND colGroup='" & Replace(cmbFlowGroup.Text, "'", "''") & "' ORDER BY colStep") Then
                ' The list is cleared only when the query succeeds. A failed query leaves the
                ' previous steps in place.
                listSteps.Items.Clear()
                If CType(modDatabaseObjects.gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In CType(modDatabaseObjects.gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
                        ' The step number is padded to two digits and joined to the description,
                        ' so step 3 "Check" shows as "03.Check".
                        Dim stepText As String = CStr(row("colStep").ToString().PadLeft(2, "0"c) & "." & row("colDescription") & "")
                        listSteps.Items.Add(stepText)
                    Next
                Else
                    InitSteps()
                End If
                ' The workflow's tracking step is treated as 1-based and applied only when it is
                ' non-zero and within the list. For example, "4" with ten items selects index 3.
                ' Load restores its own saved step after setting the flow name, so that saved step
                ' wins over this preselection.
                If CDbl(modManagerCommon.gSelectedWorkflow.TrackingStep) <> 0 AndAlso CDbl(modManagerCommon.gSelectedWorkflow.TrackingStep) <= listSteps.Items.Count Then
                    listSteps.SelectedIndex = CInt(CDbl(modManagerCommon.gSelectedWorkflow.TrackingStep) - 1)
                End If
            End If
            modManagerCommon.dbCloseHandle("WEB")
        End If
    End Sub

    Private Sub picFlowGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFlowGroup.MouseDown
        Dim combo As KryptonComboBox = cmbFlowGroup
        ' The combo's selection is saved and restored around Focus, so that giving focus doesn't
        ' change what the user had selected before the popup menu opens.
        Dim selStart As Integer = combo.SelectionStart
        Dim selLength As Integer = combo.SelectionLength
        combo.Focus()
        combo.SelectionStart = selStart
        combo.SelectionLength = selLength
        ' The menu opens at the click point, relative to the picture box that was clicked.
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFlowName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFlowName.MouseDown
        Dim combo As KryptonComboBox = cmbFlowName
        Dim selStart As Integer = combo.SelectionStart
        Dim selLength As Integer = combo.SelectionLength
        combo.Focus()
        combo.SelectionStart = selStart
        combo.SelectionLength = selLength
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picStepStatus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStepStatus.MouseDown
        Dim combo As KryptonComboBox = cmbStepStatus
        Dim selStart As Integer = combo.SelectionStart
        Dim selLength As Integer = combo.SelectionLength
        combo.Focus()
        combo.SelectionStart = selStart
        combo.SelectionLength = selLength
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picJobName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picJobName.MouseDown
        ' Unlike the combo handlers, the text boxes only take focus, and their selection is not
        ' preserved.
        txtJobName.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picStepMessage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStepMessage.MouseDown
        txtStepMessage.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdInitSteps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInitSteps.Click
        ' This replaces any steps loaded for the chosen flow with the 25 generic ones and clears
        ' the current selection.
        InitSteps()
    End Sub
End Class
