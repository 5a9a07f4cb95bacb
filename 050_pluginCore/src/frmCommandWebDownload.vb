' Edits a web download command's settings in a modal dialog whose values travel in the shared
' gData array, one slot per field from 0 to 6. Load copies the slots into the controls, and OK
' validates the fields and writes them back in the same order for the caller to read after an OK
' result. Each picture handler focuses its text box before opening the shared popup menu.
Imports System.IO
Friend Class frmCommandWebDownload

    ' Set Form Information Variables
    Private Sub frmCommandHttpDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Empty slots leave the designer defaults in place, while output directory, user, password
        ' and filename are copied even when empty.
        If gData(0) <> "" Then
            txtURL.Text = gData(0)
        End If

        txtOutputDir.Text = gData(1)
        If gData(2) <> "" Then
            ' OK stores this flag as "1" or "0", which CBool turns back into True or False.
            chkOverwrite.Checked = CBool(gData(2))
        End If

        txtUsername.Text = gData(3)
        txtPassword.Text = gData(4)
        txtFilename.Text = gData(5)

        If gData(6) <> "" Then
            txtTimeout.Text = gData(6)
        End If

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Checks stop at the first empty required field, so only one error shows and the dialog
        ' stays open.
        If txtURL.Text = "" Then
            ErrorProvider1.SetError(txtURL, "URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtURL, "")
        End If

        If txtOutputDir.Text = "" Then
            ErrorProvider1.SetError(txtOutputDir, "Output directory not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputDir, "")
        End If

        ' ReDim without Preserve replaces the array with seven empty slots, indexes 0 to 6,
        ' matching the slots Load reads.
        ReDim gData(6)
        gData(0) = txtURL.Text
        gData(1) = txtOutputDir.Text
        If chkOverwrite.Checked = True Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        gData(3) = txtUsername.Text
        gData(4) = txtPassword.Text & "_$PW$_"
        gData(5) = txtFilename.Text
        gData(6) = txtTimeout.Text
        ' Setting DialogResult closes the modal form and hands the result to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click

        With FolderBrowserDialog1
            ' Only a non-empty path without "<" or invalid characters is used, and the browser
            ' opens at its parent: for example C:\Data\Out opens at C:\Data.
            If txtOutputDir.Text <> "" And Not txtOutputDir.Text.Contains("<") And txtOutputDir.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtOutputDir.Text)
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOutputDir.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub picURL_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picURL.MouseDown
        txtURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutputDir_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOutputDir.MouseDown
        txtOutputDir.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFilename_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFilename.MouseDown
        txtFilename.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
