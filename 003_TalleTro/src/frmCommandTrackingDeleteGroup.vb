Public Class frmCommandTrackingDeleteGroup

    Private Sub frmCommandTrackingDeleteGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'POPULATE FLOWS
            If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                If gDatabase("WEB").Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") Then
                    For Each xrDR As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                        cmbFlowGroup.Items.Add(xrDR("colName") & "")
                    Next
                End If
                ' The handle is closed whether or not the query succeeded.
                dbCloseHandle("WEB")
            End If

            If garrData(0) <> "" Then
                ' Setting Text can show a name that is not in the loaded list.
                cmbFlowGroup.Text = garrData(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If cmbFlowGroup.Text = "" Then
            ErrorProvider1.SetError(cmbFlowGroup, "Flow Group not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbFlowGroup, "")
        End If

        gData = cmbFlowGroup.Text
        ' gData is set before DialogResult closes the modal form, so the caller can read it.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub


    Private Sub picFlowGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picFlowGroup.MouseDown
        With cmbFlowGroup
            ' The selection is saved before Focus and restored after it, so the text selection
            ' stays as it was before the menu opens.
            Dim xRS As Integer = .SelectionStart
            Dim xRL As Integer = .SelectionLength
            .Focus()
            .SelectionStart = xRS
            .SelectionLength = xRL
        End With
        Dim xiMenu As ContextMenuStrip = ContextPopupMenu(Me)
        xiMenu.Show(CType(sender, Control), e.Location)
    End Sub


End Class
