' Edits the two settings of a PDF merge command held in the shared gData array: a line-separated
' list of source files and one output file. Load unpacks gData into the text boxes, OK checks and
' packs them back before closing, and Cancel closes without touching gData.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandPDFMergeFiles
    ''' <summary>
    ''' Folder of the last picked source file, so the next browse opens there; empty until the first
    ''' pick.
    ''' </summary>
    Dim gLastDir As String

    Private Sub frmCommandPDFMergeFiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stored line breaks are literal "[CrLf]" tokens, so "a.pdf[CrLf]b.pdf[CrLf]" shows as two
        ' lines.
        txtSourcefile.Text = Replace(gData(0), "[CrLf]", vbCrLf)
        txtOutput.Text = gData(1)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source files not configured!")
            Exit Sub
        End If
        ' Clearing the marker once a check passes removes an error left from an earlier click.
        ErrorProvider1.SetError(txtSourcefile, "")
        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtOutput, "")

        ' ReDim discards the old contents, leaving exactly two entries.
        ReDim gData(1)
        gData(0) = Replace(txtSourcefile.Text, vbCrLf, "[CrLf]")
        gData(1) = txtOutput.Text

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If gLastDir <> "" Then
                .InitialDirectory = gLastDir
            End If
            If .ShowDialog = DialogResult.OK Then
                ' Each pick appends a name plus a line break, so the list ends with a trailing
                ' break.
                Me.txtSourcefile.Text += .FileName & vbCrLf
                gLastDir = System.IO.Path.GetDirectoryName(.FileName)
            End If
        End With

    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' The dialog is seeded from the current text only when it has no invalid path
            ' characters.
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = System.IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        ' Focus moves to the matching text box before the popup menu opens at the click point.
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
