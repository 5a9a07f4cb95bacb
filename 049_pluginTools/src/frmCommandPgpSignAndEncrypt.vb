''' <summary>
''' Dialog for editing the settings of a PGP sign-and-encrypt command, exchanging them with the
''' caller through the shared gData array. On load it fills the three algorithm combo boxes from
''' BouncyCastle enum names and applies defaults, then overrides them with any non-empty values
''' found in gData slots 0 to 9. OK checks that all four file paths are filled, rewrites gData in
''' the same slot order and closes with OK, while Cancel closes without touching gData. The browse
''' buttons fill the path boxes from file dialogs, and the picture-box handlers focus a field before
''' opening the form's popup menu.
''' </summary>
Public Class frmCommandPgpSignAndEncrypt

    Private Sub frmCommandPgpSignAndEncrypt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load values from last session....
        ' Hashing algorithm
        Me.cmbHashingAlgorithm.Items.Clear()
        ' The items are the enum member names, so the defaults set below only match a list entry
        ' because they are spelled exactly like those names.
        For Each g In System.Enum.GetNames(GetType(Org.BouncyCastle.Bcpg.HashAlgorithmTag))
            Me.cmbHashingAlgorithm.Items.Add(g)
        Next
        ' Defaults are set before gData is read, so they survive only when the matching saved slot
        ' is empty.
        Me.cmbHashingAlgorithm.Text = "Sha256"

        ' Compression algorithm
        Me.cmbCompression.Items.Clear()
        For Each g In System.Enum.GetNames(GetType(Org.BouncyCastle.Bcpg.CompressionAlgorithmTag))
            Me.cmbCompression.Items.Add(g)
        Next
        Me.cmbCompression.Text = "Zip"

        ' Encryption algorithm
        Me.cmbEncryption.Items.Clear()
        For Each g In System.Enum.GetNames(GetType(Org.BouncyCastle.Bcpg.SymmetricKeyAlgorithmTag))
            Me.cmbEncryption.Items.Add(g)
        Next
        Me.cmbEncryption.Text = "Aes256"

        ' File type
        Me.cmbFileType.Text = "Binary"

        ' The slot layout here must match the one written in cmdOk_Click, and gData must hold at
        ' least 10 elements or the indexing below throws.
        Me.txtDatafile.Text = gData(0)
        Me.txtOutputfile.Text = gData(1)
        Me.txtPublicKeyFile.Text = gData(2)
        ' An empty slot keeps the default; for example, gData(3) = "" leaves compression at "Zip".
        If gData(3) <> "" Then Me.cmbCompression.Text = gData(3)
        If gData(4) <> "" Then Me.cmbEncryption.Text = gData(4)
        If gData(5) <> "" Then Me.cmbFileType.Text = gData(5)
        Me.txtPrivatekeyFile.Text = gData(6)
        If gData(7) <> "" Then Me.cmbHashingAlgorithm.Text = gData(7)
        Me.txtPassword.Text = gData(8)
        ' The flag is stored as text, and CBool turns "1" into True and "0" into False; an empty
        ' slot leaves the checkbox as designed.
        If gData(9) <> "" Then Me.chkIntegrityCheck.Checked = CBool(gData(9))

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes the modal dialog with gData left exactly as it was on entry.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        With Me
            ' The checks run in order and stop at the first empty path, so with both datafile and
            ' output empty only the datafile is flagged and the dialog stays open.
            If .txtDatafile.Text = "" Then
                Me.ErrorProvider1.SetError(txtDatafile, "Datafile not configured!")
                Exit Sub
            Else
                ' An empty message removes the error icon left over from an earlier failed
                ' attempt.
                Me.ErrorProvider1.SetError(txtDatafile, "")
            End If

            If .txtOutputfile.Text = "" Then
                Me.ErrorProvider1.SetError(txtOutputfile, "Outputfile not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(txtOutputfile, "")
            End If

            If .txtPublicKeyFile.Text = "" Then
                Me.ErrorProvider1.SetError(txtPublicKeyFile, "Public-key file not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(txtPublicKeyFile, "")
            End If

            If .txtPrivatekeyFile.Text = "" Then
                Me.ErrorProvider1.SetError(txtPrivatekeyFile, "Private-key file not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(txtPrivatekeyFile, "")
            End If

            ' ReDim without Preserve discards the old contents and creates slots 0 to 9, all of
            ' which are filled below.
            ReDim gData(9)
            gData(0) = .txtDatafile.Text
            gData(1) = .txtOutputfile.Text
            gData(2) = .txtPublicKeyFile.Text
            gData(3) = .cmbCompression.Text
            gData(4) = .cmbEncryption.Text
            gData(5) = .cmbFileType.Text
            gData(6) = .txtPrivatekeyFile.Text
            gData(7) = .cmbHashingAlgorithm.Text
            ' The fixed marker suffix is appended to whatever was typed, so even an empty password
            ' produces a non-empty slot.
            gData(8) = .txtPassword.Text & "_$PW$_"
            ' Written as "1" or "0" so that the CBool call in the load handler can read it back.
            If .chkIntegrityCheck.Checked = True Then gData(9) = "1" Else gData(9) = "0"
        End With

        ' Reached only after all four path checks pass, which is the only way the dialog returns
        ' OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowsePublicKeyfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowsePublicKeyfile.Click
        ' OpenFileDialog1 is shared by three browse handlers, so a directory set here persists
        ' into the next use unless overwritten.
        With OpenFileDialog1
            ' The invalid-character guard keeps GetDirectoryName and GetFileName from being fed
            ' text that can make them throw.
            If Me.txtPublicKeyFile.Text <> "" And Me.txtPublicKeyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtPublicKeyFile.Text)
                .FileName = IO.Path.GetFileName(Me.txtPublicKeyFile.Text)
            Else
                ' Only the file name is cleared here; InitialDirectory keeps whatever an earlier
                ' browse left in it.
                .FileName = ""
            End If
            .Filter = "All files (*.*)|*.*"
            ' The text box changes only when the user confirms; cancelling the file dialog keeps
            ' the old path.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPublicKeyFile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as the public-key browse: seed the dialog from the current path if it is
    ''' usable, then copy back the chosen file.
    ''' </summary>
    Private Sub cmdBrowseDatafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDatafile.Click
        With OpenFileDialog1
            If Me.txtDatafile.Text <> "" And Me.txtDatafile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtDatafile.Text)
                .FileName = IO.Path.GetFileName(Me.txtDatafile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtDatafile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutputfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutputfile.Click
        ' A separate save dialog is used so the chosen output file may be one that does not exist
        ' yet.
        With SaveFileDialog1
            .Filter = "All files|*.*"
            If Me.txtOutputfile.Text <> "" And Me.txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtOutputfile.Text)
                .FileName = IO.Path.GetFileName(Me.txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtOutputfile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reuses the shared open dialog, seeding it from the private-key path when that path is
    ''' non-empty and free of invalid characters.
    ''' </summary>
    Private Sub cmdBrowsePrivateKeyfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowsePrivateKeyfile.Click
        With OpenFileDialog1
            If Me.txtPrivatekeyFile.Text <> "" And Me.txtPrivatekeyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtPrivatekeyFile.Text)
                .FileName = IO.Path.GetFileName(Me.txtPrivatekeyFile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPrivatekeyFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picDatafile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDatafile.MouseDown
        Me.txtDatafile.Focus()
        ' Focus moves to the matching field first, then the form's popup menu opens at the click
        ' point relative to the picture box.
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picOutputfile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputfile.MouseDown
        Me.txtOutputfile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPublicKeyFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPublicKeyFile.MouseDown
        Me.txtPublicKeyFile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picCompression_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCompression.MouseDown
        With Me.cmbCompression
            ' The selection is saved before Focus and restored after it, so focusing the combo box
            ' does not change which part of its text is selected when the menu opens.
            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectionLength
        End With
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Same save-focus-restore sequence as for compression, applied to the encryption combo box.
    ''' </summary>
    Private Sub picEncryption_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEncryption.MouseDown
        With Me.cmbEncryption
            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectionLength
        End With
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFileType_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFileType.MouseDown
        ' Same save-focus-restore sequence, applied to the file-type combo box.
        With Me.cmbFileType
            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectionLength
        End With
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picHashingAlgorithm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHashingAlgorithm.MouseDown
        ' Same save-focus-restore sequence, applied to the hashing combo box.
        With Me.cmbHashingAlgorithm
            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectionLength
        End With
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPrivateKeyFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPrivateKeyFile.MouseDown
        ' Text boxes are simply focused; unlike the combo boxes, their selection is not saved and
        ' restored.
        Me.txtPrivatekeyFile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        ' Focuses the password box before showing the same popup menu.
        Me.txtPassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub KryptonLinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As EventArgs) Handles KryptonLinkLabel1.LinkClicked

        ' Hands the library's web address to the shell, which opens it with the default handler
        ' for such addresses.
        System.Diagnostics.Process.Start("https://www.bouncycastle.org")

    End Sub

End Class
