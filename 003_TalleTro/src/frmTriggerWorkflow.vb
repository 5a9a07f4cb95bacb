''' <summary>
''' Dialog for picking one of the workflows in gWorkflows plus a commands-only flag, exchanged with
''' the caller through setupData as "name" MASTER_SEP_5 "1"/"0". A caller may preset setupData to
''' preselect both; OK rebuilds it from the controls.
''' </summary>
Public Class frmTriggerWorkflow
    Public setupData As String = ""

    Private Sub frmTriggerWorkflow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbWorkflows.Items.Clear()
        For Each obj As clsWorkflow In gWorkflows
            cmbWorkflows.Items.Add(obj.Name)
        Next
        If setupData <> "" Then
            Dim s() As String = Split(setupData, MASTER_SEP_5, -1, CompareMethod.Text)
            ' Field 0 is selected only if that workflow still exists; field 1 is the flag written
            ' by cmdOk_Click.
            If s(0) <> "" Then
                If cmbWorkflows.Items.Contains(s(0)) Then cmbWorkflows.Text = s(0)
            End If
            If s(1) <> "" Then chkCommandsOnly.Checked = s(1)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If cmbWorkflows.SelectedItem Is Nothing Then
            MessageBox.Show("No workflow selected!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Cleared first so the preset value is replaced, not appended to.
        setupData = ""
        setupData &= cmbWorkflows.Text & MASTER_SEP_5
        If chkCommandsOnly.Checked Then
            setupData &= "1"
        Else
            setupData &= "0"
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
