' Event handlers for the FTP command settings form, grouped by settings page. Each picture-box
' MouseDown handler moves focus to its paired text box and then opens the form's ContextPopupMenu
' at the click point. The browse buttons seed a shared file or folder dialog from the current text
' and write back only on OK. The CheckedChanged handlers enable, disable or swap dependent
' controls, the toggle buttons flip whole checked lists, and the default buttons hand off to the
' SetDefault methods.
Imports System.IO

Partial Friend Class frmCommandsFTP
    Inherits System.Windows.Forms.Form

#Region "Connection page"
    ''' <summary>
    ''' Focus comes before Show, so the hostname box is the active control while the menu is open;
    ''' e.Location is in the picture box's own coordinates, which is why sender is passed with it.
    ''' </summary>
    Private Sub picHostname_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHostname.MouseDown
        txtHostname.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Same focus-then-menu pattern as the hostname picture, here for the username box.
    ''' </summary>
    Private Sub picUsername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRootPath_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRootPath.MouseDown
        txtRootPath.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSearchPattern_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSearchPattern.MouseDown
        txtSearchPattern.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
#End Region
#Region "Folders"
    ''' <summary>
    ''' The folder-page pictures repeat the connection-page pattern, each tied to its own text box.
    ''' </summary>
    Private Sub picSourceUpload_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSourceUpload.MouseDown
        txtSourceUpload.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDestinationFolder_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestinationFolder.MouseDown
        txtDestinationFolder.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDestinationUpload_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestinationUpload.MouseDown
        txtDestinationUpload.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDestinationFilename_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestinationFilename.MouseDown
        txtDestinationFilename.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseSourceUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSourceUpload.Click
        With OpenFileDialog1
            ' VB's And evaluates both sides, which is harmless here because an empty string gives
            ' IndexOfAny -1. The invalid-character test guards Path.GetDirectoryName, which throws
            ' on such characters. For example, "C:\Up\a.txt" seeds InitialDirectory "C:\Up" and
            ' FileName "a.txt", while a bare "a.txt" gives an empty InitialDirectory.
            If txtSourceUpload.Text <> "" And txtSourceUpload.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourceUpload.Text)
                .FileName = Path.GetFileName(txtSourceUpload.Text)
            Else
                ' OpenFileDialog1 is shared with the private key browse, so the name is cleared to
                ' keep an earlier pick from showing; InitialDirectory keeps whatever the last
                ' browse set.
                .FileName = ""
            End If
            ' Only OK writes back; Cancel or closing the dialog leaves the typed text unchanged.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourceUpload.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        ' FolderBrowserDialog1 is also used by cmdBrowseDirUpload, so SelectedPath is always
        ' reassigned before showing.
        With FolderBrowserDialog1
            If txtDestinationFolder.Text <> "" And txtDestinationFolder.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                ' The typed folder itself is preselected, so "C:\Data\Out" opens the dialog at Out.
                .SelectedPath = txtDestinationFolder.Text
            Else
                ' An empty SelectedPath opens the dialog at its default location rather than at a
                ' folder left over from another browse.
                .SelectedPath = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDestinationFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub chkIncludeSubdir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeSubdir.CheckedChanged
        ' CheckedChanged fires only on a change, so chkKeepDirs starts in whatever state the form
        ' had before the first change.
        chkKeepDirs.Enabled = chkIncludeSubdir.Checked
    End Sub
#End Region
#Region "Private Key"
    Private Sub cmdBrowsePrivateKeyFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowsePrivateKeyFile.Click
        With OpenFileDialog1
            ' Same seeding and write-back rules as the source upload browse, on the same shared
            ' OpenFileDialog1.
            If txtPrivateKeyFile.Text <> "" And txtPrivateKeyFile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtPrivateKeyFile.Text)
                .FileName = Path.GetFileName(txtPrivateKeyFile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPrivateKeyFile.Text = .FileName
            End If
        End With

    End Sub


    Private Sub picPrivateKeyFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPrivateKeyFile.MouseDown
        txtPrivateKeyFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassphrase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassphrase.MouseDown
        txtPassphrase.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdGenerateKeypair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateKeypair.Click
        ' The key manager is expected next to the application's own executable. It is started
        ' without waiting, and nothing it produces is read back into txtPrivateKeyFile. When the
        ' file is not there, a beep is the only feedback.
        If FileExists(Application.StartupPath & "\ManageSFTPkeys.exe") Then
            Process.Start(Application.StartupPath & "\ManageSFTPkeys.exe")
        Else
            Beep()
        End If
    End Sub
#End Region
#Region "Upload"

    Private Sub picRetries_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRetries.MouseDown
        txtRetries.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picThrottle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picThrottle.MouseDown
        txtThrottle.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Multi mode treats the source as a folder plus a mask, and single mode treats it as one file
    ''' with an optional destination filename. Checking the box therefore enables the mask controls
    ''' and disables the filename controls, and unchecking does the reverse. Both browse buttons
    ''' write into txtSourceUpload, so exactly one of them is visible at a time.
    ''' </summary>
    Private Sub chkUploadMulti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUploadMulti.CheckedChanged
        chkUploadIncludeSubdir.Enabled = chkUploadMulti.Checked
        lblMask.Enabled = chkUploadMulti.Checked
        picUploadMask.Enabled = chkUploadMulti.Checked
        txtUploadMask.Enabled = chkUploadMulti.Checked
        chkCreateDirUpload.Enabled = Not chkUploadMulti.Checked
        picDestinationFilename.Enabled = Not chkUploadMulti.Checked
        txtDestinationFilename.Enabled = Not chkUploadMulti.Checked
        lblOptionalFilename.Enabled = Not chkUploadMulti.Checked
        If chkUploadMulti.Checked Then
            lblUpload.Text = "File(s) path :"
            cmdBrowseDirUpload.Visible = True
            cmdBrowseSourceUpload.Visible = False
        Else
            lblUpload.Text = "File to upload :"
            cmdBrowseDirUpload.Visible = False
            cmdBrowseSourceUpload.Visible = True
        End If
    End Sub

    Private Sub cmdBrowseDirUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseDirUpload.Click
        With FolderBrowserDialog1
            ' The seed is the parent of the typed path. "C:\Up\a.txt" opens at "C:\Up", but a
            ' folder already typed as "C:\Up" opens at "C:\".
            If txtSourceUpload.Text <> "" And txtSourceUpload.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtSourceUpload.Text)
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' In multi mode the text box holds a folder path, not a file path.
                txtSourceUpload.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub picUploadMask_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUploadMask.MouseDown
        txtUploadMask.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
#End Region
#Region "Rename"
    Private Sub picRenameDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRenameDestination.MouseDown
        txtRenameDestination.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRenameSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRenameSource.MouseDown
        txtRenameSource.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
#End Region
#Region "Advanced"

    Private Sub picTempfile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTempfile.MouseDown
        txtTempfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub chkGenerateFilename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGenerateFilename.CheckedChanged
        ' A generated temp name replaces the typed one, so the temp file field is editable only
        ' while generation is off.
        txtTempfile.Enabled = Not chkGenerateFilename.Checked
        picTempfile.Enabled = Not chkGenerateFilename.Checked
    End Sub

    Private Sub picPort_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPort.MouseDown
        txtPort.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picStableTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStableTime.MouseDown
        txtStableTime.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub chkCheckStableTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckStableTime.CheckedChanged
        ' The stable-time value and its label can be edited only while the stability check is on.
        picStableTime.Enabled = chkCheckStableTime.Checked
        txtStableTime.Enabled = chkCheckStableTime.Checked
        lblStableTime.Enabled = chkCheckStableTime.Checked
    End Sub

    Private Sub picDownloadBlocksize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDownloadBlocksize.MouseDown
        txtDownloadBlocksize.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUploadBlocksize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUploadBlocksize.MouseDown
        txtUploadBlocksize.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Only delegates; the KEX list contents come from SetDefaultKEX. The three default buttons
    ''' below follow the same one-call pattern.
    ''' </summary>
    Private Sub cmdDefaultKEX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultKEX.Click
        SetDefaultKEX()
    End Sub

    Private Sub cmdDefaultEnc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultEnc.Click
        SetDefaultENC()
    End Sub

    Private Sub cmdDefaultMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultMAC.Click
        SetDefaultMAC()
    End Sub

    Private Sub cmdDefaultPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultPK.Click
        SetDefaultPK()
    End Sub

    ''' <summary>
    ''' Item 0's checked state decides the direction, and every item is set to its opposite, so a
    ''' mixed list becomes uniform. For example, [on, off, on] becomes all off. On an empty list
    ''' GetItemChecked(0) throws, the empty Catch swallows it, and nothing changes.
    ''' </summary>
    Private Sub cmdToggleKEX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleKEX.Click
        Try
            Dim v As Boolean = chkKEX.GetItemChecked(0)
            For i As Integer = 0 To chkKEX.Items.Count - 1
                chkKEX.SetItemChecked(i, Not v)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same first-item rule as the KEX toggle, applied to the encryption list.
    ''' </summary>
    Private Sub cmdToggleENC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleENC.Click
        Try
            Dim v As Boolean = chkEnc.GetItemChecked(0)
            For i As Integer = 0 To chkEnc.Items.Count - 1
                chkEnc.SetItemChecked(i, Not v)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same first-item rule, applied to the MAC list.
    ''' </summary>
    Private Sub cmdToggleMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleMAC.Click
        Try
            Dim v As Boolean = chkMAC.GetItemChecked(0)
            For i As Integer = 0 To chkMAC.Items.Count - 1
                chkMAC.SetItemChecked(i, Not v)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same first-item rule, applied to the public key list; an empty list is again silently
    ''' ignored.
    ''' </summary>
    Private Sub cmdTogglePK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTogglePK.Click
        Try
            Dim v As Boolean = chkPK.GetItemChecked(0)
            For i As Integer = 0 To chkPK.Items.Count - 1
                chkPK.SetItemChecked(i, Not v)
            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
