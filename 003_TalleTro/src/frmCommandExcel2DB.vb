' Edits the settings of one command that loads an Excel workbook or a delimited text file into a
' database handle. On load the dialog fills the encoding and handle lists, then restores its
' controls from garrData positions 0 to 11. On OK it checks the file and handle fields, then
' writes the same twelve values back into gData, joined by MASTER_SEP_5 in the same order. The
' form caption decides whether the Excel panel or the separator panel is shown, and the browse
' filter follows that choice. The option and checkbox handlers keep dependent controls enabled
' consistently, and each picture box focuses its field and opens the shared context menu.
Imports System.IO

Public Class frmCommandExcel2DB

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The Catch block is empty, so a short garrData or a flag text that CBool rejects stops
    ''' loading at that point silently, and any later controls keep their earlier values.
    ''' </summary>
    Private Sub frmCommandExcel2DB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim DBPreset As clsDBpreset

            'ENCODING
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
            ' ANSI is the starting choice, and garrData(11) replaces it only when that entry is
            ' not empty.
            cmbEncoding.Text = "ANSI"

            ' The two panels are always opposite, chosen by whether the caption starts with
            ' "Excel".
            panelExcel.Visible = Text.StartsWith("Excel")
            panelSeparator.Visible = Not panelExcel.Visible

            cmbHandle.Items.Clear()
            ' The list holds the dbName of every preset, but cmbHandle.Text is later set directly
            ' from garrData(3), so a saved handle that is not in the list still shows.
            For Each DBPreset In gDatabasePresets
                cmbHandle.Items.Add(DBPreset.dbName)
            Next

            txtExcelfile.Text = garrData(0)
            txtSheetName.Text = garrData(1)

            ' Any value other than "PIVOT", including an empty one, selects export mode.
            Select Case garrData(2)
                Case "PIVOT"
                    optPivot.Checked = True
                Case Else
                    optExport.Checked = True
            End Select

            cmbHandle.Text = garrData(3)

            ' Empty entries keep the designer defaults. The flags are saved as "1" or "0", which
            ' CBool reads back as True and False.
            If garrData(4) <> "" Then chkSkip.Checked = CBool(garrData(4))
            If garrData(5) <> "" Then chkUseFirstRow.Checked = CBool(garrData(5))
            If garrData(6) <> "" Then chkUseNULL.Checked = CBool(garrData(6))
            If garrData(7) <> "" Then cmbPivotType.Text = garrData(7)
            If garrData(8) <> "" Then txtRowNum.Text = garrData(8)
            If garrData(9) <> "" Then txtCustomSeparator.Text = garrData(9)
            If garrData(10) <> "" Then chkParseNumbers.Checked = CBool(garrData(10))
            If garrData(11) <> "" Then cmbEncoding.Text = garrData(11)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validation stops at the first empty required field without setting DialogResult, so the
    ''' dialog stays open. Clearing the error on success removes any mark from an earlier attempt.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If txtExcelfile.Text = "" Then
            ErrorProvider1.SetError(txtExcelfile, "Excel file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtExcelfile, "")
        End If

        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Output handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbHandle, "")
        End If

        ' The order must match the indexes read in Load: file, sheet, mode, handle, skip, first
        ' row, NULL, pivot type, row number, separator, parse numbers, encoding. With S as
        ' MASTER_SEP_5, export mode with only skip checked gives fileSsheetSEXPORTShandleS1S0S0S
        ' and then the remaining fields.
        gData = txtExcelfile.Text & MASTER_SEP_5
        gData &= txtSheetName.Text & MASTER_SEP_5

        If optExport.Checked Then
            gData &= "EXPORT" & MASTER_SEP_5
        Else
            gData &= "PIVOT" & MASTER_SEP_5
        End If

        gData &= cmbHandle.Text & MASTER_SEP_5

        If chkSkip.Checked Then
            gData &= "1" & MASTER_SEP_5
        Else
            gData &= "0" & MASTER_SEP_5
        End If

        If chkUseFirstRow.Checked Then
            gData &= "1" & MASTER_SEP_5
        Else
            gData &= "0" & MASTER_SEP_5
        End If

        If chkUseNULL.Checked Then
            gData &= "1" & MASTER_SEP_5
        Else
            gData &= "0" & MASTER_SEP_5
        End If

        gData &= cmbPivotType.Text & MASTER_SEP_5
        gData &= txtRowNum.Text & MASTER_SEP_5
        gData &= txtCustomSeparator.Text & MASTER_SEP_5

        If chkParseNumbers.Checked Then
            gData &= "1" & MASTER_SEP_5
        Else
            gData &= "0" & MASTER_SEP_5
        End If

        ' The last field has no trailing separator, so the text splits into exactly twelve fields
        ' as long as no typed value contains MASTER_SEP_5.
        gData &= cmbEncoding.Text

        ' Setting DialogResult on a form shown with ShowDialog closes it and returns this result
        ' to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Focus moves to the related field before the shared context menu opens at the click point.
    ''' </summary>
    Private Sub picHandle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown
        cmbHandle.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picExcelFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExcelFile.MouseDown
        txtExcelfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSheetName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSheetName.MouseDown
        txtSheetName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseExcel.Click
        With OpenFileDialog1
            ' The filter follows the visible panel, so text mode offers csv and txt files instead
            ' of workbooks.
            If panelExcel.Visible Then
                .Filter = "Excel workbook|*.xlsx;*.xlsm;*.xls|All files|*.*"
            Else
                .Filter = "Text files|*.csv;*.txt|All files|*.*"
            End If
            ' Path.GetDirectoryName can throw on invalid path characters, so the current text
            ' seeds the dialog only when it has none. Otherwise the file name is cleared.
            If txtExcelfile.Text <> "" And txtExcelfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtExcelfile.Text)
                .FileName = Path.GetFileName(txtExcelfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtExcelfile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Export mode enables the row options and disables the pivot type, and pivot mode does the
    ''' reverse. This handler does not consult chkSkip, so choosing export re-enables the row
    ''' controls even while skip is checked.
    ''' </summary>
    Private Sub optExport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles optExport.CheckedChanged
        chkUseFirstRow.Enabled = True
        picRowNum.Enabled = True
        txtRowNum.Enabled = True
        picPivotType.Enabled = False
        lblPivotType.Enabled = False
        cmbPivotType.Enabled = False
    End Sub

    Private Sub optPivot_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles optPivot.CheckedChanged
        chkUseFirstRow.Enabled = False
        picRowNum.Enabled = False
        txtRowNum.Enabled = False
        picPivotType.Enabled = True
        lblPivotType.Enabled = True
        cmbPivotType.Enabled = True
    End Sub

    Private Sub picPivotType_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles picPivotType.MouseDown
        cmbPivotType.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRowNum_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles picRowNum.MouseDown
        txtRowNum.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Skip and use-first-row exclude each other. Checking skip disables the row controls.
    ''' </summary>
    Private Sub chkSkip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSkip.CheckedChanged
        chkUseFirstRow.Enabled = Not chkSkip.Checked
        picRowNum.Enabled = Not chkSkip.Checked
        txtRowNum.Enabled = Not chkSkip.Checked
    End Sub

    Private Sub chkUseFirstRow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseFirstRow.CheckedChanged
        ' Checking use-first-row clears and disables skip, which fires chkSkip_CheckedChanged and
        ' re-enables the row controls.
        chkSkip.Enabled = Not chkUseFirstRow.Checked
        If chkUseFirstRow.Checked Then chkSkip.Checked = False
    End Sub

    Private Sub picCustomSeparator_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles picCustomSeparator.MouseDown
        txtCustomSeparator.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picEncoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncoding.MouseDown
        ' Focusing the combo box can change its text selection, so the selection is saved before
        ' Focus and restored afterwards.
        Dim ctl = cmbEncoding
        Dim previousSelectionStart = ctl.SelectionStart,
        previousSelectionLength = ctl.SelectionLength
        ctl.Focus()
        ctl.SelectionStart = previousSelectionStart
        ctl.SelectionLength = previousSelectionLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
