''' <summary>
''' Dialog for the settings of a text watermark added to a PDF, exchanged through the shared gData
''' array. Load copies slots 0–6 into the controls, and OK validates the fields and writes them back
''' in the same order: 0 source, 1 output, 2 watermark text, 3 diagonal flag, 4 semi-transparent
''' flag, 5 size, 6 font name. gData needs at least seven elements before the form loads.
''' </summary>
Friend Class frmCommandPDFAddWatermarkText

    Private Sub frmCommandPDFAddWatermarkText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Defaults are set first so that an empty slot 5 or 6 leaves "100" and "Helvetica" in
        ' place.
        cmbSize.Text = "100"

        cmbFontName.Text = "Helvetica"

        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
        txtWatermarkText.Text = gData(2)

        ' CBool turns the "1" or "0" written by cmdOk into checked or unchecked; an empty slot
        ' keeps the designer state.
        If gData(3) <> "" Then chkDiagonally.Checked = CBool(gData(3))
        If gData(4) <> "" Then chkSemiTransparent.Checked = CBool(gData(4))
        If gData(5) <> "" Then cmbSize.Text = gData(5)
        If gData(6) <> "" Then cmbFontName.Text = gData(6)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Checks run in the order source, watermark text, output, font, and stop at the first
        ' empty field, so fields after it keep any old error icon until a later OK reaches them.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If txtWatermarkText.Text = "" Then
            ErrorProvider1.SetError(txtWatermarkText, "Watermark text not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtWatermarkText, "")
        End If

        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        If cmbFontName.Text = "" Then
            ErrorProvider1.SetError(cmbFontName, "Font name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbFontName, "")
        End If

        ' ReDim without Preserve replaces gData with a new seven-element array (indices 0–6),
        ' dropping whatever it held.
        ReDim gData(6)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text
        gData(2) = txtWatermarkText.Text

        ' Flags are stored as the strings "1" and "0" so that Load can read them back with CBool.
        If chkDiagonally.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If

        If chkSemiTransparent.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If

        ' The size is stored exactly as typed, with no numeric check here.
        gData(5) = cmbSize.Text
        gData(6) = cmbFontName.Text

        ' Only a fully valid form reaches this point; Cancel leaves gData unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub picOutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown

        txtOutput.Focus()
        ' Focus moves to the related text box before the popup menu opens at the click point.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown

        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picWatermarkText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picWatermarkText.MouseDown

        txtWatermarkText.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With Me.OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' Only a non-empty path without invalid path characters seeds the starting folder and
            ' file name. Otherwise the name is cleared, which avoids exceptions from the Path
            ' methods.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = System.IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click
        With Me.SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' Same seeding rule as the source browser, applied to the save dialog.
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = System.IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtOutput.Text = .FileName
            End If
        End With
    End Sub

End Class
