''' <summary>
''' Edits a move-file command's settings, which are kept in the gData string array. Slots 0 and 1
''' hold the source and destination paths, and slots 2 to 6 hold option flags as "1" or "0". Load
''' fills the controls from gData. OK checks both paths, rebuilds gData and closes with
''' DialogResult.OK, while Cancel closes without touching gData. Overwrite and numbering are kept
''' mutually exclusive, and keep-newer is disabled while the source path contains wildcards.
''' </summary>
Friend Class frmCommandMoveFile
    ''' <summary>
    ''' gData needs at least seven elements here. An empty flag slot leaves its checkbox at the
    ''' designer default. Setting a checkbox fires its CheckedChanged handler, so if slots 2 and 6
    ''' are both "1", the number checkbox, set later, unchecks overwrite.
    ''' </summary>
    Private Sub frmCommandMoveFile_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtSourcefile.Text = gData(0)
        txtDestinationfile.Text = gData(1)
        If gData(2) <> "" Then chkOverwrite.Checked = CBool(gData(2))
        If gData(3) <> "" Then chkAutoCreate.Checked = CBool(gData(3))
        If gData(4) <> "" Then chkKeepNewer.Checked = CBool(gData(4))
        If gData(5) <> "" Then chkCRCcopy.Checked = CBool(gData(5))
        If gData(6) <> "" Then chkNumber.Checked = CBool(gData(6))
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' Each check stops at the first empty path and leaves the dialog open, because
        ' DialogResult stays unset. Clearing the error once a field is filled removes a marker
        ' left by an earlier attempt.
        If txtSourcefile.Text = "" Then
            Me.ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtDestinationfile.Text = "" Then
            Me.ErrorProvider1.SetError(txtDestinationfile, "Destinationfile not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtDestinationfile, "")
        End If

        ' ReDim without Preserve drops the old contents and sizes gData to indices 0 through 6, so
        ' every slot is written again below.
        ReDim gData(6)
        gData(0) = txtSourcefile.Text
        gData(1) = txtDestinationfile.Text

        ' Flags are stored as "1" or "0", which Load turns back into checked states through CBool.
        If chkOverwrite.Checked = True Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If

        If chkAutoCreate.Checked = True Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If

        If chkKeepNewer.Checked = True Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If

        If chkCRCcopy.Checked = True Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If

        If chkNumber.Checked = True Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If

        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With Me.OpenFileDialog1
            ' The Path methods run only when the text has no invalid path characters. Otherwise
            ' the dialog opens with an empty file name.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = System.IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseDestination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        With Me.SaveFileDialog1
            .Filter = "All files|*.*"
            If txtDestinationfile.Text <> "" And txtDestinationfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = System.IO.Path.GetFileName(txtDestinationfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtDestinationfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ' The matching text box gets focus before the menu from ContextPopupMenu opens at the
        ' click point, which is measured relative to the picture box.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub frmCommandMoveFile_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtSourcefile.Focus()
    End Sub

    Private Sub txtSourcefile_TextChanged(sender As Object, e As EventArgs) Handles txtSourcefile.TextChanged
        ' A source such as "*.log" disables keep-newer. Its checked state is not cleared, so OK
        ' still saves it.
        If txtSourcefile.Text.Contains("*") Or txtSourcefile.Text.Contains("?") Then
            chkKeepNewer.Enabled = False
        Else
            chkKeepNewer.Enabled = True
        End If
    End Sub

    Private Sub chkOverwrite_CheckedChanged(sender As Object, e As EventArgs) Handles chkOverwrite.CheckedChanged
        ' This handler and the one for chkNumber keep the two options exclusive. Checking one
        ' disables and unchecks the other, and unchecking it enables the other again.
        chkNumber.Enabled = Not chkOverwrite.Checked
        If chkOverwrite.Checked = True Then
            chkNumber.Checked = False
        End If
    End Sub

    Private Sub chkNumber_CheckedChanged(sender As Object, e As EventArgs) Handles chkNumber.CheckedChanged
        chkOverwrite.Enabled = Not chkNumber.Checked
        If chkNumber.Checked = True Then
            chkOverwrite.Checked = False
        End If
    End Sub

End Class
