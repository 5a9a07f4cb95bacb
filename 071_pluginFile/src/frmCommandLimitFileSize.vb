''' <summary>
''' Dialog for editing a file-limit command whose settings travel in the shared array gData: the
''' source file, the limit value, "SIZE" or "LINES", and "START" or "END". On load, gData must
''' already hold at least four entries. Any mode other than "SIZE" selects lines, and any position
''' other than "START" selects end. OK rewrites gData only after both text fields pass validation,
''' then closes with DialogResult OK.
''' </summary>
Friend Class frmCommandLimitFileSize

    Private Sub frmCommandLimitFileSize_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtSourcefile.Text = gData(0)
        txtLimitValue.Text = gData(1)

        If gData(2) = "SIZE" Then
            optLimitSize.Checked = True
        Else
            optLimitLines.Checked = True
        End If

        If gData(3) = "START" Then
            optLimitStart.Checked = True
        Else
            optLimitEnd.Checked = True
        End If
    End Sub
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Validation stops at the first empty field, and a field that is now filled has its error
        ' mark cleared.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtLimitValue.Text = "" Then
            ErrorProvider1.SetError(txtLimitValue, "Limit value not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtLimitValue, "")
        End If
        ' ReDim without Preserve discards the old contents and leaves four slots, 0 to 3. Cancel
        ' and failed validation never reach this line, so gData keeps its loaded values.
        ReDim gData(3)
        gData(0) = txtSourcefile.Text
        gData(1) = txtLimitValue.Text
        If optLimitLines.Checked Then
            gData(2) = "LINES"
        Else
            gData(2) = "SIZE"
        End If
        If optLimitStart.Checked Then
            gData(3) = "START"
        Else
            gData(3) = "END"
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            ' The directory and file name are prefilled only for non-empty text without invalid
            ' path characters, so the Path calls get only such text.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = System.IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub
    Private Sub optLimitLines_CheckedChanged(sender As Object, e As EventArgs) Handles optLimitLines.CheckedChanged
        ' The unit label follows the selected mode: lines, or kb for size.
        lblOption.Text = "line(s)"
    End Sub
    Private Sub optLimitSize_CheckedChanged(sender As Object, e As EventArgs) Handles optLimitSize.CheckedChanged
        lblOption.Text = "kb"
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        ' The matching field gets focus first, then the form's context menu opens at the click
        ' point on the picture box.
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picLimitValue_MouseDown(sender As Object, e As MouseEventArgs) Handles picLimitValue.MouseDown
        txtLimitValue.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
