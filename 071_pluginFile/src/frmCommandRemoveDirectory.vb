' Edits a remove-directory command's settings through the shared gData array. Load fills the
' controls from its three slots, and OK checks the path, rebuilds gData as the directory plus two
' "1"/"0" flags and closes the dialog with OK. Cancel closes without touching gData.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandRemoveDirectory

    Private Sub frmCommandRemoveDirectory_Load(sender As Object, e As EventArgs) Handles Me.Load

        With Me
            .txtDirectory.Text = gData(0)

            ' An empty slot leaves the checkbox at its designer default. CBool reads the "1"/"0"
            ' strings that cmdOk_Click writes.
            If gData(1) <> "" Then .chkIncludeSubdir.Checked = CBool(gData(1))
            If gData(2) <> "" Then .chkKeepSubdir.Checked = CBool(gData(2))

        End With

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If txtDirectory.Text = "" Then
            ErrorProvider1.SetError(txtDirectory, "Directory not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDirectory, "")
        End If

        ' ReDim without Preserve clears the old contents and leaves exactly indices 0 to 2.
        ReDim gData(2)
        gData(0) = txtDirectory.Text

        If chkIncludeSubdir.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If

        If chkKeepSubdir.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseDir_Click(sender As Object, e As EventArgs) Handles cmdBrowseDir.Click

        With Me.FolderBrowserDialog

            ' Opens the browser at the parent of the typed path, so "C:\Data\Old" starts at
            ' "C:\Data". The invalid-character test runs first because GetDirectoryName can throw
            ' on such paths.
            If txtDirectory.Text <> "" And txtDirectory.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = System.IO.Path.GetDirectoryName(txtDirectory.Text)
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDirectory.Text = .SelectedPath
            End If

        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        txtDirectory.Focus()
        ' The menu opens at the click point, which is given relative to the clicked control.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub frmCommandRemoveDirectory_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtDirectory.Focus()
    End Sub

End Class
