''' <summary>
''' Dialog that picks a database handle: loading fills the combo with each preset's dbName and
''' preselects garrData(0) when it is non-empty; OK refuses empty text, else stores the text in
''' gData and closes with DialogResult.OK.
''' </summary>
Public Class frmCommandrsMoveNext

    Private Sub frmCommandrsMoveNext_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' load handles
            Me.cmbHandle.Items.Clear()

            Dim vPreset As Object
            For Each vPreset In gDatabasePresets
                Me.cmbHandle.Items.Add(vPreset.dbName)
            Next

            ' Indexing garrData(0) throws if the array is empty; the Catch then reports it.
            If garrData(0) <> "" Then
                Me.cmbHandle.Text = garrData(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Empty text keeps the dialog open with an error mark, which is cleared once valid.
        If Me.cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbHandle, "")
        End If

        gData = Me.cmbHandle.Text

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown
        With Me.cmbHandle
            ' The selection is saved before Focus and restored afterwards, so the text selection
            ' survives focusing.
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ' The menu opens at the click point, relative to the clicked control.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub frmCommandrsMoveNext_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.cmdCancel.Focus()
    End Sub
End Class
