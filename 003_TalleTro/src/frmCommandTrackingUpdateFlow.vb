''' <summary>
''' Lets the user pick or edit a tracking flow's group, name, status, progress and description, then
''' returns them as one delimited string. Load fills the group list from the WEB database and seeds
''' the five fields from garrData(0) to garrData(4). Choosing a group reloads the matching flow
''' names. OK requires a group and a name, writes the five values in the same order into gData, and
''' closes the dialog. Each picture box beside a field focuses that field and opens the shared
''' ContextPopupMenu.
''' </summary>
Public Class frmCommandTrackingUpdateFlow

    Private Sub frmCommandTrackingUpdateFlow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception is reported to the user; the dialog still opens, possibly with empty
        ' lists.
        Try
            'OPEN WEB DB
            If OpenWEBDatabase(gDatabasePresets.Item("WEB"), True, False) = True Then
                ' The '@System Tracking' group is left out of the query, so it is never offered as
                ' a list item.
                If gDatabase.Item("WEB").Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") = True Then
                    For Each rowGROUP As DataRow In gDatabase.Item("WEB").ReadDataset.Tables(0).Rows
                        Me.cmbFlowGroup.Items.Add(rowGROUP.Item("colName") & "")
                    Next
                End If

                'CLOSE WEB DB
                dbCloseHandle("WEB")
            End If

            ' This reads as (garrData(0) = "") = False, so only non-empty presets replace the
            ' combo text. Setting the group here can select a loaded item and so run
            ' cmbFlowGroup_SelectedIndexChanged, which fills the name list before the name is set
            ' on the next line.
            If garrData(0) = "" = False Then Me.cmbFlowGroup.Text = garrData(0)
            If garrData(1) = "" = False Then Me.cmbFlowName.Text = garrData(1)
            If garrData(2) = "" = False Then Me.cmbFlowStatus.Text = garrData(2)
            Me.txtFlowProgress.Text = garrData(3)
            Me.txtFlowDescription.Text = garrData(4)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' A failed check marks its field through ErrorProvider1 and returns without setting
        ' DialogResult, so the dialog stays open. A passing check clears any earlier mark.
        If Me.cmbFlowGroup.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbFlowGroup, "Flow Group not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbFlowGroup, "")
        End If

        If Me.cmbFlowName.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbFlowName, "Flow Name not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbFlowName, "")
        End If

        ' The order matches the garrData indices read in Load. For group "G", name "N" and the
        ' other three empty, gData becomes G, separator, N, then three more separators, with
        ' nothing after the last one.
        gData = Me.cmbFlowGroup.Text & MASTER_SEP_5
        gData &= Me.cmbFlowName.Text & MASTER_SEP_5
        gData &= Me.cmbFlowStatus.Text & MASTER_SEP_5
        gData &= Me.txtFlowProgress.Text & MASTER_SEP_5
        gData &= Me.txtFlowDescription.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmbFlowGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFlowGroup.SelectedIndexChanged
        ' The list is cleared first so names from an earlier group don't remain. If the database
        ' fails to open, the list stays empty.
        Me.cmbFlowName.Items.Clear()

        'OPEN WEB DB
        If OpenWEBDatabase(gDatabasePresets.Item("WEB"), True, False) = True Then
            ' Single quotes in the group name are doubled so the name stays inside the SQL string
            ' literal.
            If gDatabase.Item("WEB").Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & Replace(Me.cmbFlowGroup.Text, "'", "''") & "' ORDER BY colName") = True Then
                For Each rowFLOWS As DataRow In gDatabase.Item("WEB").ReadDataset.Tables(0).Rows
                    Me.cmbFlowName.Items.Add(rowFLOWS.Item("colName") & "")
                Next
            End If

            'CLOSE WEB DB
            dbCloseHandle("WEB")
        End If
    End Sub

    Private Sub picFlowGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFlowGroup.MouseDown
        ' The selection is saved before Focus and restored after it, so the popup opens with the
        ' field focused and its selected text unchanged.
        Dim selStart As Integer = Me.cmbFlowGroup.SelectionStart
        Dim selLength As Integer = Me.cmbFlowGroup.SelectionLength
        Me.cmbFlowGroup.Focus()
        Me.cmbFlowGroup.SelectionStart = selStart
        Me.cmbFlowGroup.SelectionLength = selLength
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picFlowName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFlowName.MouseDown
        Dim selStart As Integer = Me.cmbFlowName.SelectionStart
        Dim selLength As Integer = Me.cmbFlowName.SelectionLength
        Me.cmbFlowName.Focus()
        Me.cmbFlowName.SelectionStart = selStart
        Me.cmbFlowName.SelectionLength = selLength
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picFlowStatus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFlowStatus.MouseDown
        Dim selStart As Integer = Me.cmbFlowStatus.SelectionStart
        Dim selLength As Integer = Me.cmbFlowStatus.SelectionLength
        Me.cmbFlowStatus.Focus()
        Me.cmbFlowStatus.SelectionStart = selStart
        Me.cmbFlowStatus.SelectionLength = selLength
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picFlowProgress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFlowProgress.MouseDown
        ' Text boxes are only focused here; their selection is not saved or restored.
        Me.txtFlowProgress.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picFlowDescription_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFlowDescription.MouseDown
        Me.txtFlowDescription.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
