Imports System.ComponentModel
Imports System.Data
Imports System.Management
Imports System.Runtime.InteropServices.Marshal
Imports System.ServiceProcess
Imports System.Threading

Imports ActiproSoftware.Win32
Imports ActiproSoftware.SyntaxEditor
Imports ActiproSoftware.Drawing
Imports ActiproSoftware.Text
Imports ActiproSoftware.UI.WinForms.Controls.TabStrip

Imports GemBox.Spreadsheet
Imports GemBox.Spreadsheet.Charts

Imports Microsoft.Reporting.WinForms
Imports Microsoft.Win32

Imports MindFusion.Common
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Diagramming.WinForms.Controls
Imports MindFusion.Diagramming.Export
Imports MindFusion.Drawing
Imports MindFusion.Layouts
Imports MindFusion.Licensing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Controls"
#End Region


#Region "Trackings"
    Private Sub cmdTrackingFlowRemove_Click(sender As Object, e As EventArgs) Handles cmdTrackingFlowRemove.Click
        Try
            If MessageBox.Show("Are you sure you want to remove the selected Tracking Flow?", "Remove Flow", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If modManagerCommon.gRemoteConnected And lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        Dim message As String
                        message = server.TrackingFlowRemove(serverSessionID, cmbTrackingGroups.Text, cmbTrackingGroupFlows.Text, GetWEBinfo(gDatabasePresets.Item("WEB")))
                        If message = "OK" Then
                            cmbTrackingGroupFlows.Items.Remove(cmbTrackingGroupFlows.SelectedItem)

                            gridTrackingGroupSteps.Rows.Clear()
                            cmdTrackingFlowRemove.Enabled = False
                            cmdTrackingFlowEdit.Enabled = False
                            gDocument.SharedChanged()
                        Else
                            MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else RemoteDie()
                    End If
                Else
                    If OpenWEBDatabase(gDatabasePresets.Item("WEB"), True, False) Then
                        gDatabase.Item("WEB").Query("DELETE FROM WEB_STEPS WHERE colGroup='" & DR(cmbTrackingGroups.Text) & "' AND colFlow='" & DR(cmbTrackingGroupFlows.Text) & "'")
                        gDatabase.Item("WEB").Query("DELETE FROM WEB_FLOWS WHERE colGroup='" & DR(cmbTrackingGroups.Text) & "' AND colName='" & DR(cmbTrackingGroupFlows.Text) & "'")
                        gDatabase.Item("WEB").Query("DELETE FROM WEB_TRACKING_CONFIG WHERE colGroup='" & DR(cmbTrackingGroups.Text) & "' AND colFlow='" & DR(cmbTrackingGroupFlows.Text) & "'")
                        dbCloseHandle("WEB")

                        cmbTrackingGroupFlows.Items.Remove(cmbTrackingGroupFlows.SelectedItem)
                        gridTrackingGroupSteps.Rows.Clear()
                        cmdTrackingFlowRemove.Enabled = False
                        cmdTrackingFlowEdit.Enabled = False
                        gDocument.SharedChanged()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub cmdTrackingGroupEdit_Click(sender As Object, e As EventArgs) Handles cmdTrackingGroupEdit.Click
        Try
            If gRemoteConnected And lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim message As String

                    message = server.TrackingGroupInfo(serverSessionID, cmbTrackingGroups.Text, GetWEBinfo(gDatabasePresets.Item("WEB")))
                    Dim fields() As String
                    If message = "" Then Exit Sub
                    Using frmTrackingGroupEdit As New frmTrackingGroupEdit
                        frmTrackingGroupEdit.txtName.Enabled = False
                        fields = Split(message, MASTER_SEP_7, -1, CompareMethod.Text)
                        frmTrackingGroupEdit.txtName.Text = fields(0)
                        frmTrackingGroupEdit.txtDescription.Text = fields(1)

                        If frmTrackingGroupEdit.ShowDialog(Me) = DialogResult.OK Then
                            message = server.TrackingGroupEdit(serverSessionID, cmbTrackingGroups.Text, frmTrackingGroupEdit.txtName.Text, frmTrackingGroupEdit.txtDescription.Text, GetWEBinfo(gDatabasePresets.Item("WEB")))
                            If message <> "OK" Then
                                MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                cmbTrackingGroups.SelectedItem = frmTrackingGroupEdit.txtName.Text
                                gDocument.SharedChanged()
                            End If
                        End If
                    End Using
                Else RemoteDie()
                End If
            Else
                If OpenWEBDatabase(gDatabasePresets.Item("WEB"), True, False) Then
                    Try
                    If gDatabase.Item("WEB").Query("SELECT * FROM WEB_GROUPS WHERE colName='" & DR(cmbTrackingGroups.Text) & "'") Then
                        If gDatabase.Item("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            Using frmTrackingGroupEdit As New frmTrackingGroupEdit
                                frmTrackingGroupEdit.txtName.Enabled = False
                                frmTrackingGroupEdit.txtName.Text = gDatabase.Item("WEB").ReadDataset.Tables(0).Rows(0).Item("colName").ToString
                                frmTrackingGroupEdit.txtDescription.Text = gDatabase.Item("WEB").ReadDataset.Tables(0).Rows(0).Item("colDescription").ToString

                                If frmTrackingGroupEdit.ShowDialog(Me) = DialogResult.OK Then
                                    gDatabase.Item("WEB").Query("UPDATE WEB_GROUPS SET colName='" & DR(frmTrackingGroupEdit.txtName.Text) &
                                    "', colDescription='" & DR(frmTrackingGroupEdit.txtDescription.Text) &
                                    "' WHERE colName='" & DR(cmbTrackingGroups.Text) & "'")

                                    gDatabase.Item("WEB").Query("UPDATE WEB_FLOWS SET colGroup='" & DR(frmTrackingGroupEdit.txtName.Text) &
                                    "' WHERE colGroup='" & DR(cmbTrackingGroups.Text) & "'")

                                    gDatabase.Item("WEB").Query("UPDATE WEB_STEPS SET colGroup='" & DR(frmTrackingGroupEdit.txtName.Text) &
                                    "' WHERE colGroup='" & DR(cmbTrackingGroups.Text) & "'")

                                    cmbTrackingGroups.SelectedItem = frmTrackingGroupEdit.txtName.Text

                                    gDocument.SharedChanged()

                                End If
                            End Using
                        End If
                    End If
                    Finally
                        dbCloseHandle("WEB")
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub cmdTrackingFlowEdit_Click(sender As Object, e As EventArgs) Handles cmdTrackingFlowEdit.Click
        Try
            If gRemoteConnected And lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim message As String

                    message = server.TrackingFlowInfo(serverSessionID, cmbTrackingGroups.Text, cmbTrackingGroupFlows.Text, GetWEBinfo(gDatabasePresets.Item("WEB")))
                    Dim fields() As String
                    If message = "" Then Exit Sub
                    Using frmTrackingFlowEdit As New frmTrackingFlowEdit
                        frmTrackingFlowEdit.txtName.Enabled = False
                        fields = Split(message, MASTER_SEP_7, -1, CompareMethod.Text)
                        frmTrackingFlowEdit.txtName.Text = fields(0)
                        frmTrackingFlowEdit.txtDescription.Text = fields(1)
                        frmTrackingFlowEdit.cmbSteps.Text = fields(2)
                        frmTrackingFlowEdit.chkEnabled.Checked = CBool(fields(3))
                        frmTrackingFlowEdit.chkDeleteJobs.Checked = CBool(fields(4))

                        If frmTrackingFlowEdit.ShowDialog(Me) = DialogResult.OK Then
                            message = server.TrackingFlowEdit(serverSessionID, cmbTrackingGroups.Text, cmbTrackingGroupFlows.Text, frmTrackingFlowEdit.txtName.Text, frmTrackingFlowEdit.txtDescription.Text, Integer.Parse(frmTrackingFlowEdit.cmbSteps.Text), frmTrackingFlowEdit.chkEnabled.Checked, frmTrackingFlowEdit.chkDeleteJobs.Checked, GetWEBinfo(gDatabasePresets.Item("WEB")))
                            If message = "OK" Then
                                lblTrackingFlowSteps.Text = frmTrackingFlowEdit.cmbSteps.Text
                                cmbTrackingGroupFlows.SelectedItem = frmTrackingFlowEdit.txtName.Text

                                If gridTrackingGroupSteps.RowCount < Integer.Parse(lblTrackingFlowSteps.Text) Then
                                    For iStep As Integer = gridTrackingGroupSteps.RowCount + 1 To Integer.Parse(lblTrackingFlowSteps.Text)
                                        Dim newRow As New DataGridViewRow
                                        newRow.CreateCells(gridTrackingGroupSteps)
                                        newRow.Cells(0).Value = iStep.ToString
                                        gridTrackingGroupSteps.Rows.Add(newRow)
                                    Next
                                ElseIf gridTrackingGroupSteps.RowCount > Integer.Parse(lblTrackingFlowSteps.Text) Then
                                    For iStep As Integer = gridTrackingGroupSteps.RowCount To Integer.Parse(lblTrackingFlowSteps.Text) + 1 Step -1
                                        message = server.TrackingStepRemove(serverSessionID, cmbTrackingGroups.Text, cmbTrackingGroupFlows.Text, iStep, GetWEBinfo(gDatabasePresets.Item("WEB")))
                                        If message <> "OK" Then
                                            MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End If
                                        gridTrackingGroupSteps.Rows.RemoveAt(iStep - 1)
                                    Next
                                End If

                                gDocument.SharedChanged()
                            Else
                                MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End If
                    End Using
                Else RemoteDie()
                End If
            Else
                If OpenWEBDatabase(gDatabasePresets.Item("WEB"), True, False) Then
                    Try
                    If gDatabase.Item("WEB").Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & DR(cmbTrackingGroups.Text) & "' AND colName='" & DR(cmbTrackingGroupFlows.Text) & "'") Then
                        If gDatabase.Item("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            Using frmTrackingFlowEdit As New frmTrackingFlowEdit
                                frmTrackingFlowEdit.txtName.Enabled = False
                                frmTrackingFlowEdit.txtName.Text = gDatabase.Item("WEB").ReadDataset.Tables(0).Rows(0).Item("colName").ToString
                                frmTrackingFlowEdit.txtDescription.Text = gDatabase.Item("WEB").ReadDataset.Tables(0).Rows(0).Item("colDescription").ToString
                                frmTrackingFlowEdit.cmbSteps.Text = gDatabase.Item("WEB").ReadDataset.Tables(0).Rows(0).Item("colSteps").ToString
                                frmTrackingFlowEdit.chkEnabled.Checked = CBool(gDatabase.Item("WEB").ReadDataset.Tables(0).Rows(0).Item("colEnabled"))
                                frmTrackingFlowEdit.chkDeleteJobs.Checked = CBool(gDatabase.Item("WEB").ReadDataset.Tables(0).Rows(0).Item("colDeleteJobs"))

                                If frmTrackingFlowEdit.ShowDialog(Me) = DialogResult.OK Then
                                    Dim sql As String
                                    sql = "UPDATE WEB_FLOWS SET colName='" & DR(frmTrackingFlowEdit.txtName.Text) &
                                    "', colDescription='" & DR(frmTrackingFlowEdit.txtDescription.Text) &
                                    "', colSteps='" & DR(frmTrackingFlowEdit.cmbSteps.Text) & "'"
                                    If frmTrackingFlowEdit.chkEnabled.Checked Then sql &= ", colEnabled='1'" Else sql &= ", colEnabled='0'"
                                    If frmTrackingFlowEdit.chkDeleteJobs.Checked Then sql &= ", colDeleteJobs='1'" Else sql &= ", colDeleteJobs='0'"
                                    sql &= " WHERE colName='" & DR(cmbTrackingGroupFlows.Text) & "' AND colGroup='" & DR(cmbTrackingGroups.Text) & "'"
                                    gDatabase.Item("WEB").Query(sql)

                                    lblTrackingFlowSteps.Text = frmTrackingFlowEdit.cmbSteps.Text
                                    cmbTrackingGroupFlows.SelectedItem = frmTrackingFlowEdit.txtName.Text

                                    If gridTrackingGroupSteps.RowCount < Integer.Parse(lblTrackingFlowSteps.Text) Then
                                        For iStep As Integer = gridTrackingGroupSteps.RowCount + 1 To Integer.Parse(lblTrackingFlowSteps.Text)
                                            Dim newRow As New DataGridViewRow
                                            newRow.CreateCells(gridTrackingGroupSteps)
                                            newRow.Cells(0).Value = iStep.ToString
                                            gridTrackingGroupSteps.Rows.Add(newRow)
                                        Next
                                        SaveTrackingSteps()
                                    ElseIf gridTrackingGroupSteps.RowCount > Integer.Parse(lblTrackingFlowSteps.Text) Then
                                        For iStep As Integer = gridTrackingGroupSteps.RowCount To Integer.Parse(lblTrackingFlowSteps.Text) + 1 Step -1
                                            gDatabase.Item("WEB").Query("DELETE FROM WEB_STEPS WHERE colGroup='" & DR(cmbTrackingGroups.Text) & "' AND colFlow='" & DR(cmbTrackingGroupFlows.Text) & "' AND colStep='" & iStep.ToString & "'")
                                            gridTrackingGroupSteps.Rows.RemoveAt(iStep - 1)
                                        Next
                                    End If
                                End If
                            End Using
                        End If
                    End If
                    gDocument.SharedChanged()
                    Finally
                        dbCloseHandle("WEB")
                    End Try

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub gridTrackingGroupSteps_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridTrackingGroupSteps.CellValueChanged
        If gStartup Then SaveTrackingSteps()
    End Sub

    Private Sub txtDaemonDescription_TextChanged(sender As Object, e As EventArgs) Handles txtDaemonDescription.TextChanged
        lblStatusName.Text = txtDaemonDescription.Text
        gDocument.Changed()
    End Sub
#End Region

#Region "Workflow Info"
    Private Sub tsWorkflowExport2PDF_Click_1(sender As Object, e As EventArgs) Handles tsWorkflowExport2PDF.Click
        Try
            Dim pdfExp As PdfExporter
            pdfExp = New PdfExporter
            With SaveFileDialog1
                .Filter = "PDF Files (*.pdf)|*.pdf"
                .FileName = gSelectedWorkflow.Name
                .OverwritePrompt = True
                .Title = "Save Diagram as PDF"
                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    pdfExp.Export(diaWorkflow, .FileName)
                    MessageBox.Show("Diagram exported successfully!", "Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsWorkflowExport2Visio_Click(sender As Object, e As EventArgs) Handles tsWorkflowExport2Visio.Click
        Try
            Dim viExp As VisioExporter
            viExp = New VisioExporter
            viExp.ExportImagesAsGroups = True
            With SaveFileDialog1
                .Filter = "Visio Files (*.vdx)|*.vdx"
                .FileName = gSelectedWorkflow.Name
                .OverwritePrompt = True
                .Title = "Save Diagram as Visio"
                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    viExp.Export(diaWorkflow, .FileName)
                    MessageBox.Show("Diagram exported successfully!", "Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsWorkflowExport2DXF_Click(sender As Object, e As EventArgs) Handles tsWorkflowExport2DXF.Click
        Try
            Dim dxfExp As DxfExporter
            dxfExp = New DxfExporter
            With SaveFileDialog1
                .Filter = "DXF Files (*.dxf)|*.dxf"
                .FileName = gSelectedWorkflow.Name
                .OverwritePrompt = True
                .Title = "Save Diagram as DXF"
                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    dxfExp.Export(diaWorkflow, .FileName)
                    MessageBox.Show("Diagram exported successfully!", "Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsWorkflowExport2SVG_Click(sender As Object, e As EventArgs) Handles tsWorkflowExport2SVG.Click
        Try
            Dim svgExp As SvgExporter
            svgExp = New SvgExporter
            With SaveFileDialog1
                .Filter = "SVG Files (*.svg)|*.svg"
                .FileName = gSelectedWorkflow.Name
                .OverwritePrompt = True
                .Title = "Save Diagram as SVG"
                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    svgExp.Export(diaWorkflow, .FileName)
                    MessageBox.Show("Diagram exported successfully!", "Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Export Diagram", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub rtWorkflowInfo_DocumentTextChanged(sender As Object, e As DocumentModificationEventArgs) Handles rtWorkflowInfo.DocumentTextChanged
        gDocument.Changed()
    End Sub

#End Region

#Region "Logging Tab"
    Private Sub tsLogFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsLogFilter.SelectedIndexChanged
        Try
            gLastLogSize = 0
            If Not bwLogging.IsBusy Then
                tmrLogRefresh.Enabled = False
                bwLogging.RunWorkerAsync()
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Options"
    Private Sub mnuOptionsManageAccounts_Click(sender As Object, e As EventArgs) Handles mnuOptionsManageAccounts.Click
        Try

            Using frmAccounts As New frmAccounts
                frmAccounts.ShowDialog(Me)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuOptionsSetAdminPassword_Click(sender As Object, e As EventArgs) Handles mnuOptionsSetAdminPassword.Click
        Try
            If MessageBox.Show("Are you sure you want to change the Admin password?", "Change Password", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                'Read the current admin password
                Dim lPassword As String = ""
                If gRemoteConnected And lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        lPassword = server.GetAdminPassword(serverSessionID)
                    Else
                        modManagerCommon.RemoteDie()
                    End If
                Else
                    Dim registryKey As RegistryKey
                    Dim tempPassword As Object = Nothing
                    Try
                        registryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", False)
                        tempPassword = registryKey.GetValue("AdminPassword")
                        registryKey.Close()
                    Catch ex As Exception
                    End Try
                    If tempPassword IsNot Nothing Then
                        lPassword = tempPassword.ToString
                    End If
                End If

                If lPassword <> "" Then
                    'Login as Admin to continue
                    Using frmLogin As New frmLogin
                        frmLogin.txtUsername.Text = "Admin"
                        frmLogin.txtUsername.Enabled = False
                        frmLogin.chkAdminLogon.Checked = True
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            frmLogin.bRemoteControl = True
                            frmLogin.strRemoteServer = lRemoteServer
                        End If
                        If frmLogin.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                            MessageBox.Show("Access denied!", "Login Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End Using
                End If

                Using frmChangePassword As New frmChangePassword
                    If frmChangePassword.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        'Save the new password
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            If Not server.SetAdminPassword(serverSessionID, frmChangePassword.Password) Then
                                MessageBox.Show("Could not change Admin password on " & lRemoteServer & "!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                MessageBox.Show("Admin password has been changed on " & lRemoteServer & "!", "Admin Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Else
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AdminPassword", EncryptString128Bit(frmChangePassword.Password, "AdminPassword" & GetMachineID))
                            MessageBox.Show("Admin password has been changed!", "Admin Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        MessageBox.Show("Admin password has not been changed!", "Admin Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Other"
    Private Sub tmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        iTimeout += 1
    End Sub
#End Region

End Class
