' Edits the settings of a compress-file or compress-directory command through the shared gData
' array and gCommandName. On load, the form fits its source label, browse icon and directory-only
' controls to gCommandName, then fills the controls from gData slots 1 to 11, keeping the defaults
' where a slot is empty. Browse buttons open pickers seeded from the current text, and the small
' picture boxes focus their field before showing the shared popup menu. OK checks the source and
' destination, rebuilds gData with "ZIP" in slot 0 and sets DialogResult, while Cancel sets
' DialogResult without touching gData.
Imports System.IO

Friend Class frmCommandCompressFile
    Private Sub frmCommandCompressFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults are set before gData is read, so an empty slot leaves these values in place.
        cmbEncryption.Text = "None"
        cmbCompression.Text = "Medium"
        cmbVolumeSpanning.Text = "None"

        Me.Text = gCommandName & " Properties"

        ' Default values
        Dim compressType As String = gCommandName
        ' Only these two command names are handled; any other name leaves the designer's label,
        ' icon and visibility unchanged.
        Select Case compressType
            Case "CompressFile"
                lblSource.Text = "Source File :"
                cmdBrowseSource.Values.Image = My.Resources.hotfolder_16xp
                chkIncludeSubdir.Visible = False
                panelPreserve.Visible = False
            Case "CompressDirectory"
                lblSource.Text = "Source Directory :"
                cmdBrowseSource.Values.Image = My.Resources.open2_xp
                chkIncludeSubdir.Visible = True
                panelPreserve.Visible = True
        End Select

        ' set input values
        txtSource.Text = gData(1)
        txtDestination.Text = gData(2)
        ' Empty slots are skipped because CBool cannot convert an empty string; a stored "1" gives
        ' True and "0" gives False.
        If gData(3) <> "" Then chkRemoveSource.Checked = CBool(gData(3))
        txtPassword.Text = gData(4)
        If gData(5) <> "" Then chkStoreFullPath.Checked = CBool(gData(5))
        If gData(6) <> "" Then chkIncludeSubdir.Checked = CBool(gData(6))
        If gData(7) <> "" Then cmbEncryption.Text = gData(7)
        If gData(8) <> "" Then
            ' The compression text is taken only when it exactly matches a list item, whereas
            ' encryption and volume spanning are assigned as stored.
            If cmbCompression.Items.Contains(gData(8)) Then
                cmbCompression.Text = gData(8)
            End If
        End If
        If gData(9) <> "" Then cmbVolumeSpanning.Text = gData(9)
        ' Any value other than "RELATIVE", including an empty slot, selects the full-path option,
        ' which matches the "FULL"/"RELATIVE" pair written by OK.
        Select Case gData(10)
            Case "RELATIVE"
                optRelativePath.Checked = True
            Case Else
                optFullPath.Checked = True
        End Select
        txtTempdir.Text = gData(11)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Validation stops at the first empty field, and DialogResult stays unset so the form
        ' remains open; a filled field has its error icon cleared.
        If txtSource.Text = "" Then
            ErrorProvider1.SetError(txtSource, "Source File/Directory not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSource, "")
        End If
        If txtDestination.Text = "" Then
            ErrorProvider1.SetError(txtDestination, "Destination File not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestination, "")
        End If

        ' Set output values
        ReDim gData(11)
        gData(0) = "ZIP"
        gData(1) = txtSource.Text
        gData(2) = txtDestination.Text
        If chkRemoveSource.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        ' The marker is appended even to an empty password, so an empty box stores just "_$PW$_".
        gData(4) = txtPassword.Text & "_$PW$_"
        If chkStoreFullPath.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        If chkIncludeSubdir.Checked Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        gData(7) = cmbEncryption.Text
        gData(8) = cmbCompression.Text
        gData(9) = cmbVolumeSpanning.Text
        If optFullPath.Checked Then
            gData(10) = "FULL"
        Else
            gData(10) = "RELATIVE"
        End If
        gData(11) = txtTempdir.Text


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        Select Case gCommandName
            Case "CompressFile"
                With OpenFileDialog
                    ' The dialog is seeded from the current text only when it is non-empty and has
                    ' no invalid path characters, so the Path calls get usable input; otherwise
                    ' the file name is cleared.
                    If txtSource.Text <> "" And txtSource.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                        .InitialDirectory = Path.GetDirectoryName(txtSource.Text)
                        .FileName = Path.GetFileName(txtSource.Text)
                    Else
                        .FileName = ""
                    End If
                    .Filter = "All files (*.*)|*.*"
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        txtSource.Text = .FileName
                    End If
                End With
            Case "CompressDirectory"
                With FolderBrowserDialog
                    ' The folder picker opens at the parent of the typed path, for example
                    ' "C:\data\in" gives GetDirectoryName = "C:\data".
                    If txtSource.Text <> "" And txtSource.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then .SelectedPath = Path.GetDirectoryName(txtSource.Text) Else .SelectedPath = ""
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        txtSource.Text = .SelectedPath
                    End If
                End With
        End Select
    End Sub
    Private Sub cmdBrowseDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            If txtDestination.Text <> "" And txtDestination.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtDestination.Text)
                .FileName = Path.GetFileName(txtDestination.Text)
            Else
                .FileName = ""
            End If
            ' The first filter, zip files, is the one shown when the dialog opens.
            .Filter = "Zip files|*.zip|All files|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDestination.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSource.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestination.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picVolumeSpanning_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVolumeSpanning.MouseDown
        ' The selection is saved before Focus and restored after it, so the text the user had
        ' selected is still selected when the menu appears.
        With cmbVolumeSpanning
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub chkStoreFullPath_CheckedChanged(sender As Object, e As EventArgs) Handles chkStoreFullPath.CheckedChanged
        ' The full/relative choice only applies while full paths are stored, so the panel is
        ' disabled otherwise; for single files the panel is hidden anyway.
        panelPreserve.Enabled = chkStoreFullPath.Checked
    End Sub

    Private Sub cmdBrowseTempdir_Click(sender As Object, e As EventArgs) Handles cmdBrowseTempdir.Click
        With FolderBrowserDialog
            ' As with the directory source, the picker opens at the parent of the typed folder, or
            ' with no selection if the text is empty or invalid.
            If txtTempdir.Text <> "" And txtTempdir.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then .SelectedPath = Path.GetDirectoryName(txtTempdir.Text) Else .SelectedPath = ""
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtTempdir.Text = .SelectedPath
            End If
        End With
    End Sub
    Private Sub picTempDir_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTempDir.MouseDown
        ' Focus moves to the temp folder box before the shared popup menu opens at the click
        ' position.
        txtTempdir.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
