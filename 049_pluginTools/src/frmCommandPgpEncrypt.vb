' Runs a dialog that edits the settings of an OpenPGP encrypt command through the shared gData
' array. Load copies gData into the controls and fills the compression and cipher lists from the
' BouncyCastle enum names. OK validates the three paths and writes all nine values back into
' gData. The caller reads gData after the dialog closes. The key-ID list is filled on demand by
' reading a public key ring file, keeping only keys that can encrypt.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandPgpEncrypt

    '*************************************************************************************************
    'frmCommandPgpEncrypt
    'OpenPGP encrypt dialog
    '*************************************************************************************************

    Private Sub frmCommandPGPencrypt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Lists every CompressionAlgorithmTag name, then picks "Zip" as the default; a saved value
        ' in gData(3) may override it below.
        cmbCompression.Items.Clear()
        For Each name As String In [Enum].GetNames(GetType(Org.BouncyCastle.Bcpg.CompressionAlgorithmTag))
            cmbCompression.Items.Add(name)
        Next
        cmbCompression.Text = "Zip"

        cmbEncryption.Items.Clear()
        Dim names2() As String = [Enum].GetNames(GetType(Org.BouncyCastle.Bcpg.SymmetricKeyAlgorithmTag))
        For Each name As String In names2
            cmbEncryption.Items.Add(name)
        Next
        cmbEncryption.Text = "Aes256"

        ' Binary is only the default; gData(5) can replace it with the saved file type.
        cmbFileType.Text = "Binary"

        ' Expects gData to hold at least nine entries (indexes 0 to 8), in the same order that
        ' cmdOk_Click writes them.
        txtDatafile.Text = gData(0)
        txtOutputfile.Text = gData(1)
        txtPublicKeyFile.Text = gData(2)
        ' An empty string means no saved value, so the default chosen above is kept.
        If gData(3) <> "" Then
            cmbCompression.Text = gData(3)
        End If
        If gData(4) <> "" Then
            cmbEncryption.Text = gData(4)
        End If
        If gData(5) <> "" Then
            cmbFileType.Text = gData(5)
        End If
        If gData(6) <> "" Then
            ' CBool turns the "1"/"0" strings stored by cmdOk_Click into True/False.
            chkArmour.Checked = CBool(gData(6))
        End If
        If gData(7) <> "" Then
            chkIntegrityCheck.Checked = CBool(gData(7))
        End If
        If gData(8) <> "" Then
            cmbKeyID.Text = gData(8)
        End If

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' On a modal form, setting DialogResult closes the dialog; gData is left untouched, so the
        ' caller still sees its old values.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Checks run in order and stop at the first empty path, so only one error icon appears at
        ' a time; an earlier field that is filled has its icon cleared. The key ID is not
        ' required.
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
        If txtPublicKeyFile.Text = "" Then
            ErrorProvider1.SetError(txtPublicKeyFile, "Public-key file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPublicKeyFile, "")
        End If

        ' ReDim without Preserve gives a fresh nine-element array (0 to 8), so every index is
        ' rewritten below and any older extra entries are dropped.
        ReDim gData(8)
        gData(0) = txtDatafile.Text
        gData(1) = txtOutputfile.Text
        gData(2) = txtPublicKeyFile.Text
        gData(3) = cmbCompression.Text
        gData(4) = cmbEncryption.Text
        gData(5) = cmbFileType.Text
        ' Booleans are stored as "1"/"0" strings, which the Load handler turns back with CBool.
        If chkArmour.Checked Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        If chkIntegrityCheck.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        gData(8) = cmbKeyID.Text

        ' Reached only after all three paths passed, so the dialog closes with OK only when gData
        ' is complete.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseDatafile_Click(sender As Object, e As EventArgs) Handles cmdBrowseDatafile.Click
        With OpenFileDialog1
            ' The current path seeds the dialog's folder and file name only when it is non-empty
            ' and has no invalid path characters, because GetDirectoryName rejects such text.
            If txtDatafile.Text <> "" And txtDatafile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtDatafile.Text)
                .FileName = IO.Path.GetFileName(txtDatafile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtDatafile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutputfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutputfile.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"
            ' Same seeding as for the data file, but the save dialog lets the user pick a path
            ' that does not exist yet.
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = IO.Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowsePublicKeyfile_Click(sender As Object, e As EventArgs) Handles cmdBrowsePublicKeyfile.Click
        With OpenFileDialog1
            If txtPublicKeyFile.Text <> "" And txtPublicKeyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtPublicKeyFile.Text)
                .FileName = IO.Path.GetFileName(txtPublicKeyFile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtPublicKeyFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picDatafile_MouseDown(sender As Object, e As MouseEventArgs) Handles picDatafile.MouseDown
        ' Focuses the related text box first, presumably so the popup menu acts on that field,
        ' then opens the menu at the click point on the picture.
        txtDatafile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPublicKeyFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picPublicKeyFile.MouseDown
        txtPublicKeyFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picCompression_MouseDown(sender As Object, e As MouseEventArgs) Handles picCompression.MouseDown
        With cmbCompression
            ' Focusing a combo box can select all of its text, so the caret and selection are
            ' saved first and restored after Focus.
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picEncryption_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncryption.MouseDown
        With cmbEncryption
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFileType_MouseDown(sender As Object, e As MouseEventArgs) Handles picFileType.MouseDown
        With cmbFileType
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Shares OpenFileDialog1 with the key-file browse button. The file picked here is only read
    ''' for key IDs and does not change txtPublicKeyFile.
    ''' </summary>
    Private Sub cmdGetKeyIds_Click(sender As Object, e As EventArgs) Handles cmdGetKeyIds.Click
        With OpenFileDialog1
            If txtPublicKeyFile.Text <> "" And txtPublicKeyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtPublicKeyFile.Text)
                .FileName = IO.Path.GetFileName(txtPublicKeyFile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                GetKeyIds(.FileName)
            End If
        End With
    End Sub

    Private Sub GetKeyIds(strFilename As String)
        Try
            ' The list is cleared first so keys from an earlier file never mix with the new ones.
            cmbKeyID.Items.Clear()
            Using inputStream As IO.Stream = IO.File.OpenRead(strFilename)
                ReadPublicKeys(inputStream)
            End Using
            ' The first key found is selected; if none were found, the typed key ID is left as it
            ' was.
            If cmbKeyID.Items.Count > 0 Then cmbKeyID.Text = cmbKeyID.Items(0).ToString

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Get Key ID's", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ReadPublicKeys(inputStream As IO.Stream)
        Try
            'Decoder stream needed for Both Armoured and de-Armoured encrypted files
            inputStream = Org.BouncyCastle.Bcpg.OpenPgp.PgpUtilities.GetDecoderStream(inputStream)
            ' The bundle parses every public key ring in the stream at once; a file that is not a
            ' key ring fails here and is logged below.
            Dim pgpPub As Org.BouncyCastle.Bcpg.OpenPgp.PgpPublicKeyRingBundle = New Org.BouncyCastle.Bcpg.OpenPgp.PgpPublicKeyRingBundle(inputStream)
            'Looping through the KeyRing collection
            For Each kRing As Org.BouncyCastle.Bcpg.OpenPgp.PgpPublicKeyRing In pgpPub.GetKeyRings()
                For Each kPubKey As Org.BouncyCastle.Bcpg.OpenPgp.PgpPublicKey In kRing.GetPublicKeys()
                    ' Signing-only keys are skipped, so the list offers only keys that can be used
                    ' to encrypt.
                    If kPubKey.IsEncryptionKey Then
                        ' Hex writes the 64-bit key ID in upper-case hex without leading zeros;
                        ' for example, ID &H1A2B gives "1A2B", and a master key then shows as
                        ' "1A2B (masterkey)".
                        Dim strPublickKeyInfo As String = Hex(kPubKey.KeyId).ToString
                        If kPubKey.IsMasterKey Then
                            strPublickKeyInfo = strPublickKeyInfo & " (masterkey)"
                        Else
                            strPublickKeyInfo = strPublickKeyInfo & " (subkey)"
                        End If
                        cmbKeyID.Items.Add(strPublickKeyInfo)
                    End If
                Next
            Next
        Catch ex As Exception
            ' The error is logged rather than thrown, so GetKeyIds still selects whatever keys
            ' were added before the failure.
            LogMessage(">>> ERROR in ReadPublicKeys: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Sub picKeyID_MouseDown(sender As Object, e As MouseEventArgs) Handles picKeyID.MouseDown
        With cmbKeyID
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        ' Opens the BouncyCastle project website in the default browser.
        Process.Start("https://www.bouncycastle.org")
    End Sub
End Class
