' Edits a shared two-element gData array for an HTML-to-PDF command, where index 0 is the HTML
' source and index 1 the output PDF path. Load copies both values into the text boxes, and the
' browse buttons and icon menus change those boxes. OK validates both boxes and writes them back
' into gData, while Cancel leaves gData as it was.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandPDFHtmlToPDF

    Private Sub frmCommandPDFHtmlToPDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty stored source leaves txtURL showing whatever it already holds rather than
        ' blanking it.
        If gData(0) <> "" Then
            txtURL.text = gData(0)
        End If

        txtSourcefile.text = gData(1)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' The output file is checked before the source, so with both empty only the output box is
        ' flagged; a box that passes has its earlier error cleared.
        If txtSourcefile.text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If txtURL.Text = "" Then
            ErrorProvider1.SetError(txtURL, "URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtURL, "")

        End If

        ' ReDim without Preserve resizes gData to exactly two elements and drops any others before
        ' both are rewritten.
        ReDim gData(1)
        gData(0) = txtURL.Text
        gData(1) = txtSourcefile.text

        Me.DialogResult = DialogResult.OK

    End Sub

    '###############################################################

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With Me.SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' The current path seeds the dialog, so C:\out\a.pdf opens in C:\out with a.pdf
            ' preselected; a blank path or one with invalid characters starts with an empty name.
            If Me.txtSourcefile.Text <> "" And Me.txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtSourcefile.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub


    Private Sub picURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picURL.MouseDown

        txtURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        With Me.OpenFileDialog1
            .Filter = "HTML files|*.html;*.htm|All files|*.*"

            ' Seeds the dialog the same way as the output browser, but opens an existing source
            ' file whose path replaces txtURL.
            If Me.txtURL.Text <> "" And Me.txtURL.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtURL.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtURL.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = DialogResult.OK Then
                txtURL.text = .FileName
            End If
        End With
    End Sub
End Class
