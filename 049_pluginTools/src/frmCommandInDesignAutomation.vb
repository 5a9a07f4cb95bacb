' Lets the user edit the shared settings array gData, with slots 0 to 12, for an InDesign
' automation step. Load copies each slot into its control, and OK checks the document path,
' rebuilds the whole array from the controls and closes with DialogResult OK. Slot 7 packs six
' checkbox flags into one string of "1"/"0" characters, and slot 10 holds "DESKTOP" or "SERVER".
' The browse buttons open file or folder dialogs that start from the path already typed. The
' import button starts InDesign through COM late binding to fill the PDF preset list.
Imports System.IO


Friend Class frmCommandInDesignAutomation

	Private Sub frmCommandInDesignAutomation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Set the Current data into the dialog
		txtDocument.Text = gData(0)
		' Flags are stored as "1"/"0" and turned into Boolean by VB string conversion; an empty
		' slot leaves the checkbox at its designer default.
		If gData(2) <> "" Then chkEnable1.Checked = gData(2)
		cmbPDFpreset.Text = gData(3)
		txtPDFoutput.Text = gData(4)
		If gData(5) <> "" Then chkEnable3.Checked = gData(5)
		txtOutputDirectory.Text = gData(6)
		' Each character of slot 7 is one flag, by position: for example "101000" checks CopyFonts
		' and UpdateGraphicLinks only. Each read needs the string to be at least as long as its
		' position, which the six-character string written by OK meets.
		If gData(7) <> "" Then chkCopyFonts.Checked = gData(7).Substring(0, 1)
		If gData(7) <> "" Then chkCopyLinkedGraphics.Checked = gData(7).Substring(1, 1)
		If gData(7) <> "" Then chkUpdateGraphicLinks.Checked = gData(7).Substring(2, 1)
		If gData(7) <> "" Then chkCopyProfiles.Checked = gData(7).Substring(3, 1)
		If gData(7) <> "" Then chkIncludeFontsLinks.Checked = gData(7).Substring(4, 1)
		If gData(7) <> "" Then chkIgnorePreflightErrors.Checked = gData(7).Substring(5, 1)

		If gData(8) <> "" Then chkEnable2.Checked = gData(8)
		txtEPSoutput.Text = gData(9)
		' Any value other than exactly "SERVER", including an empty slot, selects desktop mode.
		If gData(10) = "SERVER" Then
			optServer.Checked = True
		Else
			optDesktop.Checked = True
		End If
		txtIndesign.Text = gData(11)
		' An empty slot keeps the text box's design-time value.
		If gData(12) <> "" Then txtStartupDelay.Text = gData(12)
	End Sub

	Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
		' Check user entries at this point

		If txtDocument.Text = "" Then
			' Leaving without setting DialogResult keeps the dialog open and shows the error icon
			' beside the field.
			ErrorProvider1.SetError(txtDocument, ("Document not configured!"))
			Exit Sub
		Else
			' Clears an error left over from an earlier failed OK.
			ErrorProvider1.SetError(txtDocument, "")
		End If

		' Create new data to store in the shape
		ReDim gData(12)

		' The ReDim just above discarded the old values and gave 13 empty slots, so every slot is
		' written again here; slot 1 is always stored empty.
		gData(0) = txtDocument.Text
		gData(1) = ""

		If chkEnable1.Checked = True Then
			gData(2) = "1"
		Else
			gData(2) = "0"
		End If

		gData(3) = cmbPDFpreset.Text
		gData(4) = txtPDFoutput.Text

		If chkEnable3.Checked = True Then
			gData(5) = "1"
		Else
			gData(5) = "0"
		End If

		gData(6) = txtOutputDirectory.Text

		' The flag string is built in the same position order that Load reads, with one character
		' appended per checkbox.
		If chkCopyFonts.Checked = True Then
			gData(7) = "1"
		Else
			gData(7) = "0"
		End If
		If chkCopyLinkedGraphics.Checked = True Then
			gData(7) += "1"
		Else
			gData(7) += "0"
		End If
		If chkUpdateGraphicLinks.Checked = True Then
			gData(7) += "1"
		Else
			gData(7) += "0"
		End If
		If chkCopyProfiles.Checked = True Then
			gData(7) += "1"
		Else
			gData(7) += "0"
		End If
		If chkIncludeFontsLinks.Checked = True Then
			gData(7) += "1"
		Else
			gData(7) += "0"
		End If
		If chkIgnorePreflightErrors.Checked = True Then
			gData(7) += "1"
		Else
			gData(7) += "0"
		End If

		If chkEnable2.Checked = True Then
			gData(8) = "1"
		Else
			gData(8) = "0"
		End If

		gData(9) = txtEPSoutput.Text

		' Writes the exact "SERVER" text that Load tests for.
		If optDesktop.Checked Then
			gData(10) = "DESKTOP"
		Else
			gData(10) = "SERVER"
		End If

		gData(11) = txtIndesign.Text
		gData(12) = txtStartupDelay.Text

		' Setting DialogResult closes a modal dialog; the caller then reads the rebuilt gData.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub cmdBrowseJobticket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseJobticket.Click
		With OpenFileDialog1
			' The invalid-character check keeps GetDirectoryName and GetFileName from throwing on
			' bad typed text. VB's And evaluates both sides, which is harmless here because
			' IndexOfAny also works on an empty string.
			If txtDocument.Text <> "" And txtDocument.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = Path.GetDirectoryName(txtDocument.Text)
				.FileName = Path.GetFileName(txtDocument.Text)
			Else
				.FileName = ""
			End If
			.Filter = "All files (*.*)|*.*"
			If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
				txtDocument.Text = .FileName
			End If
		End With
	End Sub

	Private Sub chkEnable1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable1.CheckedChanged
		' The panel follows the checkbox, including when Load changes Checked, so the disabled
		' sections match the stored flags.
		panelPDF.Enabled = chkEnable1.Checked
	End Sub

	Private Sub cmdBrowsePDFoutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowsePDFoutput.Click
		With SaveFileDialog1
			.Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"
			' The same dialog is shared with the EPS browse, so the filter is reset on each use.
			If txtPDFoutput.Text <> "" And txtPDFoutput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = Path.GetDirectoryName(txtPDFoutput.Text)
				.FileName = Path.GetFileName(txtPDFoutput.Text)
			Else
				.FileName = ""
			End If
			If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
				txtPDFoutput.Text = .FileName
			End If
		End With
	End Sub

	Private Sub chkEnable3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable3.CheckedChanged
		panelPackage.Enabled = chkEnable3.Checked
	End Sub

	Private Sub chkEnable2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable2.CheckedChanged
		panelEPSexport.Enabled = chkEnable2.Checked
	End Sub

	Private Sub cmdBrowseEPSoutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseEPSoutput.Click
		With SaveFileDialog1
			.Filter = "EPS files (*.eps)|*.eps|All files (*.*)|*.*"
			If txtEPSoutput.Text <> "" And txtEPSoutput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = Path.GetDirectoryName(txtEPSoutput.Text)
				.FileName = Path.GetFileName(txtEPSoutput.Text)
			Else
				.FileName = ""
			End If
			If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
				txtEPSoutput.Text = .FileName
			End If
		End With
	End Sub

	Private Sub cmdBrowseDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDir.Click
		With FolderBrowserDialog1
			If txtOutputDirectory.Text <> "" And txtOutputDirectory.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
				' The folder dialog starts at the parent of the typed path: "C:\out\jobs" opens at
				' "C:\out".
				.SelectedPath = Path.GetDirectoryName(txtOutputDirectory.Text)
			Else
				.SelectedPath = ""
			End If
			If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
				txtOutputDirectory.Text = .SelectedPath
			End If
		End With
	End Sub

	Private Sub picBrowseOutputDir_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBrowseOutputDir.MouseDown
		txtOutputDirectory.Focus()
        ' Focus moves to the related text box before the menu from ContextPopupMenu opens at the
        ' click point.
        ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picDocument_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDocument.MouseDown
		txtDocument.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picEPSoutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEPSoutput.MouseDown
		txtEPSoutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picPDFoutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPDFoutput.MouseDown
		txtPDFoutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picPDFpreset_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPDFpreset.MouseDown
		With cmbPDFpreset
			' The selection is saved before Focus and restored after it, so the combo's selected
			' text is unchanged when the menu opens.
			Dim xSelStart As Integer = .SelectionStart
			Dim xSelLength As Integer = .SelectionLength
			.Focus()
			.SelectionStart = xSelStart
			.SelectionLength = xSelLength
		End With
        ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub cmdImportPresets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportPresets.Click
		' Asks first, because this starts or queries an external application and can take time.
		If MessageBox.Show("InDesign will now be launched/queried to retrieve the available PDF-presets." & vbCrLf & vbCrLf & "Do you want to continue?", "Retrieve Presets", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
			ImportPDFpresets()
		End If
	End Sub

	Private Sub ImportPDFpresets()
		Me.Cursor = Cursors.WaitCursor
		Dim xIDapplication As Object = Nothing
		Try
			' Launch InDesign
			xIDapplication = CreateObject("InDesign.Application")

			' The list is cleared only after CreateObject succeeds, so a failed launch keeps the
			' presets already loaded.
			cmbPDFpreset.Items.Clear()

			' Get the Export-presets from InDesign
			Dim xPdfPresets As Object
			With xIDapplication
				' The COM collection is indexed from 1, so the loop runs from 1 to Count.
				For i As Integer = 1 To .PDFExportPresets.Count
					xPdfPresets = .PDFExportPresets.Item(i)
					cmbPDFpreset.Items.Add(xPdfPresets.name)
				Next
			End With

			' Picking the first preset replaces any text typed in the combo.
			If cmbPDFpreset.Items.Count > 0 Then cmbPDFpreset.SelectedIndex = 0
			xPdfPresets = Nothing

		Catch ex As Exception
			MessageBox.Show("ERROR: " & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			' Finally quits the application when it was created, whether or not reading the
			' presets failed, and restores the cursor.
			If xIDapplication IsNot Nothing Then xIDapplication.Quit()
			xIDapplication = Nothing
			Me.Cursor = Cursors.Default
		End Try
	End Sub

	Private Sub cmdBrowseIndesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseIndesign.Click
		With OpenFileDialog1
			If txtIndesign.Text <> "" And txtIndesign.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = Path.GetDirectoryName(txtIndesign.Text)
				.FileName = Path.GetFileName(txtIndesign.Text)
			Else
				.FileName = ""
			End If
			' Restricts the choice to executables, while the document browse uses the same dialog
			' with an all-files filter.
			.Filter = "Executables (*.exe)|*.exe"
			If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
				txtIndesign.Text = .FileName
			End If
		End With
	End Sub

	Private Sub picIndesign_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picIndesign.MouseDown
		txtIndesign.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picStartupDelay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStartupDelay.MouseDown
		' Focuses the delay field before the shared context menu opens, like the other picture
		' buttons.
		txtStartupDelay.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub
End Class
