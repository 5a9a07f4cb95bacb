''' <summary>
''' A settings dialog for a curl-based command that reads its state from the shared string array
''' gData on load and writes it back on OK, using a fixed position for each field (slots 0 to 15).
''' Load fills the encoding list and two variable pickers from gVariables and gVariablesShared, then
''' restores each control from its slot. OK checks the three required fields and then rebuilds
''' gData. Cancel only sets DialogResult and does not touch gData. Each small picture box moves
''' focus to its paired field and opens the shared menu from ContextPopupMenu.
''' </summary>
Friend Class frmCommandCurl

    Private Sub frmCommandCurl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Each entry's text is saved verbatim into slot 15 on OK, so renaming an entry changes the
        ' stored value that later loads compare against.
        cmbEncoding.Items.Clear()
        cmbEncoding.Items.Add("Default")
        cmbEncoding.Items.Add("AUTODETECT")
        cmbEncoding.Items.Add("ANSI")
        cmbEncoding.Items.Add("ASCII")
        cmbEncoding.Items.Add("BigEndianUnicode")
        cmbEncoding.Items.Add("BigEndianUnicode NoBOM")
        cmbEncoding.Items.Add("Unicode")
        cmbEncoding.Items.Add("Unicode NoBOM")
        cmbEncoding.Items.Add("UTF32")
        cmbEncoding.Items.Add("UTF32 NoBOM")
        cmbEncoding.Items.Add("BigEndianUTF32")
        cmbEncoding.Items.Add("BigEndianUTF32 NoBOM")
        cmbEncoding.Items.Add("UTF7")
        cmbEncoding.Items.Add("UTF7 NoBOM")
        cmbEncoding.Items.Add("UTF8")
        cmbEncoding.Items.Add("UTF8 NoBOM")
        cmbEncoding.Items.Add("Codepage 437")  'DOS Latin US (U.S.)
        cmbEncoding.Items.Add("Codepage 850")  'DOS Latin 1 (Europe)
        cmbEncoding.Items.Add("Codepage 852")  'DOS Latin 2 (Central Europe)
        cmbEncoding.Items.Add("Codepage 865")  'DOS Nordic
        cmbEncoding.Items.Add("Codepage 1250") 'Windows Latin 2 (Central Europe)
        cmbEncoding.Items.Add("Codepage 1252") 'Windows Latin 1 (Western Europe)

        ' This is the fallback selection; it is replaced below only when slot 15 is non-empty.
        cmbEncoding.Text = "Default"

        ' Names are shown wrapped in angle brackets, so a variable named x appears as "<x>". The
        ' same bracketed text is saved in slots 8 and 14. Local variables are listed before shared
        ' ones, and a name present in both collections appears twice.
        cmbVarName.Items.Clear()
        If gVariables IsNot Nothing Then
            For Each objVar As clsVariable In gVariables
                cmbVarName.Items.Add("<" & objVar.varName & ">")
                cmbVarStdErr.Items.Add("<" & objVar.varName & ">")
            Next
        End If
        If gVariablesShared IsNot Nothing Then
            For Each objVar As clsVariable In gVariablesShared
                cmbVarName.Items.Add("<" & objVar.varName & ">")
                cmbVarStdErr.Items.Add("<" & objVar.varName & ">")
            Next
        End If

        ' gData must already hold at least 16 elements or these reads throw. Empty slots leave the
        ' designer defaults in place. Flag slots hold "1" or "0", which CBool turns into True or
        ' False.
        txtCurlExe.Text = gData(0)
        If gData(1) <> "" Then txtTimeout.Text = gData(1)
        If gData(2) <> "" Then chkUseExitCode.Checked = CBool(gData(2))
        txtCommandline.Text = gData(3)
        If gData(4) <> "" Then chkShowStdOut.Checked = CBool(gData(4))
        If gData(5) <> "" Then chkShowStdErr.Checked = CBool(gData(5))
        txtRE.Text = gData(6)
        txtREreplace.Text = gData(7)
        ' A saved variable is restored only if it is still in the list, so a name that no longer
        ' exists leaves the picker blank instead of showing a stale entry.
        If gData(8) <> "" Then
            If cmbVarName.Items.Contains(gData(8)) Then cmbVarName.Text = gData(8)
        End If
        txtFilterFile.Text = gData(9)
        txtReplaceFile.Text = gData(10)
        txtOutputfile.Text = gData(11)
        If gData(12) <> "" Then
            chkAppendCrLf.Checked = CBool(gData(12))
        End If
        If gData(13) <> "" Then
            chkCaptureStdErr.Checked = CBool(gData(13))
        End If
        If gData(14) <> "" Then
            If cmbVarStdErr.Items.Contains(gData(14)) Then cmbVarStdErr.Text = gData(14)
        End If

        'KryptonComboxEncoding
        If gData(15) <> "" Then
            ' This is assigned as text without a Contains check, unlike the variable pickers, so a
            ' stored value missing from the list still appears.
            cmbEncoding.Text = gData(15)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click

        ' Fields are checked in order and the first empty one stops the save. Passing fields have
        ' their marker cleared, but fields after the failing one keep any earlier marker until a
        ' later OK reaches them. Timeout is checked only for emptiness, not for being numeric.
        If txtCurlExe.Text = "" Then
            ErrorProvider1.SetError(txtCurlExe, "Curl executable not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCurlExe, "")
        End If
        If txtCommandline.Text = "" Then
            ErrorProvider1.SetError(txtCommandline, "Commandline not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCommandline, "")
        End If
        If txtTimeout.Text = "" Then
            ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTimeout, "")
        End If

        ' ReDim without Preserve creates a new 16-element array with indices 0 to 15. This
        ' discards whatever the caller's gData held, including anything beyond slot 15.
        ReDim gData(15)
        gData(0) = txtCurlExe.Text
        gData(1) = txtTimeout.Text
        ' Flags are written as "1" or "0" so that the CBool calls in Load read them back as the
        ' same checkbox state.
        If chkUseExitCode.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        gData(3) = txtCommandline.Text
        If chkShowStdOut.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        If chkShowStdErr.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        gData(6) = txtRE.Text
        gData(7) = txtREreplace.Text
        ' The combo text is stored including its angle brackets, which is the form Load's Contains
        ' check expects.
        gData(8) = cmbVarName.Text
        gData(9) = txtFilterFile.Text
        gData(10) = txtReplaceFile.Text
        gData(11) = txtOutputfile.Text
        If chkAppendCrLf.Checked Then
            gData(12) = "1"
        Else
            gData(12) = "0"
        End If
        If chkCaptureStdErr.Checked Then
            gData(13) = "1"
        Else
            gData(13) = "0"
        End If
        gData(14) = cmbVarStdErr.Text
        'KryptonComboxEncoding
        gData(15) = cmbEncoding.Text
        ' Setting DialogResult closes the modal dialog; the early Exit Sub paths above leave it
        ' open so the user can correct the field.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseCurlExe_Click(sender As Object, e As EventArgs) Handles cmdBrowseCurlExe.Click
        With OpenFileDialog1
            .Filter = "Executables (*.exe)|*.exe|All files (*.*)|*.*"
            ' Prefilling is skipped when the text contains characters the Path methods reject,
            ' since GetDirectoryName and GetFileName would throw on them. A bare file name gives
            ' an empty directory, so the dialog opens at its default folder.
            If txtCurlExe.Text <> "" And txtCurlExe.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtCurlExe.Text)
                .FileName = System.IO.Path.GetFileName(txtCurlExe.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtCurlExe.Text = .FileName
            End If
        End With
    End Sub

    Private Sub linkDownload_LinkClicked(sender As Object, e As EventArgs) Handles linkDownload.LinkClicked
        ' Passes the download address to the shell to open it in the default handler.
        System.Diagnostics.Process.Start("http://curl.haxx.se/")
    End Sub

    ''' <summary>
    ''' The paired text box gets focus before the menu opens at the click point inside the picture
    ''' box; the following handlers repeat this pattern for their own fields.
    ''' </summary>
    Private Sub picCommandline_MouseDown(sender As Object, e As MouseEventArgs) Handles picCommandline.MouseDown
        txtCommandline.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picCurlExe_MouseDown(sender As Object, e As MouseEventArgs) Handles picCurlExe.MouseDown
        txtCurlExe.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRE_MouseDown(sender As Object, e As MouseEventArgs) Handles picRE.MouseDown
        txtRE.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picREreplace_MouseDown(sender As Object, e As MouseEventArgs) Handles picREreplace.MouseDown
        txtREreplace.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFilterFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilterFile.MouseDown
        txtFilterFile.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picReplaceFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picReplaceFile.MouseDown
        txtReplaceFile.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picOutputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "All files (*.*)|*.*"
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub chkShowStdErr_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowStdErr.CheckedChanged
        ' This also fires when Load restores the flag, but only if the restored value differs from
        ' the designer default, so the panel's initial state depends on that default.
        panelStdErr.Enabled = chkShowStdErr.Checked
    End Sub

    Private Sub chkCaptureStdErr_CheckedChanged(sender As Object, e As EventArgs) Handles chkCaptureStdErr.CheckedChanged
        ' The variable picker is usable only while capturing stderr is on; its text is still saved
        ' to slot 14 on OK either way.
        cmbVarStdErr.Enabled = chkCaptureStdErr.Checked
    End Sub

    Private Sub picEncoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncoding.MouseDown
        ' Giving the combo focus can change its text selection, so the start and length are saved
        ' here and restored right after Focus.
        Dim ind As Integer = cmbEncoding.SelectionStart
        Dim len As Integer = cmbEncoding.SelectionLength

        cmbEncoding.Focus()
        cmbEncoding.SelectionStart = ind
        cmbEncoding.SelectionLength = len

        Dim oPopupMenu As ContextMenuStrip
        oPopupMenu = ContextPopupMenu(Me)
        oPopupMenu.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdZoom1_Click(sender As Object, e As EventArgs) Handles cmdZoom1.Click
        Using obj As New frmZoom
            ' The command is stored on one line with "<CrLf>" marking breaks. For editing the
            ' markers become real line breaks, so "a<CrLf>b" shows as two lines, and on OK the
            ' breaks are turned back into markers. Cancel leaves the command unchanged.
            obj.txtData.Text = txtCommandline.Text.Replace("<CrLf>", vbCrLf)
            If obj.ShowDialog() = DialogResult.OK Then
                txtCommandline.Text = obj.txtData.Text.Replace(vbCrLf, "<CrLf>")
            End If
        End Using

    End Sub

End Class
