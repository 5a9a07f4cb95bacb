Imports ComponentFactory.Krypton.Toolkit

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub gridVariables_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles gridVariables.CellValidated
        Try
            If gStartup = True Then
                If e.ColumnIndex = 0 Then
                    If Not IsDBNull(Me.gridVariables.Rows(e.RowIndex).Cells(0).Value) Then
                        If (CStr(Me.gridVariables.Rows(e.RowIndex).Cells(0).Value) & "").ToString <> Me.rowVariableSave Then
                            If Me.rowVariableSave <> "" Then
                                If IsLocalUserVar(Me.rowVariableSave) = True Then
                                    gVariables.Remove(Me.rowVariableSave)
                                End If
                            End If

                            UpdateVariables(Me.rowVariableSave, (CStr(Me.gridVariables.Rows(e.RowIndex).Cells(0).Value) & "").ToString, UserDefType.optLocal)
                        End If
                    Else
                        Me.gridVariables.CancelEdit()
                    End If
                End If

                CheckSaveUserDefinedVariables(UserDefType.optLocal)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub gridVariables_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridVariables.CellValueChanged
        If gStartup = True Then gDocument.Changed()
    End Sub

    Private Sub mnuWorkflowRename_Click(sender As Object, e As EventArgs) Handles mnuWorkflowRename.Click
        Try
            Using frm As New frmRenameCommand
                frm.lNode = Me.diaWorkflow.Selection.Items(0)
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdTrackingGroupAdd_Click(sender As Object, e As EventArgs) Handles cmdTrackingGroupAdd.Click
        Try
            Using frm As New frmTrackingGroupEdit
                If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    If frm.txtName.Text <> "" Then
                        If Me.cmbTrackingGroups.Items.Contains(frm.txtName.Text) = True Then
                            MessageBox.Show("Group [" & frm.txtName.Text & "] already exists!", "Group Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                                If RemoteAlive() Then
                                    Dim lResponse As String

                                    lResponse = Me.server.TrackingGroupAdd(Me.serverSessionID, frm.txtName.Text, frm.txtDescription.Text, GetWEBinfo(gDatabasePresets("WEB")))
                                    If lResponse = "OK" Then
                                        Me.cmbTrackingGroups.Items.Add(frm.txtName.Text)

                                        Me.cmbTrackingGroups.Text = frm.txtName.Text
                                    Else
                                        MessageBox.Show(lResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End If
                                Else
                                    RemoteDie()
                                End If
                            Else
                                If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                                    If gDatabase("WEB").Query("INSERT INTO WEB_GROUPS (colName,colDescription) VALUES ('" & DR(frm.txtName.Text) & "','" & DR(frm.txtDescription.Text) & "')") Then
                                        Me.cmbTrackingGroups.Items.Add(frm.txtName.Text)

                                        Me.cmbTrackingGroups.Text = frm.txtName.Text
                                    End If

                                    dbCloseHandle("WEB")
                                End If
                            End If
                        End If
                    End If
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbTrackingGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTrackingGroups.SelectedIndexChanged
        Try
            Dim lChanged As Boolean

            lChanged = gDocument.isChanged()

            Me.cmdTrackingGroupRemove.Enabled = True
            Me.cmdTrackingGroupEdit.Enabled = True

            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Me.cmbTrackingGroupFlows.Items.Clear()
                    Me.panelTrackingFlows.Enabled = True

                    For Each sValue As String In Me.server.TrackingLoadFlows(Me.serverSessionID, Me.cmbTrackingGroups.Text, GetWEBinfo(gDatabasePresets("WEB")))
                        Me.cmbTrackingGroupFlows.Items.Add(sValue)
                    Next

                    If Me.cmbTrackingGroupFlows.Items.Count > 0 Then
                        Me.cmbTrackingGroupFlows.SelectedItem = Me.cmbTrackingGroupFlows.Items(0)
                    End If
                Else
                    RemoteDie()
                End If
            Else
                If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                    If gDatabase("WEB").Query("SELECT colDescription FROM WEB_GROUPS WHERE colName='" & DR(Me.cmbTrackingGroups.Text) & "'") Then
                        If gDatabase("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            Me.cmbTrackingGroupFlows.Items.Clear()
                            Me.panelTrackingFlows.Enabled = True

                            If gDatabase("WEB").Query("SELECT colName FROM WEB_FLOWS WHERE colGroup='" & DR(Me.cmbTrackingGroups.Text) & "' ORDER BY colName") Then
                                For Each sRow As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                                    Me.cmbTrackingGroupFlows.Items.Add((sRow("colName").ToString & ""))
                                Next

                                If Me.cmbTrackingGroupFlows.Items.Count > 0 Then
                                    Me.cmbTrackingGroupFlows.SelectedItem = Me.cmbTrackingGroupFlows.Items(0)
                                End If
                            End If
                        End If
                    End If

                    dbCloseHandle("WEB")
                End If
            End If

            If lChanged = False Then
                gDocument.Reset()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadTrackingData()
        Try
            Me.cmdTrackingGroupRemove.Enabled = False
            Me.cmdTrackingGroupEdit.Enabled = False
            Me.cmdTrackingFlowRemove.Enabled = False
            Me.cmdTrackingFlowEdit.Enabled = False
            Me.cmbTrackingGroups.Items.Clear()
            Me.cmbTrackingGroupFlows.Items.Clear()
            Me.gridTrackingGroupSteps.Rows.Clear()
            Me.panelTrackingFlows.Enabled = False
            Me.panelTrackingSteps.Enabled = False
            Me.panelTrackingGroups.Enabled = False
            Me.lblTrackingAlert.Visible = False

            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    For Each sValue As String In Me.server.TrackingLoadGroups(Me.serverSessionID, GetWEBinfo(gDatabasePresets("WEB")))
                        Me.cmbTrackingGroups.Items.Add(sValue)
                    Next

                    Me.panelTrackingGroups.Enabled = True
                Else
                    RemoteDie()
                End If
            Else
                If OpenWEBDatabase(gDatabasePresets("WEB"), True, True) Then
                    If gDatabase("WEB").Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") Then
                        For Each sRow As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                            Me.cmbTrackingGroups.Items.Add((sRow("colName").ToString & ""))
                        Next
                    End If

                    dbCloseHandle("WEB")

                    Me.panelTrackingGroups.Enabled = True
                Else
                    Me.lblTrackingAlert.Visible = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdTrackingFlowAdd_Click(sender As Object, e As EventArgs) Handles cmdTrackingFlowAdd.Click
        Try
            Using frm As New frmTrackingFlowEdit
                If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    If frm.txtName.Text <> "" Then
                        If Me.cmbTrackingGroupFlows.Items.Contains(frm.txtName.Text) = True Then
                            MessageBox.Show("Flow [" & frm.txtName.Text & "] already exists!", "Flow Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                                If RemoteAlive() Then
                                    Dim lResponse As String

                                    lResponse = Me.server.TrackingFlowAdd(Me.serverSessionID, Me.cmbTrackingGroups.Text, frm.txtName.Text, frm.txtDescription.Text, Integer.Parse(frm.cmbSteps.Text), frm.chkEnabled.Checked, frm.chkDeleteJobs.Checked, GetWEBinfo(gDatabasePresets("WEB")))
                                    If lResponse = "OK" Then
                                        Me.cmbTrackingGroupFlows.Items.Add(frm.txtName.Text)

                                        Me.cmbTrackingGroupFlows.Text = frm.txtName.Text
                                        Me.lblTrackingFlowSteps.Text = frm.cmbSteps.Text
                                    Else
                                        MessageBox.Show(lResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End If
                                Else
                                    RemoteDie()
                                End If
                            Else
                                If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                                    Dim lQuery As String

                                    lQuery = "INSERT INTO WEB_FLOWS (colEnabled,colDeleteJobs,colName,colDescription,colGroup,colSteps,colStatus,colQueueProgress) VALUES ("

                                    If frm.chkEnabled.Checked Then
                                        lQuery = lQuery & "'1',"
                                    Else
                                        lQuery = lQuery & "'0',"
                                    End If

                                    If frm.chkDeleteJobs.Checked Then
                                        lQuery = lQuery & "'1',"
                                    Else
                                        lQuery = lQuery & "'0',"
                                    End If

                                    lQuery = lQuery & "'" & DR(frm.txtName.Text) & "','" & DR(frm.txtDescription.Text) & "','" & DR(Me.cmbTrackingGroups.Text) & "','" & DR(frm.cmbSteps.Text) & "','DONE',0)"

                                    If gDatabase("WEB").Query(lQuery) Then
                                        Me.cmbTrackingGroupFlows.Items.Add(frm.txtName.Text)

                                        Me.cmbTrackingGroupFlows.Text = frm.txtName.Text
                                        Me.lblTrackingFlowSteps.Text = frm.cmbSteps.Text
                                    End If

                                    dbCloseHandle("WEB")
                                End If
                            End If
                        End If
                    End If

                    gDocument.SharedChanged()
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbTrackingGroupFlows_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTrackingGroupFlows.SelectedIndexChanged
        Try
            Dim lChanged As Boolean

            lChanged = gDocument.isChanged

            Me.cmdTrackingFlowRemove.Enabled = True
            Me.cmdTrackingFlowEdit.Enabled = True

            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim sResponse As String

                    sResponse = Me.server.TrackingLoadSteps(Me.serverSessionID, Me.cmbTrackingGroups.Text, Me.cmbTrackingGroupFlows.Text, GetWEBinfo(gDatabasePresets("WEB")))
                    If sResponse.Contains(MASTER_SEP_7) Then
                        Me.lblTrackingFlowSteps.Text = Split(sResponse, MASTER_SEP_7, -1, CompareMethod.Text)(0)

                        Me.panelTrackingSteps.Enabled = True

                        Me.gridTrackingGroupSteps.Rows.Clear()

                        If sResponse.Contains(MASTER_SEP_4) Then
                            For Each sStep As String In Split(Split(sResponse, MASTER_SEP_7, -1, CompareMethod.Text)(1), MASTER_SEP_4, -1, CompareMethod.Text)
                                If sStep <> "" Then
                                    Dim lRow As New DataGridViewRow

                                    lRow.CreateCells(Me.gridTrackingGroupSteps)
                                    lRow.Cells(0).Value = Split(sStep, MASTER_SEP_B, -1, CompareMethod.Text)(0)
                                    lRow.Cells(1).Value = Split(sStep, MASTER_SEP_B, -1, CompareMethod.Text)(1)
                                    Me.gridTrackingGroupSteps.Rows.Add(lRow)
                                End If
                            Next
                        Else
                            For Step1 As Integer = 1 To Integer.Parse(Me.lblTrackingFlowSteps.Text)
                                Dim lRow As New DataGridViewRow

                                lRow.CreateCells(Me.gridTrackingGroupSteps)
                                lRow.Cells(0).Value = Step1.ToString
                                Me.gridTrackingGroupSteps.Rows.Add(lRow)
                            Next
                        End If
                    Else
                        MessageBox.Show(sResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                    gDocument.SharedChanged()
                Else
                    RemoteDie()
                End If
            Else
                If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                    If gDatabase("WEB").Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & DR(Me.cmbTrackingGroups.Text) & "' AND colName='" & DR(Me.cmbTrackingGroupFlows.Text) & "'") Then
                        If gDatabase("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            Me.lblTrackingFlowSteps.Text = gDatabase("WEB").ReadDataset.Tables(0).Rows(0)("colSteps").ToString

                            Me.panelTrackingSteps.Enabled = True

                            Me.gridTrackingGroupSteps.Rows.Clear()

                            If gDatabase("WEB").Query("SELECT * FROM WEB_STEPS WHERE colGroup='" & DR(Me.cmbTrackingGroups.Text) & "' AND colFlow='" & DR(Me.cmbTrackingGroupFlows.Text) & "' ORDER BY colStep") Then
                                If gDatabase("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                                    For Each sRow As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                                        Dim lRow As New DataGridViewRow

                                        lRow.CreateCells(Me.gridTrackingGroupSteps)
                                        lRow.Cells(0).Value = sRow("colStep").ToString
                                        lRow.Cells(1).Value = (sRow("colDescription").ToString & "")
                                        Me.gridTrackingGroupSteps.Rows.Add(lRow)
                                    Next
                                Else
                                    For Step1 As Integer = 1 To Integer.Parse(Me.lblTrackingFlowSteps.Text)
                                        Dim lRow As New DataGridViewRow

                                        lRow.CreateCells(Me.gridTrackingGroupSteps)
                                        lRow.Cells(0).Value = Step1.ToString
                                        Me.gridTrackingGroupSteps.Rows.Add(lRow)
                                    Next
                                End If
                            End If
                        End If
                    End If

                    gDocument.SharedChanged()

                    dbCloseHandle("WEB")
                End If
            End If

            If lChanged = False Then
                gDocument.Reset()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SaveTrackingSteps()
        Try
            MainCursorBusy()

            frmMessage.lbMessage.Text = "Please wait....."
            frmMessage.Show()
            frmMessage.Refresh()

            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim sResponse As String

                    sResponse = ""

                    For Each row As DataGridViewRow In Me.gridTrackingGroupSteps.Rows
                        sResponse = sResponse & (CStr(row.Cells(0).Value) & "").ToString & MASTER_SEP_7 & (CStr(row.Cells(1).Value) & "").ToString & MASTER_SEP_4
                    Next

                    sResponse = Me.server.TrackingSaveSteps(Me.serverSessionID, Me.cmbTrackingGroups.Text, Me.cmbTrackingGroupFlows.Text, sResponse, GetWEBinfo(gDatabasePresets("WEB")))
                    If sResponse <> "OK" Then
                        MessageBox.Show(sResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        gDocument.SharedChanged()
                    End If
                Else
                    RemoteDie()
                End If
            Else
                If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                    Try
                    For Each row As DataGridViewRow In Me.gridTrackingGroupSteps.Rows
                        Dim sDescription As String

                        sDescription = ""
                        If row.Cells(1).Value IsNot Nothing Then
                            sDescription = (CStr(row.Cells(1).Value) & "").ToString
                        End If

                        gDatabase("WEB").Query("SELECT * FROM WEB_STEPS WHERE colGroup='" & DR(Me.cmbTrackingGroups.Text) & "' AND colFlow='" & DR(Me.cmbTrackingGroupFlows.Text) & "' AND colStep='" & DR(row.Cells(0).Value.ToString) & "'")
                        If gDatabase("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            gDatabase("WEB").Query("UPDATE WEB_STEPS SET colDescription='" & DR(sDescription) & "' WHERE colFlow='" & DR(Me.cmbTrackingGroupFlows.Text) & "' AND colStep='" & DR(row.Cells(0).Value.ToString) & "' AND colGroup='" & DR(Me.cmbTrackingGroups.Text) & "'")
                            gDatabase("WEB").Query("UPDATE WEB_TRACKING_CONFIG SET colStepDescription='" & DR(sDescription) & "' WHERE colFlow='" & DR(Me.cmbTrackingGroupFlows.Text) & "' AND colStep='" & DR(row.Cells(0).Value.ToString) & "' AND colGroup='" & DR(Me.cmbTrackingGroups.Text) & "'")
                        Else
                            gDatabase("WEB").Query("INSERT INTO WEB_STEPS (colGroup,colFlow,colStep,colDescription,colDaemonStatus,colQueueProgress,colBusy,colServer,colWorkflow,colStatus,colDaemon) VALUES ('" & DR(Me.cmbTrackingGroups.Text) & "','" & DR(Me.cmbTrackingGroupFlows.Text) & "','" & DR(row.Cells(0).Value.ToString) & "','" & DR(sDescription) & "','0','0','0','" & Windows.Forms.SystemInformation.ComputerName.ToUpper & "','','STOPPED','0')")
                        End If
                    Next

                    gDocument.SharedChanged()

                    Finally
                    dbCloseHandle("WEB")
                    End Try
                End If
            End If

            MessageHide(True)
            MainCursorDefault()
        Catch ex As Exception
            MessageHide(True)
            MainCursorDefault()
            MessageBox.Show(ex.Message, "Save Tracking Steps", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdTrackingGroupRemove_Click(sender As Object, e As EventArgs) Handles cmdTrackingGroupRemove.Click
        Try
            If MessageBox.Show("Are you sure you want to remove the selected Tracking Group?", "Remove Group", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        Dim lResponse As String

                        lResponse = Me.server.TrackingGroupRemove(Me.serverSessionID, Me.cmbTrackingGroups.Text, GetWEBinfo(gDatabasePresets("WEB")))
                        If lResponse = "OK" Then
                            LoadTrackingData()

                            gDocument.SharedChanged()
                        Else
                            MessageBox.Show(lResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        RemoteDie()
                    End If
                Else
                    If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                        gDatabase("WEB").Query("DELETE FROM WEB_STEPS WHERE colGroup='" & DR(Me.cmbTrackingGroups.Text) & "'")
                        gDatabase("WEB").Query("DELETE FROM WEB_FLOWS WHERE colGroup='" & DR(Me.cmbTrackingGroups.Text) & "'")
                        gDatabase("WEB").Query("DELETE FROM WEB_GROUPS WHERE colName='" & DR(Me.cmbTrackingGroups.Text) & "'")

                        dbCloseHandle("WEB")

                        gDocument.SharedChanged()

                        LoadTrackingData()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
