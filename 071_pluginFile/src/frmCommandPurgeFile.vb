' Edits the settings of a purge-file command through a shared string array gData, which holds 13
' slots, indexes 0 to 12. Load copies each slot into its control. OK validates the source and
' destination, rebuilds the array from the controls in the same slot order, and closes the dialog
' with an OK result. The option, checkbox and browse handlers keep the visible and enabled
' controls consistent with the chosen purge mode. The caller must fill gData before showing the
' form and read it only after an OK result.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandPurgeFile

    Private Sub frmCommandPurgeFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDays.Text = gData(0)
        txtSourcefile.Text = gData(1)
        ' An unknown or empty mode falls back to file mode. Checking optPurgeTree here raises the
        ' CheckedChanged handlers, so the directory-only controls are shown before the form
        ' appears.
        Select Case gData(2)
            Case "FILE"
                optPurgeFile.Checked = True
            Case "DIR"
                optPurgeTree.Checked = True
            Case Else
                optPurgeFile.Checked = True
        End Select
        ' Flags are stored as "1" or "0" strings and converted implicitly to Boolean, so "1" gives
        ' True. An empty slot leaves the designer default in place.
        If gData(3) <> "" Then chkIncludeSubdir.Checked = gData(3)
        If gData(4) <> "" Then chkIncludeHidden.Checked = gData(4)
        If gData(5) <> "" Then chkPurgeEmpty.Checked = gData(5)
        If gData(6) <> "" Then chkEnableMove.Checked = gData(6)
        txtDestination.Text = gData(7)
        If gData(8) <> "" Then chkAutoCreate.Checked = gData(8)

        ' Only the exact value "MODIFICATIONDATE" selects modified date; anything else, including
        ' empty, selects creation date.
        Select Case gData(9)
            Case "MODIFICATIONDATE"
                optModifiedDate.Checked = True
            Case Else
                optCreationDate.Checked = True
        End Select
        If gData(10) <> "" Then txtFilter.Text = gData(10)
        ' Only "NUMFILES" selects count-based purging; any other value falls back to timestamp
        ' purging.
        Select Case gData(11)
            Case "NUMFILES"
                chkPurgeNumfiles.Checked = True
            Case Else
                chkPurgeTimestamp.Checked = True
        End Select

        If gData(12) <> "" Then txtNumFiles.Text = gData(12)

    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Returning without setting DialogResult keeps the dialog open so the error icon can be
        ' seen. The message wording follows the current file or directory mode.
        If txtSourcefile.Text = "" Then
            If optPurgeFile.Checked Then
                ErrorProvider1.SetError(txtSourcefile, "File not configured!")
            Else
                ErrorProvider1.SetError(txtSourcefile, "Directory not configured!")
            End If

            Exit Sub
        Else
            ' Clears an error left by an earlier failed OK, so a corrected field no longer shows
            ' the icon.
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        ' A destination is required only when moving is enabled; with moving off an empty
        ' destination is accepted and still saved into slot 7.
        If chkEnableMove.Checked = True And txtDestination.Text = "" Then
            ErrorProvider1.SetError(txtDestination, "Destination not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestination, "")
        End If

        ' ReDim discards the old contents, so every slot from 0 to 12 must be written below. Slots
        ' not written would be left as Nothing.
        ReDim gData(12)
        gData(0) = txtDays.Text
        gData(1) = txtSourcefile.Text

        If Me.optPurgeFile.Checked = True Then
            gData(2) = "FILE"
        Else : gData(2) = "DIR"
        End If

        If chkIncludeSubdir.Checked = True Then
            gData(3) = "1"
        Else : gData(3) = "0"
        End If

        If chkIncludeHidden.Checked = True Then
            gData(4) = "1"
        Else : gData(4) = "0"
        End If

        If chkPurgeEmpty.Checked = True Then
            gData(5) = "1"
        Else : gData(5) = "0"
        End If

        If chkEnableMove.Checked = True Then
            gData(6) = "1"
        Else : gData(6) = "0"
        End If

        gData(7) = txtDestination.Text

        If chkAutoCreate.Checked = True Then
            gData(8) = "1"
        Else : gData(8) = "0"
        End If
        If optCreationDate.Checked = True Then
            gData(9) = "CREATIONDATE"
        Else : gData(9) = "MODIFICATIONDATE"
        End If
        gData(10) = txtFilter.Text

        If chkPurgeTimestamp.Checked = True Then
            gData(11) = "TIMESTAMP"
        Else : gData(11) = "NUMFILES"
        End If

        gData(12) = txtNumFiles.Text


        ' Setting DialogResult on a modal form closes it and returns OK to the caller, which then
        ' reads gData.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        If optPurgeFile.Checked Then
            With OpenFileDialog1
                ' Text with invalid path characters is not passed to the IO.Path calls; the dialog
                ' then opens with no preset name.
                If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                    .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                    .FileName = IO.Path.GetFileName(txtSourcefile.Text)
                Else
                    .FileName = ""
                End If
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtSourcefile.Text = .FileName
                End If
            End With
        Else
            With FolderBrowserDialog1
                If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                    ' The folder dialog starts at the parent of the current text. For example,
                    ' "C:\logs\old" opens at "C:\logs".
                    .SelectedPath = IO.Path.GetDirectoryName(txtSourcefile.Text)
                Else
                    .SelectedPath = ""
                End If
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtSourcefile.Text = .SelectedPath
                End If
            End With
        End If

    End Sub

    Private Sub KryptonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton1.Click
        With FolderBrowserDialog1

            ' Unlike the source browse, the destination text itself is used as the starting
            ' folder.
            If txtDestination.Text <> "" And txtDestination.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDestination.Text
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDestination.Text = .SelectedPath
            End If

        End With
    End Sub

    ''' <summary>
    ''' Both option handlers compute visibility from optPurgeFile.Checked, so they give the same
    ''' result whichever fires. Switching options fires both, and the label keeps the text from
    ''' whichever handler ran last.
    ''' </summary>
    Private Sub optPurgeFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPurgeFile.CheckedChanged
        lblOption.Text = "File :"
        chkIncludeHidden.Visible = Not optPurgeFile.Checked
        chkIncludeSubdir.Visible = Not optPurgeFile.Checked
        chkPurgeEmpty.Visible = Not optPurgeFile.Checked
        lblFilter.Visible = Not optPurgeFile.Checked
        picFilter.Visible = Not optPurgeFile.Checked
        txtFilter.Visible = Not optPurgeFile.Checked
        chkPurgeNumfiles.Visible = Not optPurgeFile.Checked
        panelNumFiles.Visible = Not optPurgeFile.Checked

    End Sub

    ''' <summary>
    ''' Mirrors optPurgeFile_CheckedChanged; only the label text differs.
    ''' </summary>
    Private Sub optPurgeTree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPurgeTree.CheckedChanged
        lblOption.Text = "Directory :"
        chkIncludeHidden.Visible = Not optPurgeFile.Checked
        chkIncludeSubdir.Visible = Not optPurgeFile.Checked
        chkPurgeEmpty.Visible = Not optPurgeFile.Checked
        lblFilter.Visible = Not optPurgeFile.Checked
        picFilter.Visible = Not optPurgeFile.Checked
        txtFilter.Visible = Not optPurgeFile.Checked
        chkPurgeNumfiles.Visible = Not optPurgeFile.Checked
        panelNumFiles.Visible = Not optPurgeFile.Checked
    End Sub

    Private Sub chkEnableMove_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableMove.CheckedChanged
        ' The whole move section, both destination and auto-create, follows the move checkbox.
        navMove.Enabled = Me.chkEnableMove.Checked
    End Sub


    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ' The paired text box gets focus before the form's shared popup menu opens at the click
        ' point. The same pattern repeats for each picture-box handler below.
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDays_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDays.MouseDown
        txtDays.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDestination.MouseDown
        txtDestination.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub frmCommandPurgeFile_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Focus is set in Shown rather than Load, because focus requests made before the form is
        ' visible do not take effect.
        txtSourcefile.Focus()
    End Sub


    Private Sub picFilter_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picFilter.MouseDown
        txtFilter.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub


    ''' <summary>
    ''' These two handlers set fixed enabled states without reading Checked. The panels therefore
    ''' reflect whichever of the two controls last raised CheckedChanged.
    ''' </summary>
    Private Sub chkPurgeNumfiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurgeNumfiles.CheckedChanged
        panelNumFiles.Enabled = True
        panelTimestamp.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirrors chkPurgeNumfiles_CheckedChanged with the panels swapped.
    ''' </summary>
    Private Sub chkPurgeTimestamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurgeTimestamp.CheckedChanged
        panelNumFiles.Enabled = False
        panelTimestamp.Enabled = True
    End Sub

    Private Sub picNumFiles_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picNumFiles.MouseDown
        ' Focusing txtNumFiles first matches the other popup handlers.
        txtNumFiles.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
