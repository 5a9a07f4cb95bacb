' A dialog that edits the settings of a command for downloading an archive from an Amazon Glacier
' vault. On load it lists every AWS region and fills the fields from the shared gData array. Its
' OK button writes the edited values back into gData and closes the dialog only after every field
' is filled. Each picture beside a field focuses that field and then shows a shared popup menu.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandAwsGlacierDownload

    Private Sub frmCommandAmazonGlacierDownload_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' add the region endpoint values
        Me.cmbRegionEndpoint.Items.Clear()
        ' The list is rebuilt from the SDK's region enumeration on each load, so it follows
        ' whatever regions the referenced AWS library knows about.
        For Each sEndPtr As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
            Me.cmbRegionEndpoint.Items.Add(sEndPtr.ToString)
        Next

        ' set the values
        Me.txtArchiveID.Text = gData(0)
        Me.txtFilename.Text = gData(1)
        Me.txtVault.Text = gData(2)
        ' An empty stored region leaves the combo box blank and does not overwrite it with an
        ' empty string.
        If gData(3) <> "" Then Me.cmbRegionEndpoint.Text = gData(3)
        Me.txtAccessKey.Text = gData(4)
        Me.txtSecretKey.Text = gData(5)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Validate
        If Me.txtFilename.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtFilename, "File to upload not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtFilename, "")
        End If
        If Me.txtArchiveID.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtArchiveID, "ArchiveID not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtArchiveID, "")
        End If
        If Me.cmbRegionEndpoint.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbRegionEndpoint, "Region Endpoint not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbRegionEndpoint, "")
        End If
        If Me.txtVault.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtVault, "Vault not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtVault, "")
        End If
        If Me.txtAccessKey.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtAccessKey, "Access key not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtAccessKey, "")
        End If
        If Me.txtSecretKey.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtSecretKey, "Secret key not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtSecretKey, "")
        End If

        ' ReDim replaces gData with a new six-element array in the same order the Load handler
        ' reads, discarding whatever it held before.
        ReDim gData(5)
        gData(0) = Me.txtArchiveID.Text
        gData(1) = Me.txtFilename.Text
        gData(2) = Me.txtVault.Text
        gData(3) = Me.cmbRegionEndpoint.Text
        gData(4) = Me.txtAccessKey.Text
        ' Only the secret key gets this suffix appended when stored, so the saved value differs
        ' from what the user typed.
        gData(5) = Me.txtSecretKey.Text & "_$PW$_"

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseFile.Click

        With Me.SaveFileDialog1
            .Filter = "All files|*.*"
            ' A save dialog is used because the user picks a destination. GetDirectoryName is only
            ' called when the text has no invalid path characters; a bare "a.txt" yields an empty
            ' initial directory.
            If Me.txtFilename.Text <> "" And (Me.txtFilename.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtFilename.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtFilename.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFilename.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picAccesskey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccesskey.MouseDown

        Me.txtAccessKey.Focus()
        ' The menu opens at the mouse position within the clicked picture, after focus moves to
        ' the matching text box.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picArchiveID_MouseDown(sender As Object, e As MouseEventArgs) Handles picArchiveID.MouseDown

        Me.txtArchiveID.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picFilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilename.MouseDown

        Me.txtFilename.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRegionEndpoint_MouseDown(sender As Object, e As MouseEventArgs) Handles picRegionEndpoint.MouseDown

        ' The selection is saved and then restored around Focus, so focusing does not change the
        ' selection the popup menu works on.
        Dim selStart As Integer = Me.cmbRegionEndpoint.SelectionStart
        Dim selLength As Integer = Me.cmbRegionEndpoint.SelectionLength
        Me.cmbRegionEndpoint.Focus()
        Me.cmbRegionEndpoint.SelectionStart = selStart
        Me.cmbRegionEndpoint.SelectionLength = selLength
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown

        Me.txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picVault_MouseDown(sender As Object, e As MouseEventArgs) Handles picVault.MouseDown

        Me.txtVault.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
