''' <summary>
''' Dialog that edits the settings of an XSL transform command, swapping them with its caller
''' through the shared string array gData. On load the combo boxes get defaults and the encoding
''' list is filled, then each non-empty gData slot overrides its control; slots 0 to 2 hold the
''' input, stylesheet and output paths, and the rest hold options, with check boxes kept as "1" or
''' "0". OK checks four required fields, rebuilds gData with thirteen slots and returns
''' DialogResult.OK; Cancel returns without writing gData. Browse buttons seed file dialogs from the
''' current path, and the small picture boxes focus their field and open the menu from
''' ContextPopupMenu(Me).
''' </summary>
Friend Class frmCommandXslTransform

    Private Sub frmCommandXslTransform_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Defaults are set before gData is read, so they remain whenever the matching slot is
        ' empty.
        cmbCLreader.Text = "Auto"
        cmbCLwriter.Text = "Auto"
        cmbDTDprocessing.Text = "Ignore"
        cmbNewlineHandling.Text = "None"

        ' Cleared first so the list holds only the entries added here, in this order.
        cmbTextEncoding.Items.Clear()
        cmbTextEncoding.Items.Add("Default")
        cmbTextEncoding.Items.Add("AUTODETECT")
        cmbTextEncoding.Items.Add("ANSI")
        cmbTextEncoding.Items.Add("ASCII")
        cmbTextEncoding.Items.Add("BigEndianUnicode")
        cmbTextEncoding.Items.Add("BigEndianUnicode NoBOM")
        cmbTextEncoding.Items.Add("Unicode")
        cmbTextEncoding.Items.Add("Unicode NoBOM")
        cmbTextEncoding.Items.Add("UTF7")
        cmbTextEncoding.Items.Add("UTF7 NoBOM")
        cmbTextEncoding.Items.Add("UTF8")
        cmbTextEncoding.Items.Add("UTF8 NoBOM")
        cmbTextEncoding.Items.Add("UTF32")
        cmbTextEncoding.Items.Add("UTF32 NoBOM")
        cmbTextEncoding.Items.Add("BigEndianUTF32")
        cmbTextEncoding.Items.Add("BigEndianUTF32 NoBOM")
        cmbTextEncoding.Items.Add("Codepage 437")
        cmbTextEncoding.Items.Add("Codepage 850")
        cmbTextEncoding.Items.Add("Codepage 852")
        cmbTextEncoding.Items.Add("Codepage 865")
        cmbTextEncoding.Items.Add("Codepage 1250")
        cmbTextEncoding.Items.Add("Codepage 1252")
        cmbTextEncoding.Items.Add("ISO-8859-1")

        ' A stored encoding in gData(4) replaces this starting choice below.
        cmbTextEncoding.Text = "Default"

        'fill in data
        txtXMLinput.Text = gData(0)
        ' Path slots are copied even when empty, unlike the option slots, which are applied only
        ' when non-empty.
        txtStylesheet.Text = gData(1)
        txtXMLoutput.Text = gData(2)
        ' CBool turns the "1"/"0" written by cmdOk_Click back into a Boolean; it also accepts
        ' "True"/"False", but other text throws InvalidCastException.
        If gData(3) <> "" Then chkScript.Checked = CBool(gData(3))
        If gData(4) <> "" Then cmbTextEncoding.Text = gData(4)
        If gData(5) <> "" Then cmbCLreader.Text = gData(5)
        If gData(6) <> "" Then cmbDTDprocessing.Text = gData(6)
        If gData(7) <> "" Then cmbCLwriter.Text = gData(7)
        If gData(8) <> "" Then chkEnableDocumentFunction.Checked = CBool(gData(8))
        If gData(9) <> "" Then cmbNewlineHandling.Text = gData(9)
        If gData(10) <> "" Then chkIndent.Checked = CBool(gData(10))
        If gData(11) <> "" Then chkAddDeclaration.Checked = CBool(gData(11))
        ' Slot 12 is the highest read, so gData must have an upper bound of at least 12 when the
        ' form loads.
        If gData(12) <> "" Then chkProcesVariables.Checked = CBool(gData(12))

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Setting DialogResult closes a modal form; gData keeps whatever the caller passed in.
        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Checks run in the order input, output, stylesheet, encoding and stop at the first empty
        ' one; each passing field's error icon is cleared, while an error on a later field stays
        ' shown until the checks reach it.
        If txtXMLinput.Text = "" Then
            ErrorProvider1.SetError(txtXMLinput, "XML input not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLinput, "")
        End If

        If txtXMLoutput.Text = "" Then
            ErrorProvider1.SetError(txtXMLoutput, "XML output not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLoutput, "")
        End If

        If txtStylesheet.Text = "" Then
            ErrorProvider1.SetError(txtStylesheet, "Xsl stylesheet not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtStylesheet, "")
        End If

        If cmbTextEncoding.Text = "" Then
            ErrorProvider1.SetError(cmbTextEncoding, "Encoding not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbTextEncoding, "")
        End If

        'Now save all data in the array
        ReDim gData(12)

        ' The ReDim above drops the old contents and gives indices 0 to 12, the same slots the
        ' Load handler reads, and every slot is filled again below.
        gData(0) = txtXMLinput.Text
        gData(1) = txtStylesheet.Text
        gData(2) = txtXMLoutput.Text
        ' Check boxes are stored as "1" or "0", so the Load handler's CBool turns them back into
        ' the same state.
        If chkScript.Checked = True Then gData(3) = "1" Else gData(3) = "0"
        gData(4) = cmbTextEncoding.Text
        gData(5) = cmbCLreader.Text
        gData(6) = cmbDTDprocessing.Text
        gData(7) = cmbCLwriter.Text
        If chkEnableDocumentFunction.Checked = True Then gData(8) = "1" Else gData(8) = "0"
        gData(9) = cmbNewlineHandling.Text
        If chkIndent.Checked = True Then gData(10) = "1" Else gData(10) = "0"
        If chkAddDeclaration.Checked = True Then gData(11) = "1" Else gData(11) = "0"
        If chkProcesVariables.Checked = True Then gData(12) = "1" Else gData(12) = "0"

        'Return to parent form
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdBrowseXMLoutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseXMLoutput.Click
        With SaveFileDialog1
            .Filter = "XML files|*.xml|HTML files|*.html|All files|*.*"
            ' The dialog is seeded only when the path has no invalid characters, since
            ' GetDirectoryName would throw on them; a bare name such as "out.xml" gives an empty
            ' directory and only the file name is preset.
            If txtXMLoutput.Text <> "" And txtXMLoutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLoutput.Text)
                .FileName = IO.Path.GetFileName(txtXMLoutput.Text)
            Else
                ' With no usable path the name is cleared, so the save dialog never offers a name
                ' left over from an earlier browse.
                .FileName = ""
            End If
            ' The text box changes only on OK; cancelling the dialog keeps the current path.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLoutput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseXMLinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseXMLinput.Click
        ' OpenFileDialog1 serves both the input and stylesheet buttons, and with no Else branch an
        ' empty or invalid path leaves the name and folder from its last use in place.
        With OpenFileDialog1
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            If txtXMLinput.Text <> "" And txtXMLinput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLinput.Text)
                ' The name is preset with its extension.
                .FileName = IO.Path.GetFileName(txtXMLinput.Text)
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLinput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseStylesheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseStylesheet.Click
        With OpenFileDialog1
            .Filter = "XSL files (*.xsl)|*.xsl|All files (*.*)|*.*"
            ' Same seeding as for the input path, with the filter limited to XSL files.
            If txtStylesheet.Text <> "" And txtStylesheet.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtStylesheet.Text)
                .FileName = IO.Path.GetFileName(txtStylesheet.Text)
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtStylesheet.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picStylesheet_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picStylesheet.MouseDown
        ' The matching text box is focused before the menu opens; e.Location is relative to the
        ' picture box, which is the control the menu is shown against.
        txtStylesheet.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picXMLinput_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picXMLinput.MouseDown
        txtXMLinput.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picXMLoutput_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picXMLoutput.MouseDown
        txtXMLoutput.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picEncoding_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picEncoding.MouseDown
        ' The combo box's caret and selection are saved here and set back after Focus, so focusing
        ' it does not change what the user had selected.
        Dim curStart As Integer
        Dim curLength As Integer
        With cmbTextEncoding
            curStart = .SelectionStart
            curLength = .SelectionLength
            .Focus()
            .SelectionStart = curStart
            .SelectionLength = curLength
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Same focus-and-restore pattern as for the encoding box, applied to the reader combo box.
    ''' </summary>
    Private Sub picCLreader_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picCLreader.MouseDown
        Dim curStart As Integer
        Dim curLength As Integer
        With cmbCLreader
            curStart = .SelectionStart
            curLength = .SelectionLength
            .Focus()
            .SelectionStart = curStart
            .SelectionLength = curLength
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Same pattern for the writer combo box.
    ''' </summary>
    Private Sub picCLwriter_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picCLwriter.MouseDown
        Dim curStart As Integer
        Dim curLength As Integer
        With cmbCLwriter
            curStart = .SelectionStart
            curLength = .SelectionLength
            .Focus()
            .SelectionStart = curStart
            .SelectionLength = curLength
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Same pattern for the DTD processing combo box.
    ''' </summary>
    Private Sub picDTDprocessing_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDTDprocessing.MouseDown
        Dim curStart As Integer
        Dim curLength As Integer
        With cmbDTDprocessing
            curStart = .SelectionStart
            curLength = .SelectionLength
            .Focus()
            .SelectionStart = curStart
            .SelectionLength = curLength
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Same pattern for the newline handling combo box; the menu then opens at the click point.
    ''' </summary>
    Private Sub picNewlineHandling_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picNewlineHandling.MouseDown
        Dim curStart As Integer
        Dim curLength As Integer
        With cmbNewlineHandling
            curStart = .SelectionStart
            curLength = .SelectionLength
            .Focus()
            .SelectionStart = curStart
            .SelectionLength = curLength
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

End Class
