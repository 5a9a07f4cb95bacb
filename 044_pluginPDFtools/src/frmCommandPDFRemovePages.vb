' Collects a source PDF, an output file and a page list for removing pages, and passes them
' through the shared gData array. Load reads indexes 0 to 2 of gData into the three text boxes. OK
' checks the boxes in order, writes them back to gData and closes the dialog with an OK result.
' Browse buttons open file dialogs seeded from the current text, and picture boxes open the popup
' menu for their field.
Imports System.IO

Class frmCommandPDFRemovePages

    Private Sub frmCommandPDFRemovePages_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Fill dialog with previous saved values or with defaults
        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
        ' An empty saved page list leaves the designer's default text in place.
        If gData(2) <> "" Then txtPages.Text = gData(2)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Check required fields and give errormessage if needed
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        ' Check required fields and give errormessage if needed
        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        ' Check required fields and give errormessage if needed
        If txtPages.Text = "" Then
            ErrorProvider1.SetError(txtPages, "Pages not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPages, "")
        End If

        ' Save values to gData array
        ReDim gData(3)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text
        gData(2) = txtPages.Text
        ' Setting DialogResult closes the modal dialog and tells the caller to read gData.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        ' Browse for pdf file
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' The Path calls are skipped when the text holds characters from GetInvalidPathChars,
            ' and the dialog then opens with no file name.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click

        ' Browse for pdf file
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutput.Text)
                .FileName = Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        ' Each picture handler focuses its own text box, then shows the popup menu at the click
        ' point on the clicked control.
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown

        txtOutput.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picPages_MouseDown(sender As Object, e As MouseEventArgs) Handles picPages.MouseDown

        txtPages.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

End Class
