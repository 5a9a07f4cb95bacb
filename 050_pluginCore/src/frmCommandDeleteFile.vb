' Edits the settings of a delete-file command through the shared gData array: element 0 is the
' file path, and elements 1 and 2 are the empty and recycle flags, stored as "1" or "0". Load
' copies these values into the controls, and OK writes them back before closing with an OK result.
Imports System.IO

Friend Class frmCommandDeleteFile

#Region "Form Events"
    Private Sub frmCommandDeleteFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Source
        txtSourcefile.Text = gData(0)
        ' An empty entry leaves the checkbox at its designer default.
        If gData(1) <> "" Then chkEmpty.Checked = gData(1)
        If gData(2) <> "" Then chkRecycle.Checked = gData(2)
    End Sub
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' A blank path blocks closing, and the error icon stays until a later OK finds text.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
            ' ReDim without Preserve replaces gData with a new three-element array, so entries
            ' from a previous command are dropped.
            ReDim gData(2)
            gData(0) = txtSourcefile.Text

            If chkEmpty.Checked Then
                gData(1) = "1"
            Else
                gData(1) = "0"
            End If
            If chkRecycle.Checked Then
                gData(2) = "1"
            Else
                gData(2) = "0"
            End If

            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, PictureBox), e.Location)
    End Sub
    Private Sub cmdBrowseDir_Click(sender As Object, e As EventArgs) Handles cmdBrowseDir.Click
        With OpenFileDialog
            ' The dialog is prefilled only when the text is non-empty, has no "<" and has no
            ' invalid path characters.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.Contains("<") = False And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub
    Private Sub frmCommandDeleteFile_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtSourcefile.Focus()
    End Sub
#End Region
End Class
