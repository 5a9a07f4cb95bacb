''' <summary>
''' Dialog for editing the four TFTP download settings (server, timeout, remote file and local
''' file), which it exchanges with its caller through the shared gData array. Load copies gData(0)
''' to gData(3) into the text boxes, so gData must hold at least four entries beforehand. OK
''' validates the fields, rebuilds gData in the same order and closes with OK. Cancel closes without
''' touching gData. Each picture box focuses its own text box and then opens the popup menu from
''' ContextPopupMenu.
''' </summary>
Friend Class frmCommandTFTPdownload

    Private Sub frmCommandTFTPdownload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTFTPserver.Text = gData(0)
        ' An empty stored timeout leaves the text box's designer default in place.
        If gData(1) <> "" Then
            txtTimeout.Text = gData(1)
        End If
        txtRemoteFile.Text = gData(2)
        txtLocalFile.Text = gData(3)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Fields are checked in screen order and the handler exits at the first empty one, so only
        ' one error marker shows at a time. Each field that passes clears any marker left from an
        ' earlier attempt.
        If txtTFTPserver.Text = "" Then
            ErrorProvider1.SetError(txtTFTPserver, "TFTP server not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTFTPserver, "")
        End If
        If txtTimeout.Text = "" Then
            ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTimeout, "")
        End If
        If txtRemoteFile.Text = "" Then
            ErrorProvider1.SetError(txtRemoteFile, "Remote file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRemoteFile, "")
        End If
        If txtLocalFile.Text = "" Then
            ErrorProvider1.SetError(txtLocalFile, "Local file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtLocalFile, "")
        End If
        'store the parameters
        ReDim gData(3)
        ' The ReDim above discards the old contents and leaves indexes 0 to 3, matching what Load
        ' reads. The timeout is stored as typed text and is never checked to be numeric.
        gData(0) = txtTFTPserver.Text
        gData(1) = txtTimeout.Text
        gData(2) = txtRemoteFile.Text
        gData(3) = txtLocalFile.Text
        '
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseLocalFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseLocalFile.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"
            ' Only a non-empty path free of invalid characters is split for the dialog, because
            ' GetDirectoryName can reject such characters. For example, C:\tmp\a.bin opens in
            ' C:\tmp with a.bin preselected.
            If txtLocalFile.Text <> "" And txtLocalFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtLocalFile.Text)
                .FileName = IO.Path.GetFileName(txtLocalFile.Text)
            Else
                .FileName = ""
            End If
            ' The text box changes only when the user confirms a file.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtLocalFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picLocalFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picLocalFile.MouseDown
        Me.txtLocalFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRemoteFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoteFile.MouseDown
        Me.txtRemoteFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTFTPserver_MouseDown(sender As Object, e As MouseEventArgs) Handles picTFTPserver.MouseDown
        Me.txtTFTPserver.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        Me.txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
