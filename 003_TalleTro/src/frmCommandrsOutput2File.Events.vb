' Event handlers for a dialog that collects settings for writing output to a text file, a Word
' document, an Excel workbook, an internal Excel workbook, XML, JSON and PDF. On OK, the dialog
' checks that a source handle is set and may warn about an empty end-of-record text. It then
' writes every control's value into the shared gData string and sets DialogResult to OK. gData is
' purely positional: fields are split by MASTER_SEP_5, list items by MASTER_SEP_6 and grid cells
' by MASTER_SEP_7, so adding, removing or reordering any append shifts every later field. The
' other handlers enable or disable control groups as checkboxes change, fill SaveFileDialog1 from
' the current path before browsing, and make each small icon focus its field and open
' ContextPopupMenu at the click point.
Partial Public Class frmCommandrsOutput2File
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates first, then builds gData. An early Exit Sub skips both the serialization and the
    ''' DialogResult assignment at the end, so a rejected click leaves gData untouched by this
    ''' handler.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        'check for correct settings
        If cmbInputHandle.Text = "" Then
            ' The check is only for an empty string, so a handle made only of spaces passes.
            ' Setting an empty message on the next branch clears the icon left by an earlier
            ' failed attempt.
            ErrorProvider1.SetError(cmbInputHandle, "Source Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbInputHandle, "")
        End If
        'warning for empty EOR string
        If chkEnableTextfile.Checked Then
            ' The navigator switches to the text-file page whenever text output is enabled, even
            ' if no warning follows. This way the page is on screen before the prompt and before
            ' txtEORtext gets focus.
            navOutput.SelectedPage = pageTextfile
            If txtEORtext.Text = "" Then
                ' Only the text-file EOR is checked; the Word EOR field is serialized without any
                ' warning. Answering Yes continues with an empty EOR, and answering No returns
                ' focus to the field and keeps the dialog open.
                If MessageBox.Show("""End Of Record"" is empty! Are you sure about this?" & vbNewLine & vbNewLine & "[CrLf] is commonly used. Continue anyway?", "EOR Empty!", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    txtEORtext.Focus()
                    Exit Sub
                End If
            End If
        End If
        'return values
        gData = cmbInputHandle.Text & MASTER_SEP_5
        gData &= cmbConversionTable.Text & MASTER_SEP_5
        ' Checkboxes become "1" or "0". For example, fixed length on, column names off and record
        ' numbers on append "1", S5, "0", S5, "1", S5, where S5 is MASTER_SEP_5.
        If chkFixedLength.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        If chkAddColumnNames.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        If chkAddRecordNumber.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        ' A multi-line list turns into a single field. For example, the lines "10", "20" and "5"
        ' become "10", MASTER_SEP_6, "20", MASTER_SEP_6, "5". Only full vbNewLine pairs are
        ' replaced.
        gData &= Replace(txtFixedLengthList.Text, vbNewLine, MASTER_SEP_6) & MASTER_SEP_5

        ' The three empty fields keep a fixed count of separators, so everything after them stays
        ' at the same position.
        gData &= "" & MASTER_SEP_5 'reserved
        gData &= "" & MASTER_SEP_5 'reserved
        gData &= "" & MASTER_SEP_5 'reserved

        ' Text-file settings, in order: enable flag, path, delimiter, create-new flag, then
        ' header, end-of-record, footer and end-of-file texts. These texts are stored verbatim, so
        ' a separator character typed into them would split the field.
        If chkEnableTextfile.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtTextfile.Text & MASTER_SEP_5
        gData &= txtDelimiter.Text & MASTER_SEP_5
        If chkCreateNewFile.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtHeaderText.Text & MASTER_SEP_5
        gData &= txtEORtext.Text & MASTER_SEP_5
        gData &= txtFooterText.Text & MASTER_SEP_5
        gData &= txtEOFtext.Text & MASTER_SEP_5

        ' The Word settings follow the same order as the text-file block, with the page
        ' orientation added at the end.
        If chkEnableWord.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtWordFile.Text & MASTER_SEP_5
        gData &= txtDelimiterWord.Text & MASTER_SEP_5
        If chkCreateNewWord.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtHeaderWord.Text & MASTER_SEP_5
        gData &= txtEORword.Text & MASTER_SEP_5
        gData &= txtFooterWord.Text & MASTER_SEP_5
        gData &= txtEOFword.Text & MASTER_SEP_5
        ' Orientation is stored as a word, not a flag. Any state other than optPortrait being
        ' checked is written as "landscape".
        If optPortrait.Checked Then gData &= "portrait" & MASTER_SEP_5 Else gData &= "landscape" & MASTER_SEP_5

        ' Excel settings: enable flag, path, sheet name, three workbook flags, start cell, start
        ' row, clear range start and end, and finally the clear-cells flag. The clear-cells flag
        ' comes after the range, not beside the other flags.
        If chkEnableExcel.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtExcelFile.Text & MASTER_SEP_5
        gData &= txtWorksheet.Text & MASTER_SEP_5
        If chkUpdateExistingWorkbook.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        If chkCreateWorksheet.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        If chkClearCellsOnly.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtStartCell.Text & MASTER_SEP_5
        gData &= txtStartRow.Text & MASTER_SEP_5
        gData &= txtClearCellsStart.Text & MASTER_SEP_5
        gData &= txtClearCellsEnd.Text & MASTER_SEP_5
        If chkClearCells.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5

        If chkEnableExcelInternal.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtExcelInternal.Text & MASTER_SEP_5
        gData &= txtSheetInternal.Text & MASTER_SEP_5

        ' XML settings: enable flag, output path, schema path and inline-schema flag. The macro
        ' texts, the SQL Server XML flag and the cell type follow before the grid.
        If chkEnableXML.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtXMLfile.Text & MASTER_SEP_5
        gData &= txtXMLschema.Text & MASTER_SEP_5
        If chkInlineXSD.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5

        gData &= txtPreMacro.Text & MASTER_SEP_5
        gData &= txtPostMacro.Text & MASTER_SEP_5
        If chkSQLserverXML.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= cmbCellType.Text & MASTER_SEP_5
        'parse the grid for the actual input
        For Each R As DataGridViewRow In gridCells.Rows
            If R.Cells(0).Value IsNot Nothing Then
                gData &= R.Cells(0).Value.ToString & MASTER_SEP_7
                gData &= Convert.ToString(R.Cells(1).Value) & MASTER_SEP_7
                gData &= Convert.ToString(R.Cells(2).Value) & MASTER_SEP_7
                gData &= MASTER_SEP_6
            End If
        Next
        ' This separator closes the whole grid as one field. With no kept rows, the field is empty
        ' but still takes up its position.
        gData &= MASTER_SEP_5
        If chkFormatXML.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        If chkAutoCreate.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= cmbEncoding.Text & MASTER_SEP_5
        gData &= cmbXMLencoding.Text & MASTER_SEP_5
        gData &= cmbFormat.Text & MASTER_SEP_5

        If chkEnableJSON.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtJSONoutput.Text & MASTER_SEP_5
        gData &= cmbEncodingJSON.Text & MASTER_SEP_5

        If chkEnablePDF.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= txtPDFfile.Text & MASTER_SEP_5

        ' These four flags and the fit-to-page flag on the next line are appended without
        ' separators, so they form one five-digit field. For example, gridlines on, horizontal
        ' off, vertical on, portrait, fit off gives "10110".
        If chkPrintGridlines.Checked Then gData &= "1" Else gData &= "0"
        If chkHorizontalCentered.Checked Then gData &= "1" Else gData &= "0"
        If chkVerticalCentered.Checked Then gData &= "1" Else gData &= "0"
        If optPDFportrait.Checked Then gData &= "1" Else gData &= "0"
        If chkFitToPage.Checked Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= cmbPageSize.Text & MASTER_SEP_5
        gData &= txtFitWorksheetHeightToPages.Text & MASTER_SEP_5
        ' This last field gets no trailing MASTER_SEP_5, unlike every other field.
        gData &= txtFitWorksheetWidthToPages.Text

        ' On a form shown modally, setting DialogResult closes it, and the caller can then read
        ' the finished gData.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Cancel closes the dialog without touching gData.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The fixed-length list and its icon can be used only while fixed-length output is checked.
    ''' </summary>
    Private Sub chkFixedLength_CheckedChanged(sender As Object, e As EventArgs) Handles chkFixedLength.CheckedChanged
        txtFixedLengthList.Enabled = chkFixedLength.Checked
        picList.Enabled = chkFixedLength.Checked
    End Sub

    ''' <summary>
    ''' If the current path is not empty and has no invalid path characters, it fills in the
    ''' dialog's folder and file name; for example, "C:\out\data.txt" gives "C:\out" and "data.txt".
    ''' Otherwise only the file name is cleared, so InitialDirectory keeps whatever the shared
    ''' SaveFileDialog1 last held. The text box changes only when the user confirms with OK.
    ''' </summary>
    Private Sub cmdBrowseTextfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseTextfile.Click
        With SaveFileDialog1
            If txtTextfile.Text <> "" And txtTextfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtTextfile.Text)
                .FileName = IO.Path.GetFileName(txtTextfile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                txtTextfile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Focusing a combo box can change its text selection. The caret position and selection length
    ''' are saved first and restored after focusing, so the user's selection survives while the
    ''' popup menu is open.
    ''' </summary>
    Private Sub picInputHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picInputHandle.MouseDown
        With cmbInputHandle
            Dim iPos As Integer = .SelectionStart
            Dim iLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iPos
            .SelectionLength = iLen
        End With
        ' e.Location is relative to the clicked icon, which is passed along as sender.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picConversionTable_MouseDown(sender As Object, e As MouseEventArgs) Handles picConversionTable.MouseDown
        With cmbConversionTable
            Dim iPos As Integer = .SelectionStart
            Dim iLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iPos
            .SelectionLength = iLen
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Text-box icons only move focus; unlike the combo-box icons, they do not save and restore the
    ''' selection.
    ''' </summary>
    Private Sub picTextfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picTextfile.MouseDown
        txtTextfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDelimiter_MouseDown(sender As Object, e As MouseEventArgs) Handles picDelimiter.MouseDown
        txtDelimiter.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picList_MouseDown(sender As Object, e As MouseEventArgs)
        txtFixedLengthList.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Turning the enable checkbox off disables the whole navigator for that output. The values
    ''' inside stay as they are and are still serialized.
    ''' </summary>
    Private Sub chkEnableTextfile_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableTextfile.CheckedChanged
        navTextfile.Enabled = chkEnableTextfile.Checked
    End Sub

    Private Sub chkEnableExcel_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableExcel.CheckedChanged
        navExcel.Enabled = chkEnableExcel.Checked
    End Sub

    Private Sub chkEnableWord_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableWord.CheckedChanged
        navWord.Enabled = chkEnableWord.Checked
    End Sub

    Private Sub picHeaderText_MouseDown(sender As Object, e As MouseEventArgs) Handles picHeaderText.MouseDown
        txtHeaderText.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picEORtext_MouseDown(sender As Object, e As MouseEventArgs) Handles picEORtext.MouseDown
        txtEORtext.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFooterText_MouseDown(sender As Object, e As MouseEventArgs) Handles picFooterText.MouseDown
        txtFooterText.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picEOFtext_MouseDown(sender As Object, e As MouseEventArgs) Handles picEOFtext.MouseDown
        txtEOFtext.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Same browse pattern as the text file, with a filter for .doc and .docx.
    ''' </summary>
    Private Sub cmdBrowseWord_Click(sender As Object, e As EventArgs) Handles cmdBrowseWord.Click
        With SaveFileDialog1
            If txtWordFile.Text <> "" And txtWordFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtWordFile.Text)
                .FileName = IO.Path.GetFileName(txtWordFile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Microsoft Word files|*.doc;*.docx|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                txtWordFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picWordfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picWordfile.MouseDown
        txtWordFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDelimiterWord_MouseDown(sender As Object, e As MouseEventArgs) Handles picDelimiterWord.MouseDown
        txtDelimiterWord.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picHeaderWord_MouseDown(sender As Object, e As MouseEventArgs) Handles picHeaderWord.MouseDown
        txtHeaderWord.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picEORword_MouseDown(sender As Object, e As MouseEventArgs) Handles picEORword.MouseDown
        txtEORword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFooterWord_MouseDown(sender As Object, e As MouseEventArgs) Handles picFooterWord.MouseDown
        txtFooterWord.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picEOFword_MouseDown(sender As Object, e As MouseEventArgs) Handles picEOFword.MouseDown
        txtEOFword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The filter is set before the dialog is filled in; the order does not matter because both
    ''' happen before ShowDialog. All three Excel entries share one label but use different
    ''' extensions.
    ''' </summary>
    Private Sub cmdBrowseExcelFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcelFile.Click
        With SaveFileDialog1
            .Filter = "Excel workbook|*.xls|Excel workbook|*.xlsx|Excel workbook|*.xlsm|All files (*.*)|*.*"
            If txtExcelFile.Text <> "" And txtExcelFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtExcelFile.Text)
                .FileName = IO.Path.GetFileName(txtExcelFile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtExcelFile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' The three sub-options follow the update-existing-workbook checkbox. The clear range fields,
    ''' however, follow chkClearCells.Checked, so they can stay enabled while chkClearCells itself
    ''' is disabled. UpdateFormat runs after every change to this box.
    ''' </summary>
    Private Sub chkUpdateExistingWorkbook_CheckedChanged(sender As Object, e As EventArgs) Handles chkUpdateExistingWorkbook.CheckedChanged
        chkCreateWorksheet.Enabled = chkUpdateExistingWorkbook.Checked
        chkClearCellsOnly.Enabled = chkUpdateExistingWorkbook.Checked
        chkClearCells.Enabled = chkUpdateExistingWorkbook.Checked
        picClearCellsStart.Enabled = chkClearCells.Checked
        picClearCellsEnd.Enabled = chkClearCells.Checked
        txtClearCellsStart.Enabled = chkClearCells.Checked
        txtClearCellsEnd.Enabled = chkClearCells.Checked
        UpdateFormat()
    End Sub

    ''' <summary>
    ''' Repeats the range part of the handler above, so the range fields track chkClearCells no
    ''' matter which box changed.
    ''' </summary>
    Private Sub chkClearCells_CheckedChanged(sender As Object, e As EventArgs) Handles chkClearCells.CheckedChanged
        picClearCellsStart.Enabled = chkClearCells.Checked
        picClearCellsEnd.Enabled = chkClearCells.Checked
        txtClearCellsStart.Enabled = chkClearCells.Checked
        txtClearCellsEnd.Enabled = chkClearCells.Checked
    End Sub

    Private Sub picExcelfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelfile.MouseDown
        txtExcelFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picWorksheet_MouseDown(sender As Object, e As MouseEventArgs) Handles picWorksheet.MouseDown
        txtWorksheet.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picStartCell_MouseDown(sender As Object, e As MouseEventArgs) Handles picStartCell.MouseDown
        txtStartCell.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picStartRow_MouseDown(sender As Object, e As MouseEventArgs) Handles picStartRow.MouseDown
        txtStartRow.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picClearCellsStart_MouseDown(sender As Object, e As MouseEventArgs) Handles picClearCellsStart.MouseDown
        txtClearCellsStart.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picClearCellsEnd_MouseDown(sender As Object, e As MouseEventArgs) Handles picClearCellsEnd.MouseDown
        txtClearCellsEnd.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to chkEnableExcelInternal and switches the internal
    ''' Excel navigator on or off.
    ''' </summary>
    Private Sub KryptonCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableExcelInternal.CheckedChanged
        navExcelInternal.Enabled = chkEnableExcelInternal.Checked
    End Sub

    ''' <summary>
    ''' KryptonButton1 browses for the internal Excel file, with an .xlsx-only filter apart from All
    ''' files.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        With SaveFileDialog1
            If txtExcelInternal.Text <> "" And txtExcelInternal.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtExcelInternal.Text)
                .FileName = IO.Path.GetFileName(txtExcelInternal.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Excel workbook|*.xlsx|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                txtExcelInternal.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picExcelInternal_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelInternal.MouseDown
        txtExcelInternal.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSheetInternal_MouseDown(sender As Object, e As MouseEventArgs) Handles picSheetInternal.MouseDown
        txtSheetInternal.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseXML_Click(sender As Object, e As EventArgs) Handles cmdBrowseXML.Click
        With SaveFileDialog1
            If txtXMLfile.Text <> "" And txtXMLfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLfile.Text)
                .FileName = IO.Path.GetFileName(txtXMLfile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                txtXMLfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picXML_MouseDown(sender As Object, e As MouseEventArgs) Handles picXML.MouseDown
        txtXMLfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub chkEnableXML_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableXML.CheckedChanged
        navXML.Enabled = chkEnableXML.Checked
    End Sub

    ''' <summary>
    ''' A schema path is chosen through the save dialog as well, so the user can name a file that
    ''' does not exist yet.
    ''' </summary>
    Private Sub cmdBrowseSchema_Click(sender As Object, e As EventArgs) Handles cmdBrowseSchema.Click
        With SaveFileDialog1
            If txtXMLschema.Text <> "" And txtXMLschema.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLschema.Text)
                .FileName = IO.Path.GetFileName(txtXMLschema.Text)
            Else
                .FileName = ""
            End If
            .Filter = "XML schema (*.xsd)|*.xsd|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                txtXMLschema.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picXMLschema_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLschema.MouseDown
        txtXMLschema.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' When the dialog first appears, focus starts on Cancel instead of the first input field.
    ''' </summary>
    Private Sub frmCommandrsOutput2File_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cmdCancel.Focus()
    End Sub

    Private Sub picPreMacro_MouseDown(sender As Object, e As MouseEventArgs) Handles picPreMacro.MouseDown
        txtPreMacro.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPostMacro_MouseDown(sender As Object, e As MouseEventArgs) Handles picPostMacro.MouseDown
        txtPostMacro.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Turning on SQL Server XML disables the inline-schema option and all three schema path
    ''' controls, and enables format XML. Turning it off does the reverse. Disabled controls are
    ''' still serialized with their current values.
    ''' </summary>
    Private Sub chkSQLserverXML_CheckedChanged(sender As Object, e As EventArgs) Handles chkSQLserverXML.CheckedChanged
        chkInlineXSD.Enabled = Not chkSQLserverXML.Checked
        picXMLschema.Enabled = Not chkSQLserverXML.Checked
        txtXMLschema.Enabled = Not chkSQLserverXML.Checked
        cmdBrowseSchema.Enabled = Not chkSQLserverXML.Checked
        chkFormatXML.Enabled = chkSQLserverXML.Checked
    End Sub

    ''' <summary>
    ''' Same selection-preserving focus as the other combo-box icons.
    ''' </summary>
    Private Sub picCellType_MouseDown(sender As Object, e As MouseEventArgs) Handles picCellType.MouseDown
        With cmbCellType
            Dim iPos As Integer = .SelectionStart
            Dim iLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iPos
            .SelectionLength = iLen
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picEncoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncoding.MouseDown
        With cmbEncoding
            Dim iPos As Integer = .SelectionStart
            Dim iLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iPos
            .SelectionLength = iLen
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLencoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLencoding.MouseDown
        With cmbXMLencoding
            Dim iPos As Integer = .SelectionStart
            Dim iLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iPos
            .SelectionLength = iLen
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFormat_MouseDown(sender As Object, e As MouseEventArgs) Handles picFormat.MouseDown
        With cmbFormat
            Dim iPos As Integer = .SelectionStart
            Dim iLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iPos
            .SelectionLength = iLen
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
