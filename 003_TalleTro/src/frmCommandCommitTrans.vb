''' <summary>
''' Dialog for choosing a database preset by name, offering every preset in gDatabasePresets except
''' text and XML ones. On OK the chosen name is handed back in gData and the dialog closes with
''' DialogResult OK.
''' </summary>
Public Class frmCommandCommitTrans

    Private Sub frmCommandCommitTrans_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.cmbHandle.Items.Clear()

            ' Any exception while filling the list is swallowed, so the dialog can open with a
            ' partial or empty list.
            For Each xPreset As clsDBpreset In gDatabasePresets
                If xPreset.dbDriver = DatabaseDriver.dbText Then Continue For
                If xPreset.dbDriver = DatabaseDriver.dbXML Then Continue For
                Me.cmbHandle.Items.Add(xPreset.dbName)
            Next

            ' Sets the text directly, so a value in garrData(0) shows even if it isn't among the
            ' listed presets.
            If garrData(0) <> "" Then Me.cmbHandle.Text = garrData(0)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' An empty choice keeps the dialog open and flags the combo box; a valid one clears that
        ' flag.
        If Me.cmbHandle.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbHandle, "Handle not configured!")
            Return
        Else
            Me.ErrorProvider1.SetError(Me.cmbHandle, "")
            gData = Me.cmbHandle.Text
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown
        Me.cmbHandle.Focus()
        ' The combo box gets focus before the popup opens at the click point.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub frmCommandCommitTrans_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.cmdCancel.Focus()
    End Sub
End Class
