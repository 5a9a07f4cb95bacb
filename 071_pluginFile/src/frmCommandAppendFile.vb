''' <summary>
''' A dialog for editing an append-file command whose settings travel in the shared gData string
''' array. Load reads six slots: source files, destination, overwrite flag, auto-create flag,
''' transfer mode and show-STDOUT flag. OK validates both paths, then writes all six slots back in
''' the same order and closes with DialogResult.OK. Cancel leaves gData untouched. Source paths are
''' kept one per line in the text box and joined with MASTER_SEP_9 when stored.
''' </summary>
Friend Class frmCommandAppendFile
    Private Sub frmCommandAppendFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If gData(0) <> "" Then
            ' Both separators become line breaks here, but OK writes back only MASTER_SEP_9, so a
            ' MASTER_SEP_6 in the input is stored as MASTER_SEP_9 after saving.
            txtSourcefile.Text = gData(0).Replace(MASTER_SEP_9, ControlChars.CrLf).Replace(MASTER_SEP_6, ControlChars.CrLf)
        End If

        If gData(1) <> "" Then
            txtDestinationfile.Text = gData(1)
        End If

        If gData(2) <> "" Then
            ' Integer.Parse turns "1" into True and "0" into False; a non-numeric value throws.
            chkOverwrite.Checked = Integer.Parse(gData(2))
        End If

        If gData(3) <> "" Then
            chkAutoCreate.Checked = Integer.Parse(gData(3))
        End If

        ' Any value other than "BINARY", including an empty one, selects ASCII.
        If gData(4) = "BINARY" Then
            optBinary.Checked = True
        Else
            optAscii.Checked = True
        End If

        If gData(5) <> "" Then
            chkShowSTDOUT.Checked = Integer.Parse(gData(5))
        End If


    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Validation stops at the first empty field, so gData stays unchanged and the dialog stays
        ' open.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile(s) not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtDestinationfile.Text = "" Then
            ErrorProvider1.SetError(txtDestinationfile, "Destinationfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestinationfile, "")
        End If


        ' ReDim without Preserve clears every slot before the six values are rebuilt in the order
        ' Load reads them.
        ReDim gData(5)
        gData(0) = txtSourcefile.Text.Replace(ControlChars.CrLf, MASTER_SEP_9)
        gData(1) = txtDestinationfile.Text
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
        If optAscii.Checked = True Then
            gData(4) = "ASCII"
        Else
            gData(4) = "BINARY"
        End If
        If chkShowSTDOUT.Checked = True Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            .Filter = "Text files|*.txt|All files|*.*"
            If txtDestinationfile.Text <> "" And txtDestinationfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = System.IO.Path.GetFileName(txtDestinationfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtDestinationfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            If .ShowDialog = DialogResult.OK Then
                ' Each chosen file ends with CrLf, so it gets its own line; the trailing CrLf is
                ' stored as a final MASTER_SEP_9.
                txtSourcefile.Text &= .FileName & ControlChars.CrLf
            End If
        End With
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ' The popup opens at the click point, relative to the picture box.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDestination_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


End Class
