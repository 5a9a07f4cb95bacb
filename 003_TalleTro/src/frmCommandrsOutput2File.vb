' Sets up an output settings form. On load it fills the encoding, page-size, database-preset and
' conversion-table lists, then copies saved settings from the shared array
' modManagerCommon.garrData into the controls, each setting at a fixed index. Most entries are
' applied only when the stored string is non-empty, so a control keeps its earlier default
' otherwise, while file names and header or footer texts are assigned directly. After restoring,
' the form opens the tab of the first enabled output. UpdateFormat rebuilds the format list and
' offers "Worksheet" only while an existing workbook is being updated.
Partial Public Class frmCommandrsOutput2File
    Inherits System.Windows.Forms.Form

#Region " Form Events "

    Private Sub frmCommandrsOutput2File_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            ' Clearing first keeps the list to exactly these 22 names, with no duplicates of
            ' entries already present on the control.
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
            ' "Default" is only the starting choice; a stored value at index 51 replaces it later
            ' in this method.
            cmbEncoding.Text = "Default"

            ' Same 22 names as the text encoding list, though ANSI and AUTODETECT come in the
            ' other order; the saved choice is read from index 52.
            cmbXMLencoding.Items.Clear()
            cmbXMLencoding.Items.Add("Default")
            cmbXMLencoding.Items.Add("ANSI")
            cmbXMLencoding.Items.Add("AUTODETECT")
            cmbXMLencoding.Items.Add("ASCII")
            cmbXMLencoding.Items.Add("BigEndianUnicode")
            cmbXMLencoding.Items.Add("BigEndianUnicode NoBOM")
            cmbXMLencoding.Items.Add("Unicode")
            cmbXMLencoding.Items.Add("Unicode NoBOM")
            cmbXMLencoding.Items.Add("UTF32")
            cmbXMLencoding.Items.Add("UTF32 NoBOM")
            cmbXMLencoding.Items.Add("BigEndianUTF32")
            cmbXMLencoding.Items.Add("BigEndianUTF32 NoBOM")
            cmbXMLencoding.Items.Add("UTF7")
            cmbXMLencoding.Items.Add("UTF7 NoBOM")
            cmbXMLencoding.Items.Add("UTF8")
            cmbXMLencoding.Items.Add("UTF8 NoBOM")
            cmbXMLencoding.Items.Add("Codepage 437")
            cmbXMLencoding.Items.Add("Codepage 850")
            cmbXMLencoding.Items.Add("Codepage 852")
            cmbXMLencoding.Items.Add("Codepage 865")
            cmbXMLencoding.Items.Add("Codepage 1250")
            cmbXMLencoding.Items.Add("Codepage 1252")
            ' XML output starts at UTF8 unless index 52 holds a stored choice.
            cmbXMLencoding.Text = "UTF8"

            ' JSON encodings use the same names as the XML list; a stored value at index 56
            ' replaces the UTF8 default.
            cmbEncodingJSON.Items.Clear()
            cmbEncodingJSON.Items.Add("Default")
            cmbEncodingJSON.Items.Add("ANSI")
            cmbEncodingJSON.Items.Add("AUTODETECT")
            cmbEncodingJSON.Items.Add("ASCII")
            cmbEncodingJSON.Items.Add("BigEndianUnicode")
            cmbEncodingJSON.Items.Add("BigEndianUnicode NoBOM")
            cmbEncodingJSON.Items.Add("Unicode")
            cmbEncodingJSON.Items.Add("Unicode NoBOM")
            cmbEncodingJSON.Items.Add("UTF32")
            cmbEncodingJSON.Items.Add("UTF32 NoBOM")
            cmbEncodingJSON.Items.Add("BigEndianUTF32")
            cmbEncodingJSON.Items.Add("BigEndianUTF32 NoBOM")
            cmbEncodingJSON.Items.Add("UTF7")
            cmbEncodingJSON.Items.Add("UTF7 NoBOM")
            cmbEncodingJSON.Items.Add("UTF8")
            cmbEncodingJSON.Items.Add("UTF8 NoBOM")
            cmbEncodingJSON.Items.Add("Codepage 437")
            cmbEncodingJSON.Items.Add("Codepage 850")
            cmbEncodingJSON.Items.Add("Codepage 852")
            cmbEncodingJSON.Items.Add("Codepage 865")
            cmbEncodingJSON.Items.Add("Codepage 1250")
            cmbEncodingJSON.Items.Add("Codepage 1252")
            cmbEncodingJSON.Text = "UTF8"

            ' Only the three A sizes are offered; the saved size from index 60 is assigned to the
            ' text later without an emptiness check, so an empty stored value leaves the box
            ' blank.
            cmbPageSize.Items.Add("A3")
            cmbPageSize.Items.Add("A4")
            cmbPageSize.Items.Add("A5")

            cmbInputHandle.Items.Clear()
            ' objPreset is typed Object, so dbName is resolved at run time by late binding; a
            ' preset without that member throws, and the Catch at the end reports it.
            For Each objPreset As Object In modDatabaseObjects.gDatabasePresets
                cmbInputHandle.Items.Add(objPreset.dbName)
            Next

            cmbConversionTable.Items.Clear()
            For Each strTable As String In modCommonAll.GetConversionTables()
                cmbConversionTable.Items.Add(strTable)
            Next
            ' "[None]" shows until index 1 supplies a saved table name.
            cmbConversionTable.Text = "[None]"

            ' Restoring starts here: each index of garrData holds one setting as a string, and
            ' indices 6 to 8 are not read by this form. CBool accepts "True", "False" or numeric
            ' text, so any other text throws InvalidCastException and ends the restore.
            If modManagerCommon.garrData(0) <> "" Then
                cmbInputHandle.Text = modManagerCommon.garrData(0)
            End If
            If modManagerCommon.garrData(1) <> "" Then
                cmbConversionTable.Text = modManagerCommon.garrData(1)
            End If
            If modManagerCommon.garrData(2) <> "" Then
                chkFixedLength.Checked = CBool(modManagerCommon.garrData(2))
            End If
            If modManagerCommon.garrData(3) <> "" Then
                chkAddColumnNames.Checked = CBool(modManagerCommon.garrData(3))
            End If
            If modManagerCommon.garrData(4) <> "" Then
                chkAddRecordNumber.Checked = CBool(modManagerCommon.garrData(4))
            End If
            If modManagerCommon.garrData(5) <> "" Then
                ' Saved entries are joined with MASTER_SEP_6; turning each separator into CrLf
                ' puts every entry on its own line in the multiline box.
                txtFixedLengthList.Text = Replace(modManagerCommon.garrData(5), modEncryption.MASTER_SEP_6, vbCrLf)
            End If
            If modManagerCommon.garrData(9) <> "" Then
                chkEnableTextfile.Checked = CBool(modManagerCommon.garrData(9))
            End If
            ' File names are assigned even when empty, so an empty stored path clears the box
            ' instead of keeping a default.
            txtTextfile.Text = modManagerCommon.garrData(10)
            If modManagerCommon.garrData(11) <> "" Then
                txtDelimiter.Text = modManagerCommon.garrData(11)
            End If
            If modManagerCommon.garrData(12) <> "" Then
                chkCreateNewFile.Checked = CBool(modManagerCommon.garrData(12))
            End If
            txtHeaderText.Text = modManagerCommon.garrData(13)
            If modManagerCommon.garrData(14) <> "" Then
                txtEORtext.Text = modManagerCommon.garrData(14)
            End If
            ' The end-of-record text is never left blank: if both the stored value and the current
            ' text are empty, "[CrLf]" is used.
            If txtEORtext.Text = "" Then
                txtEORtext.Text = "[CrLf]"
            End If
            txtFooterText.Text = modManagerCommon.garrData(15)
            If modManagerCommon.garrData(16) <> "" Then
                txtEOFtext.Text = modManagerCommon.garrData(16)
            End If
            If modManagerCommon.garrData(17) <> "" Then
                chkEnableWord.Checked = CBool(modManagerCommon.garrData(17))
            End If
            txtWordFile.Text = modManagerCommon.garrData(18)
            If modManagerCommon.garrData(19) <> "" Then
                txtDelimiterWord.Text = modManagerCommon.garrData(19)
            End If
            If modManagerCommon.garrData(20) <> "" Then
                chkCreateNewWord.Checked = CBool(modManagerCommon.garrData(20))
            End If
            txtHeaderWord.Text = modManagerCommon.garrData(21)
            If modManagerCommon.garrData(22) <> "" Then
                txtEORword.Text = modManagerCommon.garrData(22)
            End If
            txtFooterWord.Text = modManagerCommon.garrData(23)
            If modManagerCommon.garrData(24) <> "" Then
                txtEOFword.Text = modManagerCommon.garrData(24)
            End If
            If modManagerCommon.garrData(25) <> "" Then
                ' Only the exact lowercase words "portrait" and "landscape" select an option; any
                ' other value leaves both option buttons unchanged.
                Select Case modManagerCommon.garrData(25)
                    Case "portrait"
                        optPortrait.Checked = True
                    Case "landscape"
                        optLandscape.Checked = True
                End Select
            End If
            If modManagerCommon.garrData(26) <> "" Then
                chkEnableExcel.Checked = CBool(modManagerCommon.garrData(26))
            End If
            txtExcelFile.Text = modManagerCommon.garrData(27)
            If modManagerCommon.garrData(28) <> "" Then
                txtWorksheet.Text = modManagerCommon.garrData(28)
            End If
            If modManagerCommon.garrData(29) <> "" Then
                chkUpdateExistingWorkbook.Checked = CBool(modManagerCommon.garrData(29))
            End If
            If modManagerCommon.garrData(30) <> "" Then
                chkCreateWorksheet.Checked = CBool(modManagerCommon.garrData(30))
            End If
            If modManagerCommon.garrData(31) <> "" Then
                chkClearCellsOnly.Checked = CBool(modManagerCommon.garrData(31))
            End If
            If modManagerCommon.garrData(32) <> "" Then
                txtStartCell.Text = modManagerCommon.garrData(32)
            End If
            If modManagerCommon.garrData(33) <> "" Then
                txtStartRow.Text = modManagerCommon.garrData(33)
            End If
            If modManagerCommon.garrData(34) <> "" Then
                txtClearCellsStart.Text = modManagerCommon.garrData(34)
            End If
            If modManagerCommon.garrData(35) <> "" Then
                txtClearCellsEnd.Text = modManagerCommon.garrData(35)
            End If
            If modManagerCommon.garrData(36) <> "" Then
                chkClearCells.Checked = CBool(modManagerCommon.garrData(36))
            End If
            If modManagerCommon.garrData(37) <> "" Then
                chkEnableExcelInternal.Checked = CBool(modManagerCommon.garrData(37))
            End If
            txtExcelInternal.Text = modManagerCommon.garrData(38)
            If modManagerCommon.garrData(39) <> "" Then
                txtSheetInternal.Text = modManagerCommon.garrData(39)
            End If
            If modManagerCommon.garrData(40) <> "" Then
                chkEnableXML.Checked = CBool(modManagerCommon.garrData(40))
            End If
            txtXMLfile.Text = modManagerCommon.garrData(41)
            txtXMLschema.Text = modManagerCommon.garrData(42)
            If modManagerCommon.garrData(43) <> "" Then
                chkInlineXSD.Checked = CBool(modManagerCommon.garrData(43))
            End If
            If modManagerCommon.garrData(44) <> "" Then
                txtPreMacro.Text = modManagerCommon.garrData(44)
            End If
            If modManagerCommon.garrData(45) <> "" Then
                txtPostMacro.Text = modManagerCommon.garrData(45)
            End If
            If modManagerCommon.garrData(46) <> "" Then
                chkSQLserverXML.Checked = CBool(modManagerCommon.garrData(46))
            End If
            ' Cell type falls back to "Normal" when nothing is stored.
            If modManagerCommon.garrData(47) <> "" Then
                cmbCellType.Text = modManagerCommon.garrData(47)
            Else
                cmbCellType.Text = "Normal"
            End If
            If modManagerCommon.garrData(48) <> "" Then
                ' Index 48 holds the grid rows: entries are split on MASTER_SEP_6 and each entry
                ' on MASTER_SEP_7 into name, type and value. For example "B2", "Normal" and
                ' "Total" joined by MASTER_SEP_7 become one row B2 | Normal | Total. An entry with
                ' fewer than three parts raises an index error, which the Catch reports.
                Dim arrCells As String() = Split(modManagerCommon.garrData(48), modEncryption.MASTER_SEP_6, -1, CompareMethod.Text)
                For Each strCell As String In arrCells
                    ' Empty entries, such as one after a trailing separator, are skipped.
                    If strCell <> "" Then
                        ' The row is built by hand with its three cells in column order; each
                        ' combo cell gets its own item list before its value is set.
                        Dim rowCell As New System.Windows.Forms.DataGridViewRow()
                        Dim arrParts As String() = Split(strCell, modEncryption.MASTER_SEP_7, -1, CompareMethod.Text)
                        Dim cellName As New System.Windows.Forms.DataGridViewTextBoxCell()
                        Dim cellType As New System.Windows.Forms.DataGridViewComboBoxCell()
                        Dim cellValue As New System.Windows.Forms.DataGridViewTextBoxCell()
                        cellName.Value = arrParts(0)
                        cellType.Items.Add("Normal")
                        cellType.Items.Add("Hyperlink")
                        cellType.Items.Add("AutoDetect")
                        If cellType.Items.Contains(arrParts(1)) Then
                            cellType.Value = arrParts(1)
                        End If
                        cellType.Value = arrParts(1)
                        cellValue.Value = arrParts(2)
                        rowCell.Cells.Add(cellName)
                        rowCell.Cells.Add(cellType)
                        rowCell.Cells.Add(cellValue)
                        gridCells.Rows.Add(rowCell)
                    End If
                Next
            End If
            If modManagerCommon.garrData(49) <> "" Then
                chkFormatXML.Checked = CBool(modManagerCommon.garrData(49))
            End If
            If modManagerCommon.garrData(50) <> "" Then
                chkAutoCreate.Checked = CBool(modManagerCommon.garrData(50))
            End If
            If modManagerCommon.garrData(51) <> "" Then
                ' Stored encodings are applied only after the lists are filled, so a valid saved
                ' name matches an existing item.
                cmbEncoding.Text = modManagerCommon.garrData(51)
            End If
            If modManagerCommon.garrData(52) <> "" Then
                cmbXMLencoding.Text = modManagerCommon.garrData(52)
            End If
            If modManagerCommon.garrData(53) <> "" Then
                ' Only the format text is restored here; the list of formats itself comes from
                ' UpdateFormat.
                cmbFormat.Text = modManagerCommon.garrData(53)
            End If
            If modManagerCommon.garrData(54) <> "" Then
                chkEnableJSON.Checked = CBool(modManagerCommon.garrData(54))
            End If
            txtJSONoutput.Text = modManagerCommon.garrData(55)
            If modManagerCommon.garrData(56) <> "" Then
                cmbEncodingJSON.Text = modManagerCommon.garrData(56)
            End If
            If modManagerCommon.garrData(57) <> "" Then
                chkEnablePDF.Checked = CBool(modManagerCommon.garrData(57))
            End If
            txtPDFfile.Text = modManagerCommon.garrData(58)
            If modManagerCommon.garrData(59) <> "" Then
                ' Index 59 packs five flags as single characters: gridlines, horizontal centering,
                ' vertical centering, portrait and fit to page. For example "10110" turns on
                ' gridlines, vertical centering and portrait, and leaves the others off. A string
                ' shorter than five characters makes Substring throw.
                chkPrintGridlines.Checked = CBool(modManagerCommon.garrData(59).Substring(0, 1))
                chkHorizontalCentered.Checked = CBool(modManagerCommon.garrData(59).Substring(1, 1))
                chkVerticalCentered.Checked = CBool(modManagerCommon.garrData(59).Substring(2, 1))
                optPDFportrait.Checked = CBool(modManagerCommon.garrData(59).Substring(3, 1))
                ' Landscape is always set to the opposite of portrait, so exactly one PDF
                ' orientation is chosen.
                optPDFlandscape.Checked = Not optPDFportrait.Checked
                chkFitToPage.Checked = CBool(modManagerCommon.garrData(59).Substring(4, 1))
            End If
            cmbPageSize.Text = modManagerCommon.garrData(60)
            If modManagerCommon.garrData(61) <> "" Then
                txtFitWorksheetHeightToPages.Text = modManagerCommon.garrData(61)
            End If
            If modManagerCommon.garrData(62) <> "" Then
                txtFitWorksheetWidthToPages.Text = modManagerCommon.garrData(62)
            End If

            ' The first enabled output in this fixed order picks the page: text file, internal
            ' Excel, Excel, Word, XML, JSON, PDF. With both Word and PDF enabled, the Word page
            ' opens. With none enabled, the navigator keeps its current page.
            If chkEnableTextfile.Checked Then
                navOutput.SelectedPage = pageTextfile
            ElseIf chkEnableExcelInternal.Checked Then
                navOutput.SelectedPage = pageExcelInternal
            ElseIf chkEnableExcel.Checked Then
                navOutput.SelectedPage = pageExcel
            ElseIf chkEnableWord.Checked Then
                navOutput.SelectedPage = pageWord
            ElseIf chkEnableXML.Checked Then
                navOutput.SelectedPage = pageXML
            ElseIf chkEnableJSON.Checked Then
                navOutput.SelectedPage = pageJSON
            ElseIf chkEnablePDF.Checked Then
                navOutput.SelectedPage = pagePDF
            End If

        Catch ex As Exception
            ' Any failure in the restore ends it at the failing step; the form still opens with
            ' the controls filled up to that point.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Rebuilds the format choices and keeps the current selection where it is still allowed. For
    ''' example "Worksheet" with chkUpdateExistingWorkbook unchecked becomes "Normal", while
    ''' "Detect" stays as it is.
    ''' </summary>
    Private Sub UpdateFormat()

        ' The current text is saved first so it can be put back after Items.Clear empties the
        ' list.
        Dim strFormat As String = cmbFormat.Text

        cmbFormat.Items.Clear()
        cmbFormat.Items.Add("Normal")
        cmbFormat.Items.Add("Detect")
        cmbFormat.Items.Add("Recordset")

        ' "Worksheet" is listed only while an existing workbook is being updated; otherwise a
        ' saved "Worksheet" choice would no longer match any item.
        If chkUpdateExistingWorkbook.Checked Then
            cmbFormat.Items.Add("Worksheet")
        Else
            If strFormat = "Worksheet" Then
                strFormat = "Normal"
            End If
        End If

        ' The saved text is put back, or "Normal" if "Worksheet" was removed above.
        cmbFormat.Text = strFormat

    End Sub

#End Region 'Methods

End Class
