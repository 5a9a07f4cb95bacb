' A dialog that edits three settings held in the shared gData array: a source PDF path, a record
' set name and a table name. Load copies gData(0) to gData(2) into the text boxes, so gData must
' already hold at least three elements when the form opens. OK checks the fields, writes them back
' into gData and closes with OK. Cancel closes without touching gData.
Imports System.IO
Public Class frmCommandPDFAcroFormList

    Private Sub frmCommandPDFAcroFormList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '-- Import settings
        '
        txtSourcefile.Text = gData(0)
        txtRecordSet.Text = gData(1)
        txtTableName.Text = gData(2)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Checks stop at the first empty required field, and an error mark is cleared once its
        ' field is filled; the table name may be left empty.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtRecordSet.Text = "" Then
            ErrorProvider1.SetError(txtRecordSet, "Recordet name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRecordSet, "")
        End If

        ' ReDim without Preserve drops the old contents, but all three elements are reassigned
        ' just below.
        ReDim gData(2)
        '
        gData(0) = txtSourcefile.Text
        gData(1) = txtRecordSet.Text
        gData(2) = txtTableName.Text

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' The dialog starts from the current path only if that path is non-empty and free of
            ' invalid path characters, because GetDirectoryName and GetFileName throw on such
            ' characters.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        txtSourcefile.Focus()
        ' Each picture box opens the same context menu at the click point; the handlers differ
        ' only in which text box gets focus first.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRecordSet_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecordSet.MouseDown

        txtRecordSet.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTableName_MouseDown(sender As Object, e As MouseEventArgs) Handles picTableName.MouseDown

        txtTableName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
