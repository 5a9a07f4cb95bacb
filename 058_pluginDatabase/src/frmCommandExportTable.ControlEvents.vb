' Collects the export-table dialog's settings into the shared gData string array when OK is
' pressed, and keeps the form's controls consistent while the user edits them. The source
' connection is read from one of three places: the BCP fields, the ODBC tab or the SQL Server tab
' of navDBtable. The target connection for generated SQL comes from navDBsql, and each value goes
' into a fixed slot. CheckedChanged handlers show, hide or disable dependent fields, and each
' icon's MouseDown handler focuses its field before opening the shared popup menu. The two browse
' buttons open a clsDatabase connection to list table names; gData is filled only on OK, and
' Cancel leaves it as it was.
Partial Friend Class frmCommandExportTable
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Writes every setting into gData by position, so each index is a contract with whatever reads
	''' the array; moving or reusing a slot changes the meaning of stored data.
	''' </summary>
	Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
		' ReDim without Preserve discards earlier contents and gives 34 slots, indexes 0 to 33;
		' every slot is assigned below, though the first five depend on the branch taken.
		ReDim gData(33)

		' The BCP check wins over the selected tab, so with BCP on, the ODBC or SQL Server fields
		' are ignored even if their tab is showing.
		If chkUseBCP.Checked Then
			gData(0) = txtServer.Text
			gData(1) = txtUsernameBCP.Text
			' Every password slot (2 here, 2 or 3 in the other branches, 19 for the target) gets
			' the same fixed "_$PW$_" suffix; keep it identical wherever a password is stored.
			gData(2) = txtPasswordBCP.Text & "_$PW$_"
            ' BCP has no database field, so slot 3 is left empty to keep the layout the same
            ' across branches.
            gData(3) = ""
			gData(4) = txtTimeoutBCP.Text
		ElseIf navDBtable.SelectedPage.Text = "ODBC" Then
			gData(0) = cmbDSN.Text
			gData(1) = txtODBCusername.Text
			gData(2) = txtODBCpassword.Text & "_$PW$_"
			gData(3) = txtODBCdatabase.Text
			gData(4) = txtTimeout.Text
		Else
			' On the SQL Server tab the slot meanings shift: 1 holds the catalog, 2 the username
			' and 3 the password, not the order used by BCP and ODBC.
			gData(0) = txtSQLserver.Text
			gData(1) = txtSQLcatalog.Text
			gData(2) = txtSQLusername.Text
			gData(3) = txtSQLpassword.Text & "_$PW$_"
			' Slot 4 becomes a two-character flag string: first the logon-identity flag, then the
			' persist flag. For example, logon checked and persist unchecked gives "10".
			If chkSQLserverUseLogon.Checked Then
				gData(4) = "1"
			Else : gData(4) = "0"
			End If
			If chkSQLserverPersist.Checked Then
				gData(4) &= "1"
			Else : gData(4) &= "0"
			End If
		End If
		gData(5) = cmbTable.Text
		gData(6) = txtDelimiter.Text
		gData(7) = txtOutputFile.Text
		' Slots 8 to 13 are single "1"/"0" flags for append, BCP, native mode, trusted connection,
		' disabled logging and use-query.
		If chkAppend.Checked Then
			gData(8) = "1"
		Else : gData(8) = "0"
		End If
		If chkUseBCP.Checked Then
			gData(9) = "1"
		Else : gData(9) = "0"
		End If
		If chkNativeMode.Checked Then
			gData(10) = "1"
		Else : gData(10) = "0"
		End If
		If chkTrustedConnection.Checked Then
			gData(11) = "1"
		Else : gData(11) = "0"
		End If
		If chkDisableLogging.Checked Then
			gData(12) = "1"
		Else : gData(12) = "0"
		End If
		If chkUseQuery.Checked Then
			gData(13) = "1"
		Else : gData(13) = "0"
		End If
		' Collapses the multi-line query into one field, so "SELECT *" followed by a new line and
		' "FROM t" is stored as "SELECT *)|(FROM t".
		gData(14) = rtQuery.Text.Replace(vbNewLine, ")|(")
		' If neither option button is checked, the mode falls through to "both".
		If optExportTable.Checked Then
			gData(15) = "export"
		ElseIf optExportSQL.Checked Then
			gData(15) = "sql"
		Else : gData(15) = "both"
		End If
		' Target connection in slots 16 to 20, mirroring the source layout. ODBC leaves 17 empty,
		' while SQL Server puts its trusted/persist pair in 20, for example "01".
		If navDBsql.SelectedPage.Text = "ODBC" Then
			gData(16) = cmbDSN2.Text
			gData(17) = ""
			gData(18) = txtUsername2.Text
			gData(19) = txtPassword2.Text & "_$PW$_"
			gData(20) = txtDatabase2.Text
		Else
			gData(16) = txtSQLexportServer.Text
			gData(17) = txtSQLexportDatabase.Text
			gData(18) = txtSQLexportUsername.Text
			gData(19) = txtSQLexportPassword.Text & "_$PW$_"
			If chkSQLexportTrusted.Checked Then
				gData(20) = "1"
			Else : gData(20) = "0"
			End If
			If chkSQLexportPersist.Checked Then
				gData(20) &= "1"
			Else : gData(20) &= "0"
			End If
		End If
		' Slot 28 is assigned here ahead of 21 to 27; only the final index matters, not the order
		' of assignment.
		gData(28) = cmbTable2.Text
		If chkEnableTable.Checked Then gData(21) = "1" Else gData(21) = "0"
		gData(22) = cmbVarTable.Text
		If chkEnableIndex.Checked Then gData(23) = "1" Else gData(23) = "0"
		gData(24) = cmbVarIndex.Text
		gData(25) = txtIndexFilter.Text
		' Both tab captions are stored upper-cased, for example "ODBC", which records which branch
		' filled the connection slots.
		gData(26) = navDBsql.SelectedPage.Text.ToUpper
		gData(27) = navDBtable.SelectedPage.Text.ToUpper
		If chkIfNotExist.Checked Then gData(29) = "1" Else gData(29) = "0"
		If chkIncludeTable.Checked Then gData(30) = "1" Else gData(30) = "0"
		If chkIncludeIndex.Checked Then gData(31) = "1" Else gData(31) = "0"
		gData(32) = txtCodePageSpecifier.Text
		gData(33) = txtExtra.Text


		' Setting DialogResult closes the form when it is shown modally, and the caller then sees
		' OK.
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	''' <summary>
	''' A trusted connection needs no BCP credentials, so the username and password labels, icons
	''' and boxes are disabled together.
	''' </summary>
	Private Sub chkTrustedConnection_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTrustedConnection.CheckedChanged
		lblU.Enabled = Not System.Convert.ToBoolean(chkTrustedConnection.Checked)
		picUsernameBCP.Enabled = Not chkTrustedConnection.Checked
		txtUsernameBCP.Enabled = Not chkTrustedConnection.Checked
		lblP.Enabled = Not chkTrustedConnection.Checked
		picPasswordBCP.Enabled = Not chkTrustedConnection.Checked
		txtPasswordBCP.Enabled = Not chkTrustedConnection.Checked
	End Sub

	''' <summary>
	''' Switches between the BCP and ODBC panels. The delimiter stays hidden under BCP while native
	''' mode is on, because that mode takes no delimiter.
	''' </summary>
	Private Sub chkUseBCP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseBCP.CheckedChanged
		panelBCPOutput.Visible = chkUseBCP.Checked
		If chkUseBCP.Checked Then
			panelBCP.Visible = True
			panelODBC.Visible = False
			lblDelimiter.Visible = (Not chkNativeMode.Checked)
			picDelimiter.Visible = (Not chkNativeMode.Checked)
			txtDelimiter.Visible = (Not chkNativeMode.Checked)
		Else
			panelBCP.Visible = False
			panelODBC.Visible = True
			lblDelimiter.Visible = True
			picDelimiter.Visible = True
			txtDelimiter.Visible = True
		End If
		' Table browsing needs a normal connection and a table source, so it is enabled only when
		' neither BCP nor query mode is on; chkUseQuery_CheckedChanged applies the same rule and
		' the two must agree.
		cmdBrowseTables.Enabled = (Not chkUseBCP.Checked) AndAlso (Not chkUseQuery.Checked)
		' Append is offered only for non-BCP output, and native mode only for BCP.
		chkAppend.Visible = Not chkUseBCP.Checked
		chkNativeMode.Visible = chkUseBCP.Checked
	End Sub

	''' <summary>
	''' Query mode replaces the table choice: the table controls are disabled and the query editor
	''' enabled, and vice versa.
	''' </summary>
	Private Sub chkUseQuery_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseQuery.CheckedChanged
		lblTable.Enabled = Not chkUseQuery.Checked
		picTable.Enabled = Not chkUseQuery.Checked
		cmbTable.Enabled = Not chkUseQuery.Checked
		If chkUseQuery.Checked Then
			cmdBrowseTables.Enabled = False
		Else : cmdBrowseTables.Enabled = Not chkUseBCP.Checked
		End If
		rtQuery.Enabled = chkUseQuery.Checked
		picQuery.Enabled = chkUseQuery.Checked
	End Sub

	''' <summary>
	''' Native mode has no delimiter, so all three delimiter controls are hidden while it is
	''' checked.
	''' </summary>
	Private Sub chkNativeMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkNativeMode.CheckedChanged
		lblDelimiter.Visible = (Not chkNativeMode.Checked)
		picDelimiter.Visible = (Not chkNativeMode.Checked)
		txtDelimiter.Visible = (Not chkNativeMode.Checked)
	End Sub

	Private Sub cmdBrowseOutputFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseOutputFile.Click
		With Me.SaveFileDialog1
			.Filter = "Text files|*.txt|BCP files|*.bcp|Backup files|*.bak|All files|*.*"
			' Seeds the dialog from the current path only if it is non-empty and free of invalid
			' path characters, since the Path methods below reject such characters; otherwise the
			' dialog starts with no file name.
			If (txtOutputFile.Text <> "") And (txtOutputFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0) Then
				.InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputFile.Text)
				.FileName = System.IO.Path.GetFileName(txtOutputFile.Text)
			Else
				.FileName = ""
			End If
			' The text box changes only when the user confirms; cancelling keeps the previous
			' path.
			If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
				txtOutputFile.Text = .FileName
			End If
		End With
	End Sub

	Private Sub picDelimiter_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDelimiter.MouseDown
		' Focuses the related text box first so that the shared popup menu acts on that field,
		' then opens the menu where the icon was clicked.
		txtDelimiter.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picODBCdatabase_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCdatabase.MouseDown
		txtODBCdatabase.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picODBCdsn_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCdsn.MouseDown
		' For combo boxes the selection is saved before Focus and restored after it, so the popup
		' menu sees the user's existing selection rather than whatever focusing leaves.
		With Me.cmbDSN
			Dim iStart As Integer = .SelectionStart
			Dim iLength As Integer = .SelectionLength
			.Focus()
			.SelectionStart = iStart
			.SelectionLength = iLength
		End With
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picODBCpassword_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCpassword.MouseDown
		txtODBCpassword.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picODBCusername_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCusername.MouseDown
		txtODBCusername.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picOutputFile_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picOutputFile.MouseDown
		txtOutputFile.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

    Private Sub picPasswordBCP_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picPasswordBCP.MouseDown
		txtPasswordBCP.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picServer_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picServer.MouseDown
		txtServer.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picTable_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picTable.MouseDown
		With Me.cmbTable
			Dim iStart As Integer = .SelectionStart
			Dim iLength As Integer = .SelectionLength
			.Focus()
			.SelectionStart = iStart
			.SelectionLength = iLength
		End With
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picTimeout_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picTimeout.MouseDown
		txtTimeout.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picTimeoutBCP_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picTimeoutBCP.MouseDown
		txtTimeoutBCP.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picUsernameBCP_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picUsernameBCP.MouseDown
		txtUsernameBCP.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picQuery_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picQuery.MouseDown
		rtQuery.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	''' <summary>
	''' Enabling the container enables or disables the index options as a group.
	''' </summary>
	Private Sub chkEnableIndex_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnableIndex.CheckedChanged
		navIndex.Enabled = chkEnableIndex.Checked
	End Sub

	''' <summary>
	''' Enabling the container enables or disables the table options as a group.
	''' </summary>
	Private Sub chkEnableTable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnableTable.CheckedChanged
		navTable.Enabled = chkEnableTable.Checked
	End Sub

	Private Sub picDatabase2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDatabase2.MouseDown
		txtDatabase2.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picDSN2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDSN2.MouseDown
		With Me.cmbDSN2
			Dim iStart As Integer = .SelectionStart
			Dim iLength As Integer = .SelectionLength
			.Focus()
			.SelectionStart = iStart
			.SelectionLength = iLength
		End With
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picPassword2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picPassword2.MouseDown
		txtPassword2.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picTable2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picTable2.MouseDown
		With Me.cmbTable2
			Dim iStart As Integer = .SelectionStart
			Dim iLength As Integer = .SelectionLength
			.Focus()
			.SelectionStart = iStart
			.SelectionLength = iLength
		End With
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picUsername2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picUsername2.MouseDown
		txtUsername2.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	''' <summary>
	''' Selecting the table or SQL option brings the matching page forward; the third option has no
	''' handler, so the page stays as it was.
	''' </summary>
	Private Sub optExportTable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optExportTable.CheckedChanged
		navMain.SelectedPage = pageTable
	End Sub

	Private Sub optExportSQL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optExportSQL.CheckedChanged
		navMain.SelectedPage = pageSQL
	End Sub

	''' <summary>
	''' Lists the source database's tables in cmbTable using the connection details from the
	''' currently selected source tab.
	''' </summary>
	Private Sub cmdBrowseTables_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseTables.Click
		Try
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			' Clears old entries first, so a failed connection leaves the list empty instead of
			' stale.
			cmbTable.Items.Clear()
			Dim dtTable As System.Data.DataTable
			Dim clsDB As New clsDatabase()
			' Upper-casing the caption lets "ODBC" and "SQLSERVER" match regardless of case; any
			' other caption leaves the driver unset before Open.
			Select Case navDBtable.SelectedPage.Text.ToUpper
				Case "ODBC"
					clsDB.dbDriver = DatabaseDriver.dbExportODBC
					clsDB.dbCONexportODBC.DataSource = cmbDSN.Text
					clsDB.dbCONexportODBC.Username = txtODBCusername.Text
					' Passwords are passed here without the gData suffix, because this connection
					' is used directly.
					clsDB.dbCONexportODBC.Password = txtODBCpassword.Text
					clsDB.dbCONexportODBC.Database = txtODBCdatabase.Text
				Case "SQLSERVER"
					clsDB.dbDriver = DatabaseDriver.dbExportSQLSERVER
					clsDB.dbCONexportSQLserver.Server = txtSQLserver.Text
					clsDB.dbCONexportSQLserver.Username = txtSQLusername.Text
					clsDB.dbCONexportSQLserver.Password = txtSQLpassword.Text
					clsDB.dbCONexportSQLserver.Database = txtSQLcatalog.Text
					clsDB.dbCONexportSQLserver.UseLogonIdentity = chkSQLserverUseLogon.Checked
					clsDB.dbCONexportSQLserver.PersisSecurityInfo = chkSQLserverPersist.Checked
			End Select
			If clsDB.Open = True Then
				dtTable = clsDB.SchemaTables
				For I As Integer = 0 To dtTable.Rows.Count - 1
					' Keeps only rows whose TABLE_TYPE is exactly "TABLE", so views and other
					' schema objects are not listed.
					If dtTable.Rows(I).Item("TABLE_TYPE").ToString = "TABLE" Then
						cmbTable.Items.Add(dtTable.Rows(I).Item("TABLE_NAME").ToString)
					End If
				Next
				clsDB.Close()
			Else
				' A failed Open reports the class's own message; exceptions are shown by the Catch
				' below instead.
				MessageBox.Show(clsDB.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
			clsDB = Nothing
			' Preselects the first table found, so a successful browse always leaves a usable
			' value in the combo text.
			If cmbTable.Items.Count > 0 Then
				cmbTable.Text = cmbTable.Items(0).ToString
			End If
			' The cursor is reset on both the normal path and the Catch path, so an error never
			' leaves the wait cursor showing.
			Me.Cursor = System.Windows.Forms.Cursors.Default
		Catch ex As Exception
			MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
	End Sub

	''' <summary>
	''' Same procedure as cmdBrowseTables_Click, but for the SQL target side: it reads navDBsql and
	''' its fields and fills cmbTable2.
	''' </summary>
	Private Sub cmdBrowseTable2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseTable2.Click
		Try
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			cmbTable2.Items.Clear()
			Dim dBtable As New clsDatabase
			Dim dTBL As System.Data.DataTable
			Select Case navDBsql.SelectedPage.Text.ToUpper
				Case "ODBC"
					dBtable.dbDriver = DatabaseDriver.dbExportODBC
					dBtable.dbCONexportODBC.DataSource = cmbDSN2.Text
					dBtable.dbCONexportODBC.Username = txtUsername2.Text
					dBtable.dbCONexportODBC.Password = txtPassword2.Text
					dBtable.dbCONexportODBC.Database = txtDatabase2.Text
				Case "SQLSERVER"
					dBtable.dbDriver = DatabaseDriver.dbExportSQLSERVER
					dBtable.dbCONexportSQLserver.Server = txtSQLexportServer.Text
					dBtable.dbCONexportSQLserver.Username = txtSQLexportUsername.Text
					dBtable.dbCONexportSQLserver.Password = txtSQLexportPassword.Text
					dBtable.dbCONexportSQLserver.Database = txtSQLexportDatabase.Text
					dBtable.dbCONexportSQLserver.UseLogonIdentity = chkSQLexportTrusted.Checked
					dBtable.dbCONexportSQLserver.PersisSecurityInfo = chkSQLexportPersist.Checked
			End Select
			dTBL = New System.Data.DataTable
            If dBtable.Open() = True Then
                dTBL = dBtable.SchemaTables
                For I As Integer = 0 To dTBL.Rows.Count - 1
                    If dTBL.Rows(I).Item("TABLE_TYPE").ToString = "TABLE" Then
                        cmbTable2.Items.Add(dTBL.Rows(I).Item("TABLE_NAME").ToString)
                    End If
                Next
                dBtable.Close()
            Else
                MessageBox.Show(dBtable.ErrorMessage, "Open", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            dBtable = Nothing
			If cmbTable2.Items.Count > 0 Then
				cmbTable2.Text = cmbTable2.Items(0).ToString
			End If
			Me.Cursor = System.Windows.Forms.Cursors.Default
		Catch ex As Exception
			MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
	End Sub

	Private Sub picSQLserver_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLserver.MouseDown
		txtSQLserver.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSQLcatalog_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLcatalog.MouseDown
		txtSQLcatalog.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSQLpassword_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLpassword.MouseDown
		txtSQLpassword.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSQLusername_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLusername.MouseDown
		txtSQLusername.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSQLexportDatabase_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLexportDatabase.MouseDown
		txtSQLexportDatabase.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSQLexportPassword_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLexportPassword.MouseDown
		txtSQLexportPassword.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSQLexportServer_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLexportServer.MouseDown
		txtSQLexportServer.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSQLexportUsername_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLexportUsername.MouseDown
		txtSQLexportUsername.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	''' <summary>
	''' Using the logon identity makes an explicit username and password unnecessary, so those six
	''' controls are disabled together.
	''' </summary>
	Private Sub chkSQLserverUseLogon_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSQLserverUseLogon.CheckedChanged
		picSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
		picSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
		txtSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
		txtSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
		lblSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
		lblSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
	End Sub

	''' <summary>
	''' A trusted target connection likewise disables the target's username and password controls.
	''' </summary>
	Private Sub chkSQLexportTrusted_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSQLexportTrusted.CheckedChanged
		lblSQLexportUsername.Enabled = Not chkSQLexportTrusted.Checked
		lblSQLexportPassword.Enabled = Not chkSQLexportTrusted.Checked
		picSQLexportUsername.Enabled = Not chkSQLexportTrusted.Checked
		picSQLexportPassword.Enabled = Not chkSQLexportTrusted.Checked
		txtSQLexportUsername.Enabled = Not chkSQLexportTrusted.Checked
		txtSQLexportPassword.Enabled = Not chkSQLexportTrusted.Checked
	End Sub

	Private Sub picCodepage_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picCodepage.MouseDown
		txtCodePageSpecifier.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picExtra_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picExtra.MouseDown
		txtExtra.Focus()
		modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

End Class
