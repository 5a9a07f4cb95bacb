''' <summary>
''' Edits the three file paths of a PDF watermark-image command through the shared gData array,
''' where index 0 is the source, 1 is the output and 2 is the watermark image. Load copies gData
''' into the text boxes. OK checks that each path is non-empty, writes all three back and closes
''' with OK. Cancel closes without touching gData. The browse buttons open file dialogs that start
''' from the current path. Pressing the mouse on an icon focuses its text box and opens a context
''' menu.
''' </summary>
Friend Class frmCommandPDFAddWatermarkImage
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' gData must already hold at least three entries before the form loads, in the same index
    ''' order that cmdOk_Click writes.
    ''' </summary>
    Private Sub frmCommandPDFAddWatermarkImage_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' fill controls with stored data
        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
        txtWatermarkImage.Text = gData(2)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' gData is left as it was, so the caller keeps its earlier values.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' validate empty properties
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtWatermarkImage.Text = "" Then
            ErrorProvider1.SetError(txtWatermarkImage, "Watermark image not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtWatermarkImage, "")
        End If
        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        ' ReDim without Preserve drops the old contents and leaves exactly three slots, 0 to 2.
        ReDim gData(2)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text
        gData(2) = txtWatermarkImage.Text

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            'Set Filter for sourcefile
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' VB's And does not short-circuit, so IndexOfAny also runs on empty text. The
            ' invalid-character test keeps bad text out of the Path calls. When the path is empty,
            ' only FileName is cleared and InitialDirectory keeps its last value.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            'Set Filter for outputfile
            .Filter = "PDF files|*.pdf|All files|*.*"
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseWatermark_Click(sender As Object, e As EventArgs) Handles cmdBrowseWatermark.Click
        ' OpenFileDialog1 is shared with the source browse, so the filter is set again on every
        ' use.
        With OpenFileDialog1
            'Set Filter for watermark image
            .Filter = "All files|*.*"
            If txtWatermarkImage.Text <> "" And txtWatermarkImage.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtWatermarkImage.Text)
                .FileName = IO.Path.GetFileName(txtWatermarkImage.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtWatermarkImage.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ' The menu opens at the click point, given in the icon's own coordinates.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picWatermarkImage_MouseDown(sender As Object, e As MouseEventArgs) Handles picWatermarkImage.MouseDown
        txtWatermarkImage.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
