''' <summary>
''' Edits the nine-string shared gData array that configures an Excel-to-PDF export command. On
''' load, the form copies gData into its controls. OK checks that both file paths are filled,
''' rebuilds gData from the controls and sets DialogResult so the caller can read the new values.
''' Check boxes are stored as "1" or "0" and read back with CBool. The browse buttons and picture
''' icons only help fill the text boxes.
''' </summary>
Friend Class frmCommandExportXLS2PDF


	Private Sub frmCommandExportXLS2PDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		' gData must already hold at least nine elements (indexes 0 to 8), or loading fails. Empty
		' flag or DPI entries leave the designer defaults in place.
		Me.txtExcelfile.Text = gData(0)
		Me.txtPDFoutput.Text = gData(1)
		' CBool("1") gives True and CBool("0") gives False, matching what cmdOk_Click writes.
		If gData(2) <> "" Then chkAlwaysOverwrite.Checked = CBool(gData(2))
		If gData(3) <> "" Then chkAutoCreate.Checked = CBool(gData(3))
		If gData(4) <> "" Then txtDPI.Text = gData(4)
		Me.txtSheetNames.Text = gData(5)
		If gData(6) <> "" Then chkIncludeHidden.Checked = CBool(gData(6))
		Me.txtFromPage.Text = gData(7)
		Me.txtToPage.Text = gData(8)

	End Sub

	Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

		' Each missing path stops the save and flags its box, so gData stays unchanged. The error
		' is cleared once that path is filled.
		If txtExcelfile.Text = "" Then
			ErrorProvider1.SetError(txtExcelfile, "Excel file not configured!")
			Exit Sub
		Else
			ErrorProvider1.SetError(txtExcelfile, "")
		End If

		If txtPDFoutput.Text = "" Then
			ErrorProvider1.SetError(txtPDFoutput, "PDF output file not configured!")
			Exit Sub
		Else
			ErrorProvider1.SetError(txtPDFoutput, "")
		End If

		' ReDim without Preserve throws away the old contents and leaves nine empty slots, indexes
		' 0 to 8, in the order the Load handler reads them.
		ReDim gData(8)
		gData(0) = txtExcelfile.Text
		gData(1) = txtPDFoutput.Text
		If chkAlwaysOverwrite.Checked = True Then
			gData(2) = "1"
		Else
			gData(2) = "0"
		End If
		If chkAutoCreate.Checked = True Then
			gData(3) = "1"
		Else
			gData(3) = "0"
		End If
		gData(4) = txtDPI.Text
		gData(5) = txtSheetNames.Text
		If chkIncludeHidden.Checked = True Then
			gData(6) = "1"
		Else
			gData(6) = "0"
		End If
		gData(7) = txtFromPage.Text
		gData(8) = txtToPage.Text

		' Setting DialogResult closes a modally shown form and reports success to the caller.
		Me.DialogResult = DialogResult.OK
	End Sub

	Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
		Me.DialogResult = DialogResult.Cancel
	End Sub

	Private Sub cmdBrowseExcel_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcel.Click
		With Me.OpenFileDialog1
			.Filter = "Excel workbook|*.xls;*.xlsx|All files|*.*"
			' The dialog starts from the current file's folder and name only when the text is
			' non-empty and has no invalid path characters. Otherwise the dialog opens with a
			' blank file name.
			If Me.txtExcelfile.Text <> "" And Me.txtExcelfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = IO.Path.GetDirectoryName(Me.txtExcelfile.Text)
				.FileName = IO.Path.GetFileName(Me.txtExcelfile.Text)
			Else
				.FileName = ""
			End If
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				Me.txtExcelfile.Text = .FileName
			End If
		End With

	End Sub

	Private Sub cmdBrowsePDF_Click(sender As Object, e As EventArgs) Handles cmdBrowsePDF.Click
		With Me.SaveFileDialog1
			.Filter = "PDF files|*.pdf|All files|*.*"
			If Me.txtPDFoutput.Text <> "" And Me.txtPDFoutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = IO.Path.GetDirectoryName(Me.txtPDFoutput.Text)
				.FileName = IO.Path.GetFileName(Me.txtPDFoutput.Text)
			Else
				.FileName = ""
			End If
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				Me.txtPDFoutput.Text = .FileName
			End If
		End With

	End Sub

	Private Sub picExcelFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelFile.MouseDown
		txtExcelfile.Focus()
		' Focus moves to the paired text box before the shared popup menu opens at the click
		' point.
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picFromPage_MouseDown(sender As Object, e As MouseEventArgs) Handles picFromPage.MouseDown
		txtFromPage.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picPDFoutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picPDFoutput.MouseDown
		txtPDFoutput.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picToPage_MouseDown(sender As Object, e As MouseEventArgs) Handles picToPage.MouseDown
		txtToPage.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picDPI_MouseDown(sender As Object, e As MouseEventArgs) Handles picDPI.MouseDown
		txtDPI.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSheetNames_MouseDown(sender As Object, e As MouseEventArgs) Handles picSheetNames.MouseDown
		txtSheetNames.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub
End Class
