''' <summary>
''' Edits an upload command's eleven string fields, held in the shared gData array. Load copies the
''' array into the controls, and OK writes them back in the same index order before closing with
''' DialogResult.OK. Cancel leaves gData untouched. Checkboxes are stored as "1"/"0", and an empty
''' entry keeps the control's designer default. Each small picture beside a field focuses that field
''' and opens the form's shared context popup menu at the click point.
''' </summary>
Friend Class frmCommandISSUU_upload
    Private Sub frmCommandISSUU_upload_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cmbAccess.Text = "public"

        '   Fill textboxes with command data

        txtPublication.Text = gData(0)
        txtURL.Text = gData(1)
        txtAPIkey.Text = gData(2)
        txtSecretKey.Text = gData(3)
        txtTitle.Text = gData(4)
        txtDescription.Text = gData(5)
        ' VB's string-to-Boolean conversion turns "1" into True and "0" into False, matching what
        ' cmdOk writes.
        If gData(6) <> "" Then chkCommentsAllowed.Checked = gData(6) '      Booleans allow to keep defaults values
        If gData(7) <> "" Then chkDownloadable.Checked = gData(7)
        If gData(8) <> "" Then chkRatingsAllowed.Checked = gData(8)
        If gData(9) <> "" Then cmbAccess.Text = gData(9)
        If gData(10) <> "" Then txtTimeout.Text = gData(10)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        '   Fill command data with textboxes content

        ReDim gData(10)

        ' The ReDim above discards the old contents and gives 11 slots, 0 to 10, one per index
        ' that Load reads.
        gData(0) = txtPublication.Text
        gData(1) = txtURL.Text
        gData(2) = txtAPIkey.Text
        ' The literal "_$PW$_" is appended after the typed secret key.
        gData(3) = txtSecretKey.Text & "_$PW$_"
        gData(4) = txtTitle.Text
        gData(5) = txtDescription.Text
        ' Stored as "1" or "0", so Load's conversion restores the same checked state.
        If chkCommentsAllowed.Checked Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        If chkDownloadable.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        If chkRatingsAllowed.Checked Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        gData(9) = cmbAccess.Text
        gData(10) = txtTimeout.Text

        DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdBrowsePublication_Click(sender As Object, e As EventArgs) Handles cmdBrowsePublication.Click

        With OpenFileDialog1

            .Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"

            ' The path is split only when it is non-empty and has no invalid path characters,
            ' since GetDirectoryName rejects such characters.
            If txtPublication.Text <> "" And txtPublication.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtPublication.Text)
                .FileName = IO.Path.GetFileName(txtPublication.Text)
            End If

            ' Only OK replaces the text, so cancelling keeps the previous path.
            If .ShowDialog() = DialogResult.OK Then
                txtPublication.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picAPIkey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAPIkey.MouseDown

        ' Focus moves to the matching textbox before the menu opens at the click point, which is
        ' relative to the picture.
        txtAPIkey.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picDescription_MouseDown(sender As Object, e As MouseEventArgs) Handles picDescription.MouseDown

        txtDescription.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPublication_MouseDown(sender As Object, e As MouseEventArgs) Handles picPublication.MouseDown

        txtPublication.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown

        txtSecretKey.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTitle_MouseDown(sender As Object, e As MouseEventArgs) Handles picTitle.MouseDown

        txtTitle.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picURL.MouseDown

        txtURL.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown

        ' Same pattern as the other pictures, applied to the timeout textbox.
        txtTimeout.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
