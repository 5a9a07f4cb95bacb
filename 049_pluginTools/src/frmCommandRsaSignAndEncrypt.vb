''' <summary>
''' A dialog that edits the seven settings of an RSA sign-and-encrypt command. Load reads them from
''' the shared gData array into the fields. OK checks that each text field is filled, then writes
''' all seven back into gData in the same slot order and closes with OK. Cancel leaves gData
''' untouched. The browse buttons and picture-box menus only help fill the fields.
''' </summary>
Friend Class frmCommandRsaSignAndEncrypt

    ''' <summary>
    ''' gData must already hold at least seven entries (indices 0–6) when the form opens, or the
    ''' reads here throw.
    ''' </summary>
    Private Sub frmCommandRsaSignAndEncrypt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtDatafile.Text = gData(0)
        txtOutputfile.Text = gData(1)
        txtPrivateKeyFile.Text = gData(2)
        ' Only the exact text "SHA1" selects SHA-1; any other value, such as "MD5" or an empty
        ' string, selects SHA-256.
        Select Case gData(3)
            Case "SHA1" : optSHA1.Checked = True
            Case Else : optSHA256.Checked = True
        End Select
        txtRecipientCertificate.Text = gData(4)
        txtPassword.Text = gData(5)
        ' Likewise only "DES-EDE3-CBC" selects Triple-DES, and every other value falls back to
        ' AES-256.
        Select Case gData(6)
            Case "DES-EDE3-CBC" : optEncDES.Checked = True
            Case Else : optEncAES256.Checked = True
        End Select

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Setting DialogResult closes a form shown modally. gData keeps the values it had on
        ' entry.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click


        ' The checks run in field order and stop at the first empty field. Only that field gets an
        ' error, and errors on later fields are not cleared. For example, an empty data file and
        ' an empty password mark only the data file.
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


        If txtRecipientCertificate.Text = "" Then
            ErrorProvider1.SetError(txtRecipientCertificate, "Recipient certificate file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRecipientCertificate, "")
        End If

        If txtPassword.Text = "" Then
            ErrorProvider1.SetError(txtPassword, "Password not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPassword, "")
        End If

        ' ReDim without Preserve replaces gData with a new seven-slot array (0 to 6), so every
        ' slot is written below. Slot positions must match those read in Load.
        ReDim gData(6)
        gData(0) = txtDatafile.Text
        gData(1) = txtOutputfile.Text
        gData(2) = txtPrivateKeyFile.Text
        If optSHA1.Checked Then
            gData(3) = "SHA1"
        Else
            gData(3) = "SHA256"
        End If

        gData(4) = txtRecipientCertificate.Text
        ' The password is stored with the suffix "_$PW$_" appended. Load copies gData(5) into the
        ' box as-is and does not remove it.
        gData(5) = txtPassword.Text & "_$PW$_"
        ' Writes the labels "DES-EDE3-CBC" or "AES256". Load matches only the DES label, so AES256
        ' round-trips through its Else branch.
        If optEncDES.Checked Then
            gData(6) = "DES-EDE3-CBC"
        Else
            gData(6) = "AES256"
        End If
        ' Reached only when all five text fields are non-empty. This closes the modal dialog with
        ' OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    Private Sub cmdBrowseDatafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDatafile.Click

        With OpenFileDialog1

            ' Prefills the dialog only when the current text has no invalid path characters, since
            ' the Path calls would otherwise reject it. In the Else branch InitialDirectory is not
            ' reset, so the folder left by a previous browse through this shared dialog carries
            ' over.
            If txtDatafile.Text <> "" And txtDatafile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtDatafile.Text)
                .FileName = System.IO.Path.GetFileName(txtDatafile.Text)
            Else
                .FileName = ""
            End If

            ' OpenFileDialog1 is shared by three browse buttons, so each one sets its own filter
            ' every time.
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDatafile.Text = .FileName
            End If

        End With

    End Sub

    Private Sub cmdBrowseOutputfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutputfile.Click


        With SaveFileDialog1

            .Filter = "All files|*.*"

            ' Same prefill rule as the data file, applied to the save dialog.
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If
        End With


    End Sub

    Private Sub cmdBrowsePrivateKeyfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowsePrivateKeyfile.Click

        With OpenFileDialog1

            If txtPrivateKeyFile.Text <> "" And txtPrivateKeyFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtPrivateKeyFile.Text)
                .FileName = System.IO.Path.GetFileName(txtPrivateKeyFile.Text)
            Else
                .FileName = ""
            End If

            ' PFX is listed first, so it is the default filter.
            .Filter = "PFX files (*.pfx)|*.pfx|All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPrivateKeyFile.Text = .FileName
            End If

        End With

    End Sub

    Private Sub cmdBrowseRecipientCertificate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseRecipientCertificate.Click

        With OpenFileDialog1

            If txtRecipientCertificate.Text <> "" And txtRecipientCertificate.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtRecipientCertificate.Text)
                .FileName = System.IO.Path.GetFileName(txtRecipientCertificate.Text)
            Else
                .FileName = ""
            End If

            .Filter = "CER files (*.cer)|*.cer|PEM files (*.pem)|*.pem|All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtRecipientCertificate.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picDatafile_MouseDown(sender As Object, e As MouseEventArgs) Handles picDatafile.MouseDown
        txtDatafile.Focus()
        ' Focusing the matching text box first places focus on the field next to the picture box
        ' the menu was opened from.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPrivateKeyFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picPrivateKeyFile.MouseDown
        txtPrivateKeyFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRecipientCertificate_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecipientCertificate.MouseDown
        txtRecipientCertificate.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
