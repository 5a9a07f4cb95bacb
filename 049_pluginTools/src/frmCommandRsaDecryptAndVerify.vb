''' <summary>
''' Dialog that collects the settings for an RSA decrypt-and-verify command and trades them with the
''' host through the shared array gData. On load it fills the controls from slots 0 to 5, and on OK
''' it validates, rebuilds gData and writes the edited values back in the same slot order. The
''' browse buttons share one open-file dialog and fill the matching text boxes. The picture boxes
''' show a context menu for their fields, and the check box enables the verification panel.
''' </summary>
Friend Class frmCommandRsaDecryptAndVerify


    ''' <summary>
    ''' Reads gData(0) to gData(5), so the host must supply at least six elements before showing the
    ''' form. An empty gData(4) leaves the check box at its designer state. Otherwise CBool turns
    ''' the "1" or "0" written by OK back into a Boolean.
    ''' </summary>
    Private Sub frmCommandRsaDecryptAndVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' feed arguments into required textboxes
        txtDatafile.Text = gData(0)
        txtOutputfile.Text = gData(1)
        txtPrivateKeyFile.Text = gData(2)
        txtPassword.Text = gData(3)

        If Not gData(4) = "" Then chkVerifySigner.Checked = CBool(gData(4))
        txtSignerCertificate.Text = gData(5)

    End Sub


    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Checks the fields in order and reports only the first empty one, leaving the dialog open
    ''' with gData untouched. Password and signer certificate are optional even when verification is
    ''' checked.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If txtDatafile.Text = "" Then
            ErrorProvider1.SetError(txtDatafile, "Datafile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDatafile, "")
        End If

        If txtOutputfile.Text = "" Then
            ErrorProvider1.SetError(txtOutputfile, "Outputfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputfile, "")
        End If

        If txtPrivateKeyFile.Text = "" Then
            ErrorProvider1.SetError(txtPrivateKeyFile, "Private-key file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPrivateKeyFile, "")
        End If

        ' Six values go back to the host, including the signer flag and signer certificate.
        ReDim gData(5)  ' resize GLOBAL array
        gData(0) = txtDatafile.Text
        gData(1) = txtOutputfile.Text
        gData(2) = txtPrivateKeyFile.Text
        ' An empty box yields "_$PW$_" and "abc" yields "abc_$PW$_", so slot 3 is never empty.
        gData(3) = txtPassword.Text & "_$PW$_" ' add a string, so password can be empty under windows
        ' Stored as "1" or "0", which the load handler converts back with CBool.
        If chkVerifySigner.Checked Then gData(4) = "1" Else gData(4) = "0"
        gData(5) = txtSignerCertificate.Text

        Me.DialogResult = DialogResult.OK

    End Sub


    Private Sub cmdBrowseDatafile_Click(sender As Object, e As EventArgs) Handles cmdBrowseDatafile.Click

        ' OpenFileDialog1 is shared with the key and certificate buttons, so its filter is reset
        ' on each use. An empty box clears only FileName and keeps the last InitialDirectory.
        With OpenFileDialog1

            ' Paths containing invalid characters are not split, because GetDirectoryName would
            ' reject them.
            If Not txtDatafile.Text = "" And txtDatafile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtDatafile.Text)
                .FileName = IO.Path.GetFileName(txtDatafile.Text)
            Else : .FileName = ""
            End If

            .Filter = "All files (*.*)|*.*"

            If .ShowDialog() = DialogResult.OK Then txtDatafile.Text = .FileName

        End With

    End Sub


    Private Sub cmdBrowseOutputfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutputfile.Click

        With SaveFileDialog1

            .Filter = "All files|*.*"

            If Not txtOutputfile.Text = "" And txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = IO.Path.GetFileName(txtOutputfile.Text)
            Else : .FileName = ""
            End If

            If .ShowDialog() = DialogResult.OK Then txtOutputfile.Text = .FileName

        End With

    End Sub


    Private Sub cmdBrowsePrivateKeyfile_Click(sender As Object, e As EventArgs) Handles cmdBrowsePrivateKeyfile.Click

        With OpenFileDialog1

            If Not txtPrivateKeyFile.Text = "" And txtPrivateKeyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtPrivateKeyFile.Text)
                .FileName = IO.Path.GetFileName(txtPrivateKeyFile.Text)
            Else : .FileName = ""
            End If

            .Filter = "PFX files (*.pfx)|*.pfx|All files (*.*)|*.*"

            If .ShowDialog() = DialogResult.OK Then txtPrivateKeyFile.Text = .FileName

        End With

    End Sub


    Private Sub cmdBrowseRecipientCertificate_Click(sender As Object, e As EventArgs) Handles cmdBrowseRecipientCertificate.Click

        ' Despite its recipient name, this handler reads and fills the signer certificate box.
        With OpenFileDialog1

            If Not txtSignerCertificate.Text = "" And txtSignerCertificate.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSignerCertificate.Text)
                .FileName = IO.Path.GetFileName(txtSignerCertificate.Text)
            Else : .FileName = ""
            End If

            .Filter = "CER files (*.cer)|*.cer|All files (*.*)|*.*"

            If .ShowDialog() = DialogResult.OK Then txtSignerCertificate.Text = .FileName

        End With

    End Sub


    Private Sub picDatafile_MouseDown(sender As Object, e As MouseEventArgs) Handles picDatafile.MouseDown
        txtDatafile.Focus()
        ' Focus moves to the matching text box first. The menu then opens at the click point,
        ' relative to the picture box.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub picOutputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub picPrivateKeyFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picPrivateKeyFile.MouseDown
        txtPrivateKeyFile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub picSignerCertificate_MouseDown(sender As Object, e As MouseEventArgs) Handles picSignerCertificate.MouseDown
        txtSignerCertificate.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub chkVerifySigner_CheckedChanged(sender As Object, e As EventArgs) Handles chkVerifySigner.CheckedChanged
        ' The load handler's Checked assignment reaches here only if it changes the value.
        ' Otherwise the panel keeps its designer state.
        panelVerify.Enabled = chkVerifySigner.Checked
    End Sub


    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        ' Opens the library's web page with the system's default handler for the address.
        Process.Start("https://www.bouncycastle.org")
    End Sub


End Class
