' Edits one export command's ten settings, held in the shared string array gData, through a
' dialog. Load copies gData into the controls, and OK checks that both file paths are filled
' before it rebuilds gData and closes with OK. Cancel leaves gData untouched. The browse buttons
' open file dialogs seeded from the current paths. The picture boxes focus their matching text box
' and show the popup menu from modPopupMenus.
Imports System.IO

Public Class frmCommandExportXLS2HTML

    Private Sub frmCommandExportXLS2HTML_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' gData must already hold at least ten entries: indexes 0 to 9 map to the Excel path, HTML
        ' path, two flags, sheet name, skip-first flag, skip-rows flag and value, and skip-columns
        ' flag and value.
        txtExcelfile.Text = gData(0)
        txtHTMLoutput.Text = gData(1)

        ' An empty flag leaves the designer default checked state. Otherwise the stored "1" or "0"
        ' converts implicitly to True or False.
        If gData(2) <> "" Then chkAlwaysOverwrite.Checked = gData(2)
        If gData(3) <> "" Then chkAutoCreate.Checked = gData(3)

        txtSheetName.Text = gData(4)

        If gData(5) <> "" Then chkSkipFirst.Checked = gData(5)
        If gData(6) <> "" Then chkSkipRows.Checked = gData(6)
        txtSkipRows.Text = gData(7)
        If gData(8) <> "" Then chkSkipColumns.Checked = gData(8)
        txtSkipColumns.Text = gData(9)
        
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Each missing path sets its error marker and stops, leaving the dialog open. A filled
        ' path clears any earlier marker.
        If txtExcelfile.Text = "" Then
            ErrorProvider1.SetError(txtExcelfile, "Excel file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtExcelfile, "")
        End If

        If txtHTMLoutput.Text = "" Then
            ErrorProvider1.SetError(txtHTMLoutput, "HTML output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtHTMLoutput, "")
        End If

        ' New String(9) gives ten slots (0 to 9), matching the indexes Load reads. gData is
        ' replaced rather than edited in place.
        gData = New String(9) {}
        gData(0) = txtExcelfile.Text
        gData(1) = txtHTMLoutput.Text

        ' Flags are stored as "1" or "0" so Load can convert them back to Boolean.
        If chkAlwaysOverwrite.Checked = True Then gData(2) = "1" Else gData(2) = "0"
        If chkAutoCreate.Checked = True Then gData(3) = "1" Else gData(3) = "0"

        gData(4) = txtSheetName.Text

        If chkSkipFirst.Checked = True Then gData(5) = "1" Else gData(5) = "0"
        If chkSkipRows.Checked = True Then gData(6) = "1" Else gData(6) = "0"
        gData(7) = txtSkipRows.Text
        If chkSkipColumns.Checked = True Then gData(8) = "1" Else gData(8) = "0"
        gData(9) = txtSkipColumns.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseExcel_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcel.Click

        With OpenFileDialog1
            .Filter = "Excel workbook|*.xlsx;*.xlsm;*.xls|All files|*.*"

            ' Paths holding characters that Path rejects are skipped, so the dialog opens with no
            ' file name instead of failing.
            If txtExcelfile.Text <> "" And txtExcelfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                'Get the folder name
                .InitialDirectory = Path.GetDirectoryName(txtExcelfile.Text)
                .FileName = Path.GetFileName(txtExcelfile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtExcelfile.Text = .FileName
            End If
        End With

    End Sub


    ''' <summary>
    ''' Despite its name, this button chooses the HTML output file through the save dialog.
    ''' </summary>
    Private Sub cmdBrowseCSV_Click(sender As Object, e As EventArgs) Handles cmdBrowseCSV.Click

        With SaveFileDialog1
            .Filter = "HTML files|*.HTML|All files|*.*"

            If txtHTMLoutput.Text <> "" And txtHTMLoutput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                'Get the folder name
                .InitialDirectory = Path.GetDirectoryName(txtHTMLoutput.Text)
                .FileName = Path.GetFileName(txtHTMLoutput.Text)
            Else
                .FileName = ""
            End If

            ' A cancelled dialog keeps the existing text.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtHTMLoutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picExcelFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelFile.MouseDown
        txtExcelfile.Focus()
        ' The popup opens at the click point, measured relative to the picture box that raised the
        ' event.
        modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picHTMLoutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picHTMLoutput.MouseDown
        txtHTMLoutput.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSheetName_MouseDown(sender As Object, e As MouseEventArgs) Handles picSheetName.MouseDown
        txtSheetName.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSkipColumns_MouseDown(sender As Object, e As MouseEventArgs) Handles picSkipColumns.MouseDown
        txtSkipColumns.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSkipRows_MouseDown(sender As Object, e As MouseEventArgs) Handles picSkipRows.MouseDown
        txtSkipRows.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
End Class
