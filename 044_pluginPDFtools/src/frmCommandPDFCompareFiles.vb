' Dialog that collects two PDF source paths, an output text file path and a from/to page range for
' a compare command. Values come in and go out through the shared gData array. Load copies its
' first five entries into the text boxes. Once every field is non-empty, the OK handler writes a
' fresh five-entry array back and sets DialogResult. The caller must therefore fill gData before
' showing the form and read it only after an OK result. Browse buttons prefill the file dialogs
' from the current text, and the picture boxes beside each field focus that field and open a
' shared popup menu.
Partial Friend Class frmCommandPDFCompareFiles

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmCommandPDFComparePDFfiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSourcefile1.Text = gData(0)
        txtSourcefile2.Text = gData(1)
        txtOutput.Text = gData(2)

        ' The page boxes keep their designer text when the incoming entry is empty; for example,
        ' gData(3) = "" leaves txtFromPage unchanged.
        If gData(3) <> "" Then txtFromPage.Text = gData(3)
        If gData(4) <> "" Then txtToPage.Text = gData(4)
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Fields are checked top to bottom, and the first empty one ends the handler, so gData is
        ' left untouched and the dialog stays open. Each field that passes has its earlier error
        ' cleared.
        If txtSourcefile1.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile1, "Source file 1 not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile1, "")
        End If

        If txtSourcefile2.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile2, "Source file 2 not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile2, "")
        End If

        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        If txtFromPage.Text = "" Then
            ErrorProvider1.SetError(txtFromPage, "From page not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFromPage, "")
        End If

        If txtToPage.Text = "" Then
            ErrorProvider1.SetError(txtToPage, "To page not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtToPage, "")
        End If

        ' New String(4) allocates indices 0 to 4, which is five entries. It replaces the array the
        ' caller passed in rather than editing it.
        gData = New String(4) {}
        gData(0) = txtSourcefile1.Text
        gData(1) = txtSourcefile2.Text
        gData(2) = txtOutput.Text
        gData(3) = txtFromPage.Text
        gData(4) = txtToPage.Text

        ' Setting DialogResult on a form shown with ShowDialog closes it and hands that result to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseSource1.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' And does not short-circuit, so IndexOfAny runs even on empty text, where it returns
            ' -1. The check keeps GetDirectoryName and GetFileName from receiving a path with
            ' invalid characters.
            If txtSourcefile1.Text <> "" And txtSourcefile1.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile1.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile1.Text)
            Else
                ' Only FileName is reset, so InitialDirectory keeps whatever the shared
                ' OpenFileDialog1 was last given, including a value set by the second source
                ' browse.
                .FileName = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourcefile1.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseSource2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseSource2.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If txtSourcefile2.Text <> "" And txtSourcefile2.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile2.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile2.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourcefile2.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            ' The output is chosen as a text file, unlike the PDF filter used for both sources.
            .Filter = "Text files|*.txt|All files|*.*"
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub


#Region "Attached popup menus"

    Private Sub picFromPage_MouseDown(sender As Object, e As MouseEventArgs) Handles picFromPage.MouseDown
        txtFromPage.Focus()
        ' sender is the clicked picture box and e.Location is relative to it, so the menu opens at
        ' the click point after the matching text box gets focus.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource1_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource1.MouseDown
        txtSourcefile1.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource2_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource2.MouseDown
        txtSourcefile2.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picToPage_MouseDown(sender As Object, e As MouseEventArgs) Handles picToPage.MouseDown
        txtToPage.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub


#End Region

End Class
