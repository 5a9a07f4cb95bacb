' Lets the user choose a database preset, a column name and an output file path, prefilled from
' the shared garrData array and returned as one separator-joined string in gData when OK is
' pressed.
#Region "Imports"

Imports System.IO

#End Region

Public Class frmCommandWriteBlob2File

#Region "Form Events"

    Private Sub frmCommandWriteBlob2File_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any error while loading, such as garrData holding fewer than three entries, is caught
        ' and ignored, leaving whatever was filled so far.
        Try

            'Fill combos
            cmbInputHandle.Items.Clear()
            For Each dbPreset In gDatabasePresets
                cmbInputHandle.Items.Add(dbPreset.dbName)
            Next

            'Get incoming data
            If garrData(0) <> "" Then cmbInputHandle.Text = garrData(0)
            txtColumnName.Text = garrData(1)
            txtOutputFile.Text = garrData(2)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        'Send back data
        gData = cmbInputHandle.Text & MASTER_SEP_5

        gData &= txtColumnName.Text & MASTER_SEP_5

        gData &= txtOutputFile.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub picColumnName_MouseDown(sender As Object, e As MouseEventArgs) Handles picColumnName.MouseDown
        txtColumnName.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picOutputFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputFile.MouseDown
        txtOutputFile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picInputHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picInputHandle.MouseDown
        With cmbInputHandle
            ' The selection is saved before Focus and restored after it, so the user's selected
            ' text in the combo survives when the popup menu opens.
            Dim currentSelectionStart As Integer = .SelectionStart
            Dim currentSelectionLenght As Integer = .SelectionLength
            .Focus()
            .SelectionStart = currentSelectionStart
            .SelectionLength = currentSelectionLenght
        End With
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseOutputFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutputFile.Click

        With SaveFileDialog1
            ' The dialog is prefilled only from a non-empty path with no invalid path characters,
            ' because the Path methods below can throw on such characters.
            If txtOutputFile.Text <> "" And txtOutputFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputFile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputFile.Text)
            Else
                .FileName = ""
            End If

            .Filter = "All files (*.*)|*.*"
            ' Cancelling the dialog leaves the text box unchanged.
            If .ShowDialog() = DialogResult.OK Then
                txtOutputFile.Text = .FileName
            End If
        End With

    End Sub


#End Region

End Class
