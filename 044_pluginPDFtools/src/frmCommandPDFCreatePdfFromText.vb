' A dialog for setting up the creation of a PDF from text, exchanging its settings through the
' shared gData array. The load handler fills the controls from gData, and the OK handler validates
' them and writes them back in the same slot order. Slots: 0 output file, 1 page size, 2
' orientation, 3 text, 4 source mode, 5 source file, 6 font name, 7 font size, 8 margin. The
' caller must fill gData before showing the form, and should read it back only when the result is
' OK.
Imports System.IO
Friend Class frmCommandPDFCreatePdfFromText


    ' User press cancel
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Cancel leaves gData exactly as it was loaded, since only the OK handler rewrites it.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Defaults are set first, and each stored slot overrides them only when it is non-empty, so an
    ''' empty slot keeps its default.
    ''' </summary>
    Private Sub frmCommandPDFCreatePdfFromText_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        With cmbPageSize
            .Items.Add("Legal")
            .Items.Add("Letter")
            .Items.Add("A0")
            .Items.Add("A1")
            .Items.Add("A2")
            .Items.Add("A3")
            .Items.Add("A4")
            .Items.Add("A5")
            .Items.Add("A6")
            .Items.Add("B0")
            .Items.Add("B1")
            .Items.Add("B2")
            .Items.Add("B3")
            .Items.Add("B4")
            .Items.Add("B5")
            .Items.Add("B6")
        End With

        cmbPageSize.Text = "A4"
        cmbFontName.Text = "Helvetica"
        cmbFontSize.Text = "12"
        txtMargin.Text = "10"

        ' The output file is copied even when empty, unlike most later slots, which keep their
        ' defaults when blank.
        txtOutputfile.Text = gData(0)
        If gData(1) <> "" Then cmbPageSize.Text = gData(1)
        ' Any value other than "Landscape", including an empty one, selects portrait.
        Select Case gData(2)
            Case "Landscape"
                optLandscape.Checked = True
            Case Else
                optPortrait.Checked = True
        End Select
        ' Stored text uses "}%{" as its line separator, so "a}%{b" becomes two lines here; the OK
        ' handler encodes it back the same way.
        If gData(3) <> "" Then txtText.Text = Replace(gData(3), "}%{", vbCrLf)
        ' Any value other than "FILE" selects typed text. Setting Checked raises the
        ' CheckedChanged handlers below, which enable the matching input controls.
        Select Case gData(4)
            Case "FILE"
                optUseFile.Checked = True
            Case Else
                optUseText.Checked = True
        End Select
        txtSourceFile.Text = gData(5)
        If gData(6) <> "" Then cmbFontName.Text = gData(6)
        If gData(7) <> "" Then cmbFontSize.Text = gData(7)
        If gData(8) <> "" Then txtMargin.Text = gData(8)

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first empty field, so only one error mark is shown at a
    ''' time. Each passed check clears its earlier mark. Only emptiness is tested, so a font size
    ''' such as "abc" passes, and the margin is never checked.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        If txtOutputfile.Text = "" Then
            ErrorProvider1.SetError(txtOutputfile, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputfile, "")
        End If

        ' Only the active source is required; the inactive field may stay empty.
        If optUseText.Checked Then
            If txtText.Text = "" Then
                ErrorProvider1.SetError(txtText, "Text not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtText, "")
            End If
        Else
            If txtSourceFile.Text = "" Then
                ErrorProvider1.SetError(txtSourceFile, "Input text file not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtSourceFile, "")
            End If
        End If

        If cmbFontName.Text = "" Then
            ErrorProvider1.SetError(cmbFontName, "Font name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbFontName, "")
        End If

        If cmbFontSize.Text = "" Then
            ErrorProvider1.SetError(cmbFontSize, "Font size not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbFontSize, "")
        End If


        ' ReDim without Preserve replaces gData with a fresh array of nine slots, 0 to 8,
        ' discarding what the caller passed in.
        ReDim gData(8)
        gData(0) = txtOutputfile.Text
        gData(1) = cmbPageSize.Text
        If optPortrait.Checked Then
            gData(2) = "Portrait"
        Else
            gData(2) = "Landscape"
        End If
        ' Line breaks are encoded so the text fits one string; "a" CRLF "b" is stored as "a}%{b".
        gData(3) = Replace(txtText.Text, vbCrLf, "}%{")
        If optUseFile.Checked Then
            gData(4) = "FILE"
        Else
            gData(4) = "TEXT"
        End If
        gData(5) = txtSourceFile.Text
        gData(6) = cmbFontName.Text
        gData(7) = cmbFontSize.Text
        gData(8) = txtMargin.Text

        ' Setting DialogResult closes the modal dialog and signals the caller that gData holds the
        ' new settings.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseOutput.Click

        ' Initialize the common dialog control.
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' Initialize with the current file name and directory.
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If

            ' Prompt the user to select a file.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Print the file name with the directory for us.
                txtOutputfile.Text = .FileName
            End If

        End With

    End Sub

    ''' <summary>
    ''' Focusing the text box first gives the context menu a target field before the menu opens at
    ''' the click point within the picture.
    ''' </summary>
    Private Sub picOutput_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown
        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(CType(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picText_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picText.MouseDown
        txtText.Focus()
        ContextPopupMenu(Me).Show(CType(eventSender, Control), eventArgs.Location)
    End Sub

    ''' <summary>
    ''' Focus on a combo box can change its selected text, so the selection is saved before focusing
    ''' and restored after it, keeping the menu's target range intact.
    ''' </summary>
    Private Sub picPageSize_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picPageSize.MouseDown
        With cmbPageSize
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseSource.Click

        ' Initialize the common dialog control.
        With OpenFileDialog1
            .Filter = "Text files|*.txt|All files|*.*"

            ' Initialize with the current file name and directory.
            If txtSourceFile.Text <> "" And txtSourceFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSourceFile.Text)
                .FileName = Path.GetFileName(txtSourceFile.Text)
            Else
                .FileName = ""
            End If

            ' Prompt the user to select a file.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Print the file name with the directory for us.
                txtSourceFile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each handler enables only the controls of its own input mode and disables the other mode's.
    ''' The handler does not test Checked, so it applies its layout whenever the button's state
    ''' changes.
    ''' </summary>
    Private Sub optUseFile_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optUseFile.CheckedChanged
        picSource.Enabled = True
        txtSourceFile.Enabled = True
        cmdBrowseSource.Enabled = True
        picText.Enabled = False
        txtText.Enabled = False
    End Sub

    Private Sub optUseText_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optUseText.CheckedChanged
        picSource.Enabled = False
        txtSourceFile.Enabled = False
        cmdBrowseSource.Enabled = False
        picText.Enabled = True
        txtText.Enabled = True
    End Sub

    ''' <summary>
    ''' Same selection-preserving focus as for the page size, for the font name.
    ''' </summary>
    Private Sub picFontName_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFontName.MouseDown
        With cmbFontName
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(eventSender, Control), eventArgs.Location)
    End Sub

    ''' <summary>
    ''' Same selection-preserving focus, for the font size.
    ''' </summary>
    Private Sub picFontSize_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFontSize.MouseDown
        With cmbFontSize
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(eventSender, Control), eventArgs.Location)
    End Sub

    ''' <summary>
    ''' Same as the output field: focus the margin box so the menu acts on it.
    ''' </summary>
    Private Sub picMargin_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMargin.MouseDown
        txtMargin.Focus()
        ContextPopupMenu(Me).Show(CType(eventSender, Control), eventArgs.Location)
    End Sub

End Class
