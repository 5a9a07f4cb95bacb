''' <summary>
''' Edits the settings of a search-and-replace command, which are kept in the array gData. On load,
''' the form fills both encoding lists and copies each gData entry into its control. On OK, it
''' checks the required paths, rebuilds gData from the controls and sets DialogResult. The index
''' layout is shared by both directions: 0 source, 1–4 and 9–12 search/replace pairs, 5, 7, 8, 14
''' and 16 flags stored as "1"/"0", 6 destination, 13 output encoding, 15 input encoding. The
''' picture-box handlers focus the field next to them and then show the context popup menu at the
''' click point.
''' </summary>
Friend Class frmCommandReplaceText

    ''' <summary>
    ''' Reads gData(0) through gData(16), so gData must have at least 17 elements before the form
    ''' loads. Flag entries go through Integer.Parse and then CBool: "1" gives True, "0" gives
    ''' False, and non-numeric text throws FormatException.
    ''' </summary>
    Private Sub frmCommandReplaceText_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both lists get the same 22 entries and start at "Default", so an empty gData(13) or
        ' gData(15) leaves "Default" selected.
        cmbEncodingInput.Items.Clear()
        cmbEncodingInput.Items.Add("Default")
        cmbEncodingInput.Items.Add("AUTODETECT")
        cmbEncodingInput.Items.Add("ANSI")
        cmbEncodingInput.Items.Add("ASCII")
        cmbEncodingInput.Items.Add("BigEndianUnicode")
        cmbEncodingInput.Items.Add("BigEndianUnicode NoBOM")
        cmbEncodingInput.Items.Add("Unicode")
        cmbEncodingInput.Items.Add("Unicode NoBOM")
        cmbEncodingInput.Items.Add("UTF32")
        cmbEncodingInput.Items.Add("UTF32 NoBOM")
        cmbEncodingInput.Items.Add("BigEndianUTF32")
        cmbEncodingInput.Items.Add("BigEndianUTF32 NoBOM")
        cmbEncodingInput.Items.Add("UTF7")
        cmbEncodingInput.Items.Add("UTF7 NoBOM")
        cmbEncodingInput.Items.Add("UTF8")
        cmbEncodingInput.Items.Add("UTF8 NoBOM")
        cmbEncodingInput.Items.Add("Codepage 437")
        cmbEncodingInput.Items.Add("Codepage 850")
        cmbEncodingInput.Items.Add("Codepage 852")
        cmbEncodingInput.Items.Add("Codepage 865")
        cmbEncodingInput.Items.Add("Codepage 1250")
        cmbEncodingInput.Items.Add("Codepage 1252")
        cmbEncodingInput.Text = "Default"

        cmbEncoding.Items.Clear()
        cmbEncoding.Items.Add("Default")
        cmbEncoding.Items.Add("AUTODETECT")
        cmbEncoding.Items.Add("ANSI")
        cmbEncoding.Items.Add("ASCII")
        cmbEncoding.Items.Add("BigEndianUnicode")
        cmbEncoding.Items.Add("BigEndianUnicode NoBOM")
        cmbEncoding.Items.Add("Unicode")
        cmbEncoding.Items.Add("Unicode NoBOM")
        cmbEncoding.Items.Add("UTF32")
        cmbEncoding.Items.Add("UTF32 NoBOM")
        cmbEncoding.Items.Add("BigEndianUTF32")
        cmbEncoding.Items.Add("BigEndianUTF32 NoBOM")
        cmbEncoding.Items.Add("UTF7")
        cmbEncoding.Items.Add("UTF7 NoBOM")
        cmbEncoding.Items.Add("UTF8")
        cmbEncoding.Items.Add("UTF8 NoBOM")
        cmbEncoding.Items.Add("Codepage 437")
        cmbEncoding.Items.Add("Codepage 850")
        cmbEncoding.Items.Add("Codepage 852")
        cmbEncoding.Items.Add("Codepage 865")
        cmbEncoding.Items.Add("Codepage 1250")
        cmbEncoding.Items.Add("Codepage 1252")
        cmbEncoding.Text = "Default"

        txtSourcefile.Text = gData(0)
        txtSearch1.Text = gData(1)
        txtReplace1.Text = gData(2)
        txtSearch2.Text = gData(3)
        txtReplace2.Text = gData(4)
        ' An empty flag entry skips the assignment, so the checkbox keeps its designer state.
        If gData(5) <> "" Then
            chkExpressionCS.Checked = CBool(Integer.Parse(gData(5)))
        End If
        txtDestinationfile.Text = gData(6)
        If gData(7) <> "" Then
            chkUpdateSource.Checked = CBool(Integer.Parse(gData(7)))
        End If
        If gData(8) <> "" Then
            chkNormalStringComparison.Checked = CBool(Integer.Parse(gData(8)))
        End If
        txtSearch3.Text = gData(9)
        txtReplace3.Text = gData(10)
        txtSearch4.Text = gData(11)
        txtReplace4.Text = gData(12)
        If gData(13) <> "" Then
            cmbEncoding.Text = gData(13)
        End If
        If gData(14) <> "" Then
            chkDisableVerboseLogging.Checked = CBool(Integer.Parse(gData(14)))
        End If
        ' For example, with gData(15) = "" and gData(13) = "UTF8", both combo boxes show "UTF8".
        If gData(15) <> "" Then
            cmbEncodingInput.Text = gData(15)
        ElseIf gData(13) <> "" Then
            ' migrate from old pre-existing settings
            cmbEncodingInput.Text = gData(13)
        End If
        If gData(16) <> "" Then
            ' Unlike the other flags, the string goes straight to CBool. "1" and "0" still map to
            ' True and False, and VB also accepts "True" or "False" here.
            chkEntireFile.Checked = CBool(gData(16))
        End If
    End Sub

    ''' <summary>
    ''' Each failed check leaves the handler before DialogResult is set, so the form stays open and
    ''' gData keeps its old contents. A check that passes clears any earlier error icon on that
    ''' field.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        ' A destination is required only when the source is not updated in place. When it is,
        ' whatever text is in the destination box is still saved to gData(6).
        If chkUpdateSource.Checked = False Then
            If txtDestinationfile.Text = "" Then
                ErrorProvider1.SetError(txtDestinationfile, "Destinationfile not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDestinationfile, "")
            End If
        End If

        ' ReDim without Preserve discards the old contents and leaves 17 elements (0 to 16), so
        ' every index must be written below. Adding a setting means raising this bound and reading
        ' the new index in the Load handler.
        ReDim gData(16)

        gData(0) = txtSourcefile.Text
        gData(1) = txtSearch1.Text
        gData(2) = txtReplace1.Text
        gData(3) = txtSearch2.Text
        gData(4) = txtReplace2.Text
        ' Flags are stored as "1" or "0", which is the form the Load handler parses back.
        If chkExpressionCS.Checked = True Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        gData(6) = txtDestinationfile.Text
        If chkUpdateSource.Checked = True Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        If chkNormalStringComparison.Checked = True Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        gData(9) = txtSearch3.Text
        gData(10) = txtReplace3.Text
        gData(11) = txtSearch4.Text
        gData(12) = txtReplace4.Text
        gData(13) = cmbEncoding.Text
        If chkDisableVerboseLogging.Checked = True Then
            gData(14) = "1"
        Else
            gData(14) = "0"
        End If
        gData(15) = cmbEncodingInput.Text
        If chkEntireFile.Checked = True Then
            gData(16) = "1"
        Else
            gData(16) = "0"
        End If
        ' Setting DialogResult closes a form shown with ShowDialog and gives the caller the
        ' result. The caller can then read the rebuilt gData.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        ' Cancel leaves gData exactly as it was when the form loaded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' The labels state that, while this box is unchecked, the search strings are treated as
    ''' regular expressions.
    ''' </summary>
    Private Sub chkNormalStringComparison_CheckedChanged(sender As Object, e As EventArgs) Handles chkNormalStringComparison.CheckedChanged

        If chkNormalStringComparison.Checked = True Then
            lbl1.Text = "Search String 1 :"
            lbl2.Text = "Search String 2 :"
            lbl3.Text = "Search String 3 :"
            lbl4.Text = "Search String 4 :"
        Else
            lbl1.Text = "Search String 1 (regular-expression) :"
            lbl2.Text = "Search String 2 (regular-expression) :"
            lbl3.Text = "Search String 3 (regular-expression) :"
            lbl4.Text = "Search String 4 (regular-expression) :"
        End If

    End Sub

    ''' <summary>
    ''' Every destination control is disabled while the source is updated in place. CheckedChanged
    ''' fires only when the value changes, so if gData(7) matches the designer's initial state, this
    ''' handler does not run during load.
    ''' </summary>
    Private Sub chkUpdateSource_CheckedChanged(sender As Object, e As EventArgs) Handles chkUpdateSource.CheckedChanged

        lblDestination.Enabled = Not chkUpdateSource.Checked
        picDestination.Enabled = Not chkUpdateSource.Checked
        txtDestinationfile.Enabled = Not chkUpdateSource.Checked
        cmdBrowseDestination.Enabled = Not chkUpdateSource.Checked

    End Sub

    ''' <summary>
    ''' Focusing the matching text box first means the field the menu belongs to is the active
    ''' control when the menu opens. The menu is positioned at the click location relative to the
    ''' picture box.
    ''' </summary>
    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picDestination_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestination.MouseDown

        txtDestinationfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSearch1_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearch1.MouseDown

        txtSearch1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSearch2_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearch2.MouseDown

        txtSearch2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSearch3_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearch3.MouseDown

        txtSearch3.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picReplace1_MouseDown(sender As Object, e As MouseEventArgs) Handles picReplace1.MouseDown

        txtReplace1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picReplace2_MouseDown(sender As Object, e As MouseEventArgs) Handles picReplace2.MouseDown

        txtReplace2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picReplace3_MouseDown(sender As Object, e As MouseEventArgs) Handles picReplace3.MouseDown

        txtReplace3.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog1
            ' The dialog is prefilled only for a non-empty path without invalid path characters,
            ' because GetDirectoryName and GetFileName can throw on those characters. For example,
            ' "C:\data\in.txt" gives InitialDirectory "C:\data" and FileName "in.txt".
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                ' Clearing FileName stops the dialog from showing the name left over from an
                ' earlier use.
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click

        With SaveFileDialog1
            ' Only the save dialog sets a filter here; the open dialog keeps whatever filter the
            ' designer gave it.
            .Filter = "Text files|*.txt|All files|*.*"
            ' Same prefill rule as for the source file, applied to the destination path.
            If txtDestinationfile.Text <> "" And txtDestinationfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = IO.Path.GetFileName(txtDestinationfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDestinationfile.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same focus-then-menu pattern as the other search and replace fields.
    ''' </summary>
    Private Sub picSearch4_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearch4.MouseDown

        txtSearch4.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picReplace4_MouseDown(sender As Object, e As MouseEventArgs) Handles picReplace4.MouseDown

        txtReplace4.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    ''' <summary>
    ''' Focusing a combo box can change its text selection, so the selection is saved before Focus
    ''' and restored after. That way the popup menu sees the selection the user had made.
    ''' </summary>
    Private Sub picEncoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncoding.MouseDown

        With cmbEncoding
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    ''' <summary>
    ''' Same selection save and restore as for cmbEncoding, here for the input encoding box.
    ''' </summary>
    Private Sub picEncodingInput_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncodingInput.MouseDown

        With cmbEncodingInput
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

End Class
