' A dialog that edits a source file path, recordset name, table name and flatten flag, exchanged
' with the rest of the program through the shared array gData. Load copies elements 0 to 3 into
' the controls, so gData must hold at least four elements before the form opens. OK checks the two
' required fields, then writes a fresh array back and closes with DialogResult.OK.
Imports System.ComponentModel

Public Class frmCommandWordContentControlList
    Private Sub KryptonLabel1_Paint(sender As Object, e As PaintEventArgs)

    End Sub
    Private Sub picIcon_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Validation stops at the first empty required field. DialogResult stays unset, so the
        ' form stays open with the error icon shown, and a later successful check clears that
        ' icon.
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

        ' String(4) creates five elements, indices 0 to 4. Only 0 to 3 are filled, and index 4
        ' stays Nothing.
        gData = New String(4) {}
        gData(0) = txtSourcefile.Text
        gData(1) = txtRecordSet.Text
        gData(2) = txtTableName.Text
        If chkFlatten.Checked Then
            ' The flag is stored as text. Load turns it back with CBool, where "1" gives True and
            ' "0" gives False.
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub frmCommandWordContentControlList_Load(sender As Object, e As EventArgs) Handles Me.Load

        txtSourcefile.Text = gData(0)
        txtRecordSet.Text = gData(1)
        txtTableName.Text = gData(2)
        ' An empty flag leaves the checkbox at its designer default.
        If gData(3) <> "" Then
            chkFlatten.Checked = CBool(gData(3))
        End If

    End Sub
    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With Me.OpenFileDialog1
            .Filter = "Word files|*.docx|All files|*.*"
            ' The dialog starts from the current path only if that path is non-empty and free of
            ' invalid path characters. Otherwise it starts with no file name.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = System.IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With


    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        ' The matching text box is focused before the popup menu opens at the click point.
        txtSourcefile.Focus()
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

    Private Sub chkIncludeHidden_CheckedChanged(sender As Object, e As EventArgs) Handles chkFlatten.CheckedChanged

    End Sub
End Class
