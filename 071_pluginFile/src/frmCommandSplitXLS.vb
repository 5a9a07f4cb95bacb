' Edits the settings for splitting an Excel workbook into separate files, passing them through the
' shared gData array. Load copies five slots of gData into the controls. OK validates the required
' fields, rebuilds gData with the same slot layout, and closes with DialogResult.OK. Cancel leaves
' gData untouched. The radio handlers enable the sheet-name field only in specific-sheet mode. The
' icon handlers focus their text box before showing the popup menu.
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO
Imports System.ComponentModel

Friend Class frmCommandSplitXLS
    Private Sub frmCommandSplitXLS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' gData must already hold at least five elements here, or indexing throws; slots are 0
        ' workbook, 1 mode, 2 sheet, 3 output folder, 4 format.
        txtExcelfile.Text = gData(0)
        ' Any mode value other than "SPECIFIC", including empty, selects split-all. Setting
        ' Checked raises the matching CheckedChanged handler, so the sheet-name controls get the
        ' right enabled state.
        If gData(1) = "SPECIFIC" Then
            optSpecific.Checked = True
        Else
            optSplitAll.Checked = True
        End If
        txtSheetName.Text = gData(2)
        txtOutput.Text = gData(3)
        ' Only the exact value "xls" selects the 97 format; anything else falls back to 2007.
        If gData(4) = "xls" Then
            opt97.Checked = True
        Else
            opt2007.Checked = True
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If txtExcelfile.Text = "" Then
            ErrorProvider1.SetError(txtExcelfile, "Excel file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtExcelfile, "")
        End If

        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        ' The sheet name is required only in specific-sheet mode.
        If optSpecific.Checked Then
            If txtSheetName.Text = "" Then
                ErrorProvider1.SetError(txtSheetName, "Sheet name not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtSheetName, "")
            End If
        End If

        ' gData is rebuilt only after every check passes, so a failed OK leaves the caller's
        ' values intact. ReDim without Preserve discards the old contents and yields five slots, 0
        ' to 4.
        ReDim gData(4)
        gData(0) = txtExcelfile.Text
        If optSplitAll.Checked Then
            gData(1) = "ALL"
        Else
            gData(1) = "SPECIFIC"
        End If
        ' The sheet name is stored even in split-all mode, so it reappears the next time the
        ' dialog loads.
        gData(2) = txtSheetName.Text

        gData(3) = txtOutput.Text

        If opt97.Checked Then
            gData(4) = "xls"
        Else
            gData(4) = "xlsx"
        End If
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub optSpecific_CheckedChanged(sender As Object, e As EventArgs) Handles optSpecific.CheckedChanged
        picSheetName.Enabled = True
        txtSheetName.Enabled = True
    End Sub

    Private Sub optSplitAll_CheckedChanged(sender As Object, e As EventArgs) Handles optSplitAll.CheckedChanged
        picSheetName.Enabled = False
        txtSheetName.Enabled = False
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With FolderBrowserDialog1
            .Description = "Select destination folder..."
            ' Text containing "<" is not used as the starting folder, so the browser opens with no
            ' preselected path.
            If txtOutput.Text <> "" And Not txtOutput.Text.Contains("<") Then
                .SelectedPath = txtOutput.Text
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtOutput.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowseExcel_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcel.Click
        With OpenFileDialog1
            .Filter = "Excel workbook|*.xlsx;*.xlsm;*.xls|All files|*.*"
            ' A path with invalid characters would make the Path calls throw, so the dialog opens
            ' without a preset name instead.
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

    Private Sub picExcelFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelFile.MouseDown
        txtExcelfile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSheetName_MouseDown(sender As Object, e As MouseEventArgs) Handles picSheetName.MouseDown
        txtSheetName.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
