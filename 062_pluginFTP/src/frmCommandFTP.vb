' Sets up the FTP command dialog when it loads, using the global command name gCommandName to
' choose which tab pages, icons and options are shown, then fills the controls from the global
' string array gData. The quick-download command reads gData indices 0 to 6. The other four
' commands share server settings in indices 0 to 3 and common options in 11 to 44, while indices 4
' to 9 mean different things per command. An empty entry usually leaves the control's current
' value, and Boolean entries are converted with CBool.
Imports System.Windows.Forms

Partial Friend Class frmCommandFTP
	Inherits System.Windows.Forms.Form

	' --------------------------------------------------------------------
	#Region "Private eventhandlers"
	' --------------------------------------------------------------------

	Private Sub frmCommandFTPdownload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' These four settings are defaults for every command. The quick-download case below
		' overrides all of them, and the other cases leave the server, options and proxy pages
		' visible.
		pageQuickDownload.Visible = False
		pageFTPserver.Visible = True
		pageOptions.Visible = True
		pageProxy.Visible = True
		Select Case gCommandName
			Case "FTPquickDownload"
				pageQuickDownload.Visible = True
				pageSecurity.Visible = False
				pageSource.Visible = False
				pageSourceUpload.Visible = False
				pageRename.Visible = False
				pageDestination.Visible = False
				pageDestinationUpload.Visible = False
				pageFTPserver.Visible = False
				pageOptions.Visible = False
				pageProxy.Visible = False

				' Index 4 is never read in this branch, so quick-download data uses 0 to 3 and
				' then 5 and 6. A non-empty value that CBool cannot convert raises an exception
				' and stops the rest of the load.
				If gData(0) <> "" Then txtQuickDownloadKey.Text = gData(0)
				If gData(1) <> "" Then txtQuickDownloadDestinationFile.Text = gData(1)
				If gData(2) <> "" Then chkQuickDownloadOverwrite.Checked = CBool(gData(2))
				If gData(3) <> "" Then chkQuickDownloadDeleteSource.Checked = CBool(gData(3))
				If gData(5) <> "" Then cmbQDtransferMode.Text = gData(5)
				If gData(6) <> "" Then chkQDremoveEmptyDirs.Checked = CBool(gData(6))
			Case Else

				With cmbSecurity
					.Items.Add("None")
					.Items.Add("Implicit")
					.Items.Add("Explicit")
					.Items.Add("ExplicitControlOnly")
					.Items.Add("ControlOnly")
					.Items.Add("DataOnly")
				End With

				' The character set starts as "Default" and is replaced from index 44 near the end
				' only when that entry is non-empty.
				cmbCharSet.Text = "Default"

				Select Case gCommandName
					Case "FTPcommand"
						picIcon.Visible = False
						picUpload.Visible = False
						picIconRename.Visible = False
						picIconCommand.Visible = True
						chkAutoDelete.Visible = False
						chkRemoveDir.Visible = False
						chkKeepDirs.Visible = False
						picStableTime.Visible = False
						chkCheckStableTime.Visible = False
						txtStableTime.Visible = False
						lblStableTime.Visible = False

						pageSecurity.Visible = False
						pageSource.Visible = False
						pageSourceUpload.Visible = False
						pageRename.Visible = False
						pageCommand.Visible = True
						pageDestination.Visible = False
						pageDestinationUpload.Visible = False

						' "None" is only a starting value. A non-empty gData(19) after the Select
						' replaces it, so the stored setting wins over the per-command default.
						cmbSecurity.Text = "None"

						chkSecurePassive.Visible = True
						chkSecureMode.Visible = False
						lblTransferMode.Visible = False
						cmbTransferMode.Visible = False
						lblThrottle.Visible = False
						lblThrottle2.Visible = False
						picThrottle.Visible = False
						txtThrottle.Visible = False
						picPreCommand.Visible = False
						txtPreCommand.Visible = False
						lblPrecommand.Visible = False

					Case "FTPrename"
						picIcon.Visible = False
						picUpload.Visible = False
						picIconRename.Visible = True
						picIconCommand.Visible = False
						chkAutoDelete.Visible = False
						chkRemoveDir.Visible = False
						chkKeepDirs.Visible = False
						picStableTime.Visible = False
						chkCheckStableTime.Visible = False
						txtStableTime.Visible = False
						lblStableTime.Visible = False

						pageSecurity.Visible = False
						pageSource.Visible = False
						pageSourceUpload.Visible = False
						pageRename.Visible = True
						pageDestination.Visible = False
						pageDestinationUpload.Visible = False

						cmbSecurity.Text = "None"

						chkSecurePassive.Visible = True
						chkSecureMode.Visible = False
						lblTransferMode.Visible = False
						cmbTransferMode.Visible = False
						lblThrottle.Visible = False
						lblThrottle2.Visible = False
						picThrottle.Visible = False
						txtThrottle.Visible = False

					Case "FTPdownload"
						picIcon.Visible = True
						picUpload.Visible = False
						picIconRename.Visible = False
						picIconCommand.Visible = False
						chkAutoDelete.Visible = True
						chkRemoveDir.Visible = True
						chkKeepDirs.Visible = True
						picStableTime.Visible = True
						chkCheckStableTime.Visible = True
						txtStableTime.Visible = True
						lblStableTime.Visible = True

						pageSecurity.Visible = False
						pageSource.Visible = True
						pageSourceUpload.Visible = False
						pageRename.Visible = False
						pageDestination.Visible = True
						pageDestinationUpload.Visible = False

						cmbSecurity.Text = "None"

						chkSecurePassive.Visible = True
						chkSecureMode.Visible = False
						' Download is the only command that disables secure mode as well as hiding
						' it.
						chkSecureMode.Enabled = False
						lblTransferMode.Visible = True
						cmbTransferMode.Visible = True
						lblThrottle.Visible = True
						lblThrottle2.Visible = True
						picThrottle.Visible = True
						txtThrottle.Visible = True

					Case "FTPupload"
						picIcon.Visible = False
						picUpload.Visible = True
						picIconRename.Visible = False
						picIconCommand.Visible = False
						chkAutoDelete.Visible = False
						chkRemoveDir.Visible = False
						chkKeepDirs.Visible = False
						picStableTime.Visible = False
						chkCheckStableTime.Visible = False
						txtStableTime.Visible = False
						lblStableTime.Visible = False

						pageSecurity.Visible = False
						pageSource.Visible = False
						pageSourceUpload.Visible = True
						pageRename.Visible = False
						pageDestination.Visible = False
						pageDestinationUpload.Visible = True

						cmbSecurity.Text = "None"

						chkSecurePassive.Visible = True
						chkSecureMode.Visible = True
						lblTransferMode.Visible = True
						cmbTransferMode.Visible = True
						lblThrottle.Visible = True
						lblThrottle2.Visible = True
						picThrottle.Visible = True
						txtThrottle.Visible = True
				End Select

				' These defaults are set after the per-command layout and before the stored
				' values, so non-empty entries 13 and 23 override them.
				cmbTransferMode.Text = "Image"
				cmbProxyType.Text = "None"

				If gData(19) <> "" Then cmbSecurity.Text = gData(19)
				If gData(20) <> "" Then chkIgnoreCA.Checked = CBool(gData(20))
				If gData(21) <> "" Then chkIgnoreName.Checked = CBool(gData(21))
				If gData(22) <> "" Then chkIgnoreDate.Checked = CBool(gData(22))
				If gData(11) <> "" Then txtTimeout.Text = gData(11)
				If gData(12) <> "" Then txtRetries.Text = gData(12)
				If gData(13) <> "" Then cmbTransferMode.Text = gData(13)
				If gData(14) <> "" Then chkPassive.Checked = CBool(gData(14))
				If gData(15) <> "" Then chkUploadMulti.Checked = CBool(gData(15))
				If gData(16) <> "" Then chkAutoDelete.Checked = CBool(gData(16))
				If gData(17) <> "" Then chkKeepDirs.Checked = CBool(gData(17))
				If gData(18) <> "" Then chkCreateLogfile.Checked = CBool(gData(18))
				If gData(28) <> "" Then txtThrottle.Text = gData(28)
				If gData(23) <> "" Then cmbProxyType.Text = gData(23)
				' Unlike the guarded assignments, these are unconditional, so an empty entry
				' clears the text box instead of keeping its designer default.
				txtProxyHost.Text = gData(24)
				If gData(25) <> "" Then txtProxyPort.Text = gData(25)
				txtProxyUsername.Text = gData(26)
				txtProxyPassword.Text = gData(27)
				txtHostname.Text = gData(0)
				txtUsername.Text = gData(1)
				txtPassword.Text = gData(2)
				If gData(3) <> "" Then txtPort.Text = gData(3)

				Select Case gCommandName
					Case "FTPcommand"
						' An empty command list leaves the grid with no loaded rows.
						If gData(4) = "" Then
							'do nothing
						Else
							Dim count As Integer = 0
							Dim itemvariables() As String
							Dim commandvariables() As String
							itemvariables = Split(gData(4), MASTER_SEP_6, -1, CompareMethod.Text)
							For Each item In itemvariables
								' Empty pieces, such as the one left after a trailing separator,
								' are skipped and do not advance count.
								If item <> "" Then
									Dim dgRow As System.Windows.Forms.DataGridViewRow
									dgRow = New DataGridViewRow
									commandvariables = Split(item, MASTER_SEP_7, -1, CompareMethod.Text)

									Dim CommandCombo As System.Windows.Forms.DataGridViewComboBoxCell
									CommandCombo = New DataGridViewComboBoxCell
									Dim HostText As System.Windows.Forms.DataGridViewTextBoxCell
									HostText = New DataGridViewTextBoxCell
									Dim AuthCombo As System.Windows.Forms.DataGridViewComboBoxCell
									AuthCombo = New DataGridViewComboBoxCell

									dgRow.Cells.Add(CommandCombo)
									dgRow.Cells.Add(HostText)
									dgRow.Cells.Add(AuthCombo)

									' The row is first added with three new cells and then filled
									' by index. Count tracks the row just added, so this depends
									' on the grid having no earlier rows.
									gridCommands.Rows.Add(dgRow)
									gridCommands.Rows(count).Cells(0).Value = commandvariables(0)
									gridCommands.Rows(count).Cells(1).Value = commandvariables(1)
									gridCommands.Rows(count).Cells(2).Value = commandvariables(2)
									count = count + 1
								End If
							Next
						End If
					Case "FTPrename"
						' For rename, indices 4 and 5 hold the source and target names and are
						' assigned even when empty.
						txtRenameSource.Text = gData(4)
						txtRenameDestination.Text = gData(5)
					Case "FTPdownload"
						txtRootPath.Text = gData(4)
						If gData(5) <> "" Then txtSearchPattern.Text = gData(5)
						If gData(6) <> "" Then chkIncludeSubdir.Checked = CBool(gData(6))
						If gData(7) <> "" Then chkProcesAllFiles.Checked = CBool(gData(7))
						txtDestinationFolder.Text = gData(8)
						' Only the exact string "OVERWRITE" selects overwrite. Any other value,
						' including an empty one, selects skip, so one option is always set.
						If gData(9) = "OVERWRITE" Then
							optOverwriteOverwrite.Checked = True
						Else
							optOverwriteSkip.Checked = True
						End If
					Case "FTPupload"
						' For upload, indices 4 to 7 hold the source, target folder, create-folder
						' flag and target file name.
						txtSourceUpload.Text = gData(4)
						txtDestinationUpload.Text = gData(5)
						If gData(6) <> "" Then chkCreateDirUpload.Checked = CBool(gData(6))
						txtDestinationFilename.Text = gData(7)
				End Select

				' Indices 29 to 44 apply to every non-quick command, even where their controls
				' were hidden above. This means stored values survive a load-and-save cycle.
				txtLogfile.Text = gData(29)
				If gData(30) <> "" Then chkCheckStableTime.Checked = CBool(gData(30))
				If gData(31) <> "" Then txtStableTime.Text = gData(31)
				' The certificate info is kept in the form-level field lCertificateInfo rather
				' than shown in a control, while index 33 fills the visible certificate text box.
				lCertificateInfo = gData(32)
				txtCertificate.Text = gData(33)
				If gData(34) <> "" Then chkSecurePassive.Checked = CBool(gData(34))
				If gData(35) <> "" Then chkSecureMode.Checked = CBool(gData(35))
				If gData(36) <> "" Then chkRename.Checked = CBool(gData(36))
				txtTempfilename.Text = gData(37)
				If gData(38) <> "" Then chkGenerateTemp.Checked = CBool(gData(38))
				If gData(39) <> "" Then chkSkipExisting.Checked = CBool(gData(39))
				If gData(40) <> "" Then txtUploadMask.Text = gData(40)
				If gData(41) <> "" Then chkIncludeSubdirUpload.Checked = CBool(gData(41))
				If gData(42) <> "" Then chkRemoveDir.Checked = CBool(gData(42))
				txtPreCommand.Text = gData(43)
				If gData(44) <> "" Then cmbCharSet.Text = gData(44)
		End Select

	End Sub

#End Region

End Class
