' Edits the four settings of a print-workbook command, exchanged with the caller through the
' shared gData array: index 0 is the workbook path, 1 the sheet name, 2 pages per sheet and 3 the
' printer name. Load fills the printer list, sets defaults, then lets saved values override them.
' OK checks the path, rewrites gData and closes with OK, while Cancel leaves gData untouched. Each
' picture box focuses its field and then shows the popup built by ContextPopupMenu.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandPrintXLS
    ''' <summary>
    ''' Reads gData(0) to gData(3), so the caller must size gData to at least four entries before
    ''' the form loads.
    ''' </summary>
    Private Sub frmCommandPrintXLS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'get all printer
        For Each pkInstallPrinters As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            Me.cmbPrinter.Items.Add(pkInstallPrinters)
        Next

        ' With no printers installed the combo stays blank unless gData(3) supplies a name.
        If cmbPrinter.Items.Count > 0 Then cmbPrinter.Text = cmbPrinter.Items.Item(0).ToString
        cmbPagesPerSheet.Text = "1"

        txtExcelfile.Text = gData(0)
        txtSheetName.Text = gData(1)

        ' Empty saved values keep the defaults, the first installed printer and "1".
        If gData(2) <> "" Then cmbPagesPerSheet.Text = gData(2)
        If gData(3) <> "" Then cmbPrinter.Text = gData(3)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If txtExcelfile.Text = "" Then
            ErrorProvider1.SetError(txtExcelfile, "Excel file not configured!")
            Exit Sub
        End If

        ErrorProvider1.SetError(txtExcelfile, "")

        ' ReDim without Preserve discards the old contents and leaves exactly four slots, 0 to 3.
        ReDim gData(3)
        gData(0) = txtExcelfile.Text
        gData(1) = txtSheetName.Text
        gData(2) = cmbPagesPerSheet.Text
        gData(3) = cmbPrinter.Text

        DialogResult = DialogResult.OK
    End Sub


    Private Sub cmdBrowseExcel_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcel.Click
        With OpenFileDialog1
            .Filter = "Excel workbook|*.xlsx;*.xlsm;*.xls|All files|*.*"

            ' Only a non-empty path free of invalid path characters seeds the dialog's folder and
            ' file name.
            If txtExcelfile.Text <> "" And txtExcelfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtExcelfile.Text)
                .FileName = IO.Path.GetFileName(txtExcelfile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtExcelfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picExcelFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelFile.MouseDown
        Dim popup As ContextMenuStrip

        txtExcelfile.Focus()
        popup = ContextPopupMenu(Me)

        popup.Show(sender, e.Location)
    End Sub

    Private Sub picPrinter_MouseDown(sender As Object, e As MouseEventArgs) Handles picPrinter.MouseDown
        Dim popup As ContextMenuStrip

        With cmbPrinter
            ' The selection is saved and restored so that Focus does not change it before the
            ' popup opens.
            Dim iselstart As Integer = .SelectionStart
            Dim isellength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iselstart
            .SelectionLength = isellength

            popup = ContextPopupMenu(Me)
            popup.Show(sender, e.Location)
        End With
    End Sub

    Private Sub picSheetName_MouseDown(sender As Object, e As MouseEventArgs) Handles picSheetName.MouseDown
        Dim popup As ContextMenuStrip

        txtSheetName.Focus()
        popup = ContextPopupMenu(Me)

        popup.Show(sender, e.Location)
    End Sub

    Private Sub picPagesPerSheet_MouseDown(sender As Object, e As MouseEventArgs) Handles picPagesPerSheet.MouseDown
        Dim popup As ContextMenuStrip

        With cmbPagesPerSheet
            Dim iselstart As Integer = .SelectionStart
            Dim isellength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iselstart
            .SelectionLength = isellength

            popup = ContextPopupMenu(Me)
            ' e.Location is relative to the clicked picture box, so the popup opens at the click
            ' point.
            popup.Show(sender, e.Location)
        End With
    End Sub

End Class
