' A dialog that edits five web upload settings, exchanged through the shared gData array in this
' order: source file, URL, username, password, timeout. Loading copies gData into the text boxes.
' OK checks the two required fields, rebuilds gData from the boxes and closes with OK. Cancel
' closes without touching gData. Each picture beside a field focuses that field and opens the
' shared context menu.
Imports System.IO

Friend Class frmCommandWebUpload

    Private Sub frmCommandHttpUpload_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' gData needs at least five elements here, or indexing slot 4 throws.
        txtSourceFile.Text = gData(0)

        ' An empty URL or timeout slot keeps the text box's existing value instead of blanking it.
        If gData(1) <> "" Then txtURL.Text = gData(1)

        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)

        If gData(4) <> "" Then txtTimeout.Text = gData(4)

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        '\\ Major Error Checking
        If txtSourceFile.Text = "" Then
            ' The checks stop at the first empty field, so a missing URL is flagged only once a
            ' source file is set.
            ErrorProvider1.SetError(txtSourceFile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourceFile, "")
        End If

        '\\ Major Error Checking
        If txtURL.Text = "" Then
            ErrorProvider1.SetError(txtURL, "Destination URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtURL, "")
        End If

        ' New String(4) gives indices 0 to 4, five slots, matching the layout read on load.
        gData = New String(4) {}


        gData(0) = txtSourceFile.Text
        gData(1) = txtURL.Text
        gData(2) = txtUsername.Text
        gData(3) = txtPassword.Text
        gData(4) = txtTimeout.Text

        ' Setting DialogResult closes a modal form, and gData is already filled when the caller
        ' resumes.
        DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click

        With OpenFileDialog1

            ' The current text seeds the dialog only when non-empty, free of "<" and of invalid
            ' path characters, because Path.GetDirectoryName and Path.GetFileName can throw on
            ' such text.
            If txtSourceFile.Text <> "" And txtSourceFile.Text.Contains("<") = False And txtSourceFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourceFile.Text)
                .FileName = Path.GetFileName(txtSourceFile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourceFile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picSourceFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picSourceFile.MouseDown
        txtSourceFile.Focus()
        ' e.Location is relative to the clicked picture, passed as sender, so the menu opens under
        ' the mouse.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picURL.MouseDown
        txtURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
