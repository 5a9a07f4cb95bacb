' Sets which menus, toolbar buttons, navigator pages and grids of frmMain the current login may
' see or use, and records local admin logins in the registry. SetLogonPrivileges first writes the
' local status value, then builds gConfiguration.DaemonList, then resets a baseline of control
' states. It then overrides that baseline along one of three paths: the ADMIN name or
' Administrator flag, a restricted account driven by its own permission flags, or no active
' account at all. Last, it narrows daemon status items and pages to the account's authorized
' daemons and applies the remote-server overrides, so later steps win over earlier ones.
Imports System.Windows.Forms
Imports System.Security
Imports Microsoft.Win32
Imports System.Text.RegularExpressions.Regex
Imports Oracle.DataAccess.Client
Imports Amazon.S3
Imports GemBox.Spreadsheet
Imports Amazon.S3.Model
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Docking
Imports ComponentFactory.Krypton.Workspace

Partial Module modManagerCommon

	''' <summary>
	''' numDaemons sets the length of the default daemon list. The method reads gRemoteConnected,
	''' gActiveAccount, gConfiguration, gPools and frmMain.lRemoteServer, and writes only to frmMain
	''' controls, gConfiguration.DaemonList and the registry. Every step sits inside one Try, so any
	''' exception stops all remaining steps and leaves the form partly configured.
	''' </summary>
	Friend Sub SetLogonPrivileges(ByVal numDaemons As Integer)
        Try

			'remote status is only updated when enabled locally
			If Not gRemoteConnected Then
				' The local status value is written only with an active account. The ADMIN name
				' stores four fields joined by MASTER_SEP_7: a fixed label, the current time, the
				' server name and "Administrator". Any other user clears the value to an empty
				' string. Writing under HKEY_LOCAL_MACHINE can throw without enough rights, which
				' ends the whole method in the outer Catch.
				If Not gActiveAccount Is Nothing Then
					If gActiveAccount.Username.ToUpper = "ADMIN" Then
						My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfoLocal", "admin (local)" & MASTER_SEP_7 & DateTime.Now.ToString & MASTER_SEP_7 & frmMain.lRemoteServer & MASTER_SEP_7 & "Administrator")
					Else
						My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfoLocal", "")
					End If
				End If
			End If

			'daemonlist to collect info from dameons
			Dim tempDaemonList As String = ""
			' The default list has one "1" per daemon, so numDaemons = 3 gives "111". Zero or a
			' negative count gives an empty string.
			For Cc As Integer = 1 To numDaemons
				tempDaemonList &= "1"
			Next
            gConfiguration.DaemonList = tempDaemonList

			'init logging, eventview, and make backup
			If Not gRemoteConnected Then
				Dim tempDaemonInfo As Object = Nothing
				Try
					' OpenSubKey returns Nothing when the key is missing, and the chained GetValue
					' then throws. The empty Catch absorbs that, so the default list from above
					' stays in place.
					tempDaemonInfo = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & modCommonAll.gInfo.Company & "\" & gInfo.ProductNameShort & "\WebDaemon", False).GetValue("LogInfo")
				Catch ex As Exception
				End Try

				' When the LogInfo value exists, its psDecrypt result, keyed with "LogInfo" plus
				' GetMachineID, replaces the default list built above. A remote connection always
				' keeps the default list.
				If Not tempDaemonInfo Is Nothing Then
                    gConfiguration.DaemonList = psDecrypt(tempDaemonInfo.ToString, "LogInfo" & GetMachineID)
				End If
			End If

			' These lines set the baseline state for every later branch to override. The Clear on
			' tsLogViewSize is what stops the AddRange calls below from stacking duplicate sizes
			' when this method runs again.
			frmMain.mnuFileMakeBackup.Enabled = False
            frmMain.pageAdvancedRemoteControl.Visible = True
            frmMain.groupSyslog.Visible = False

			frmMain.panelGeneral.Enabled = True

			frmMain.picLogDirectory.Enabled = True
			frmMain.txtLogDirectory.Enabled = True
			frmMain.kbBrowseLogdir.Enabled = True

			frmMain.groupInterface.Enabled = True

			frmMain.chkEnablePairing.Enabled = True
			frmMain.cmdConfigurePairing.Visible = True

			frmMain.chkPluginLateBinding.Enabled = True

			frmMain.groupSyslog.Enabled = True

			frmMain.chkTracking.Enabled = True

			frmMain.mnuFileSave2Daemon.Enabled = True

			'options submenu description
			frmMain.mnuViewShowPasswords.Visible = False

			'second line - log view size
			frmMain.tsLogViewSize.Items.Clear()

			'access control
			frmMain.mnuOptionsAccessControl.Visible = False

			'change admin password
			frmMain.mnuOptionsSetAdminPassword.Visible = False

			'clean temp variables
			frmMain.tsCleanVariables.Enabled = True

			'cleanup shared variables
			frmMain.tsCleanupVariablesShared.Enabled = True

			'change password
			frmMain.mnuOptionsChangePassword.Visible = False

			'workflow context menu, run now
			frmMain.cmWorkflowsRunNow.Enabled = True

			'syslog
			frmMain.tsSyslog.Enabled = False

			'sotware control
			frmMain.tsRemoteControl.Enabled = False

			'establish account access
			frmMain.tsPooling.Enabled = False

            ' Three paths follow. A present account goes through the checks below. Without an
            ' account, the Else branch sets the UI as the full local admin.
            If Not gActiveAccount Is Nothing Then

				frmMain.lblStatusAccount.Text = gActiveAccount.Username & "@" & frmMain.lRemoteServer

				If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Then
					frmMain.lblStatusAccount.Text &= " (admin)"
				End If

				' These four controls need both a localhost connection and admin rights. For
				' example, an Administrator account on server "srv1" gets all four disabled and
				' the syslog group hidden.
				frmMain.tsSyslog.Enabled = (frmMain.lRemoteServer = "localhost") And (gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator)
				frmMain.tsRemoteControl.Enabled = (frmMain.lRemoteServer = "localhost") And (gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator)
				frmMain.tsPooling.Enabled = (frmMain.lRemoteServer = "localhost") And (gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator)
                frmMain.groupSyslog.Visible = (frmMain.lRemoteServer = "localhost") And (gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator)

				' This branch takes localhost OR the ADMIN name OR the Administrator flag, so a
				' plain user on localhost also gets the five log sizes up to 250. Access control
				' and the admin-password item still need the literal ADMIN name, which is compared
				' in upper case so "admin" also matches. The label turns green only for ADMIN or
				' localhost, so an Administrator on a remote server gets red.
				If frmMain.lRemoteServer = "localhost" Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator Then
					frmMain.mnuOptionsAccessControl.Visible = (gActiveAccount.Username.ToUpper = "ADMIN")
					frmMain.mnuOptionsSetAdminPassword.Visible = (gActiveAccount.Username.ToUpper = "ADMIN")
					frmMain.tsLogViewSize.Items.AddRange(New Object() {"10", "25", "50", "100", "250"})

					If gActiveAccount.Username.ToUpper = "ADMIN" Or frmMain.lRemoteServer = "localhost" Then
						frmMain.lblStatusAccount.BackColor = System.Drawing.Color.Green
					Else
						frmMain.lblStatusAccount.BackColor = System.Drawing.Color.Red
					End If
				Else
					' Plain users on a remote server lose both variable-cleanup buttons and get
					' only three log sizes.
					frmMain.tsCleanVariables.Enabled = False
					frmMain.tsCleanupVariablesShared.Enabled = False
					frmMain.tsLogViewSize.Items.AddRange(New Object() {"10", "25", "50"})

					frmMain.lblStatusAccount.BackColor = System.Drawing.Color.Red
                End If

                ' The read/write indicator copies the label colour, so it has to come after the
                ' colour is chosen above.
                frmMain.tsMainRW.BackColor = frmMain.lblStatusAccount.BackColor

                frmMain.lblStatusAccount.ToolTipText = gActiveAccount.Description

                ' Full-rights branch for the ADMIN name or the Administrator flag. Inside it, many
                ' settings still depend on the literal ADMIN name, so an Administrator gets broad
                ' workflow and file rights but not the general, interface, syslog, tracking or
                ' exceptions settings. Pairing, credentials and shared saves also accept the
                ' Administrator flag.
                If gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator Then

                    frmMain.mnuViewShowPasswords.Visible = True
                    ' The built-in ADMIN account never gets the change-password item; other
                    ' administrators always do.
                    frmMain.mnuOptionsChangePassword.Visible = Not (gActiveAccount.Username.ToUpper = "ADMIN")
                    frmMain.mnuFileMakeBackup.Enabled = True
                    frmMain.pageAdvancedRemoteControl.Visible = (gActiveAccount.Username.ToUpper = "ADMIN")

                    frmMain.panelGeneral.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")
                    frmMain.picLogDirectory.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")
                    frmMain.txtLogDirectory.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")
                    frmMain.kbBrowseLogdir.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")

                    frmMain.groupInterface.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")

                    frmMain.chkEnablePairing.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN") Or gActiveAccount.Administrator
                    frmMain.cmdConfigurePairing.Visible = (gActiveAccount.Username.ToUpper = "ADMIN") Or gActiveAccount.Administrator

                    frmMain.chkPluginLateBinding.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")

                    frmMain.groupSyslog.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")

                    frmMain.chkTracking.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN")

                    frmMain.pageListExceptions.Visible = (gActiveAccount.Username.ToUpper = "ADMIN")

                    frmMain.pageListCredentials.Visible = (gActiveAccount.Username.ToUpper = "ADMIN") Or gActiveAccount.Administrator

                    frmMain.mnuOptionsManageDatabases.Enabled = True
                    frmMain.tsWorkflowPresetDatabases.Enabled = True

                    frmMain.cmInstanceOpenini.Enabled = True

                    ' Account management is shown only when validation is not "REMOTE" and the
                    ' user is ADMIN or holds ManageAccounts. With "REMOTE" validation it is hidden
                    ' even for ADMIN.
                    If gConfiguration.ValidationOption <> "REMOTE" Then
                        If gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.ManageAccounts Then
                            frmMain.mnuOptionsManageAccounts.Enabled = True
                            frmMain.mnuOptionsManageAccounts.Visible = True
                        Else
                            frmMain.mnuOptionsManageAccounts.Enabled = False
                            frmMain.mnuOptionsManageAccounts.Visible = False
                        End If
                    Else
                        frmMain.mnuOptionsManageAccounts.Enabled = False
                        frmMain.mnuOptionsManageAccounts.Visible = False
                    End If

                    frmMain.mnuFileImport.Enabled = True

                    frmMain.navPrefsGeneral.Visible = True
                    frmMain.navPrefsLogging.Visible = True
                    frmMain.navPrefsAdvanced.Visible = True

                    frmMain.navListACR.Visible = True

                    frmMain.navPrefsTracking.Visible = True

                    frmMain.mnuHelpLicenseManager.Enabled = True

                    frmMain.gridExceptions.ReadOnly = False
                    frmMain.gridExceptions.AllowUserToAddRows = True
                    frmMain.gridExceptions.AllowUserToDeleteRows = True

                    'shared variables and variable groups in preferences
                    If gActiveAccount.Username.ToUpper = "ADMIN" Then
                        ' Only the ADMIN name sees the pools page and may edit the variable groups
                        ' grid. Shared variables and credentials stay editable in both
                        ' sub-branches.
                        frmMain.navPrefsPools.Visible = True

                        frmMain.gridSharedVariables.ReadOnly = False
                        frmMain.gridSharedVariables.AllowUserToAddRows = True
                        frmMain.gridSharedVariables.AllowUserToDeleteRows = True

                        frmMain.navListGroups.Visible = True

                        frmMain.gridVariableGroups.ReadOnly = False
                        frmMain.gridVariableGroups.AllowUserToAddRows = True
                        frmMain.gridVariableGroups.AllowUserToDeleteRows = True

                        frmMain.gridCredentials.ReadOnly = False
                        frmMain.gridCredentials.AllowUserToAddRows = True
                        frmMain.gridCredentials.AllowUserToDeleteRows = True

                        frmMain.cmCredentials.Enabled = True
                    Else
                        ' Administrator accounts without the ADMIN name can see variable groups
                        ' but not change them.
                        frmMain.navPrefsPools.Visible = False

                        frmMain.navListGroups.Visible = True

                        frmMain.gridVariableGroups.ReadOnly = True
                        frmMain.gridVariableGroups.AllowUserToAddRows = False
                        frmMain.gridVariableGroups.AllowUserToDeleteRows = False

                        frmMain.gridSharedVariables.ReadOnly = False
                        frmMain.gridSharedVariables.AllowUserToAddRows = True
                        frmMain.gridSharedVariables.AllowUserToDeleteRows = True

                        frmMain.gridCredentials.ReadOnly = False
                        frmMain.gridCredentials.AllowUserToAddRows = True
                        frmMain.gridCredentials.AllowUserToDeleteRows = True

                        frmMain.cmCredentials.Enabled = True
                    End If

                    ' Page visibility changed above, so the preference navigator is refreshed here
                    ' to show it.
                    frmMain.navPrefs.Refresh()
                    frmMain.navPrefsGeneral.Refresh()

                    frmMain.mnuDisableWorkflows.Enabled = True
                    frmMain.mnuEnableWorkflows.Enabled = True

                    frmMain.cmWorkflowsDisable.Enabled = True
                    frmMain.cmWorkflowsEnable.Enabled = True
                    frmMain.cmWorkflowsGroups.Enabled = True

                    frmMain.mnuWorkflowsNew.Enabled = True
                    frmMain.cmWorkflowsMainNewWorkflow.Enabled = True
                    frmMain.cmWorkflowsMainNewHeader.Enabled = True
                    frmMain.cmWorkflowsMainNewGroup.Enabled = True
                    frmMain.cmWorkflowsMainNewSeparator.Enabled = True
                    frmMain.cmWorkflowsCopyTo.Enabled = True
                    frmMain.cmWorkflowsMoveTo.Enabled = True
                    frmMain.cmWorkflowsOptionsDuplicate.Enabled = True
                    frmMain.cmWorkflowsOptionsRename.Enabled = True
                    frmMain.mnuWorkflowsDuplicate.Enabled = True

                    frmMain.mnuWorkflowsWizard.Enabled = True
                    frmMain.mnuWorkflowsRename.Enabled = True

                    frmMain.tsMainWizard.Enabled = True
                    frmMain.tsMainNew.Enabled = True

                    frmMain.PropertyGridCommand.Enabled = True

                    frmMain.mnuWorkflowsDelete.Enabled = True
                    frmMain.mnuWorkflowsDeleteAllWorkflows.Enabled = True
                    frmMain.cmWorkflowsOptionsDelete.Enabled = True

                    frmMain.navDaemonVariables.Visible = True

                    frmMain.gridVariables.ReadOnly = False
                    frmMain.gridVariables.AllowUserToAddRows = True
                    frmMain.gridVariables.AllowUserToDeleteRows = True
                    frmMain.gridVariables.ContextMenuStrip = frmMain.cmVariables

                    frmMain.mnuFileManageBackups.Enabled = True
                    frmMain.mnuOptionsManageServices.Enabled = True

                    frmMain.tsMainServices.Enabled = True

                    frmMain.mnuOptionsQueryDatabase.Enabled = True
                    frmMain.tsWorkflowQueryDatabase.Enabled = True

                    frmMain.mnuFileSave.Enabled = True
                    frmMain.mnuFileSaveAs.Enabled = True
                    frmMain.mnuFileSaveShared.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN") Or gActiveAccount.Administrator
                    frmMain.mnuFileSaveSharedIni.Enabled = (gActiveAccount.Username.ToUpper = "ADMIN") Or gActiveAccount.Administrator
                    frmMain.tsMainSave.Enabled = True
                    frmMain.mnuFileOpen.Enabled = True
                    frmMain.mnuFileOpenRecent.Enabled = True

                    ' The first daemons page is always enabled for administrators. The restricted
                    ' branch ties it to SaveConfiguration.
                    frmMain.navDaemons.Pages(0).Enabled = True
                Else
                    'maintain non-configured
                    frmMain.cmWorkflowsRunNow.Enabled = gActiveAccount.ManageServices
                    ' Restricted-account branch: each control follows one permission flag of the
                    ' account instead of a fixed value. Settings, exceptions, credentials, groups,
                    ' license manager, backups and shared saves are always off here.
                    frmMain.mnuOptionsChangePassword.Visible = gActiveAccount.ChangePassword
                    frmMain.cmInstanceOpenini.Enabled = False

                    frmMain.mnuOptionsManageAccounts.Visible = False

                    frmMain.mnuFileSave2Daemon.Enabled = gActiveAccount.SaveConfiguration

                    frmMain.mnuFileImport.Enabled = False

                    frmMain.navPrefsGeneral.Visible = False

                    frmMain.navPrefsPools.Visible = False

                    frmMain.navPrefsLogging.Visible = False
                    frmMain.navPrefsAdvanced.Visible = False

                    frmMain.navListACR.Visible = False

                    frmMain.navPrefsTracking.Visible = False

                    frmMain.pageListExceptions.Visible = False

                    frmMain.pageListCredentials.Visible = False

                    frmMain.mnuHelpLicenseManager.Enabled = False

                    frmMain.navListGroups.Visible = False

                    frmMain.gridExceptions.ReadOnly = True
                    frmMain.gridExceptions.AllowUserToAddRows = False
                    frmMain.gridExceptions.AllowUserToDeleteRows = False

                    frmMain.gridVariableGroups.ReadOnly = True
                    frmMain.gridVariableGroups.AllowUserToAddRows = False
                    frmMain.gridVariableGroups.AllowUserToDeleteRows = False

                    frmMain.gridCredentials.ReadOnly = True
                    frmMain.gridCredentials.AllowUserToAddRows = False
                    frmMain.gridCredentials.AllowUserToDeleteRows = False

                    frmMain.cmCredentials.Enabled = False

                    frmMain.navPrefs.Refresh()
                    frmMain.navPrefsGeneral.Refresh()

                    ' CreateWorkflows governs enabling, grouping, creating, copying, moving,
                    ' duplicating, renaming and the command property grid. Deletion is governed
                    ' separately by DeleteWorkflows below.
                    frmMain.mnuEnableWorkflows.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.mnuDisableWorkflows.Enabled = gActiveAccount.CreateWorkflows

                    frmMain.cmWorkflowsDisable.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsEnable.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsGroups.Enabled = gActiveAccount.CreateWorkflows

                    frmMain.mnuWorkflowsNew.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsMainNewWorkflow.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsMainNewHeader.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsMainNewGroup.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsMainNewSeparator.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsCopyTo.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsMoveTo.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsOptionsDuplicate.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.cmWorkflowsOptionsRename.Enabled = gActiveAccount.CreateWorkflows

                    frmMain.mnuWorkflowsDuplicate.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.mnuWorkflowsWizard.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.mnuWorkflowsRename.Enabled = gActiveAccount.CreateWorkflows

                    frmMain.tsMainWizard.Enabled = gActiveAccount.CreateWorkflows
                    frmMain.tsMainNew.Enabled = gActiveAccount.CreateWorkflows

                    frmMain.PropertyGridCommand.Enabled = gActiveAccount.CreateWorkflows

                    frmMain.mnuWorkflowsDelete.Enabled = gActiveAccount.DeleteWorkflows
                    frmMain.mnuWorkflowsDeleteAllWorkflows.Enabled = gActiveAccount.DeleteWorkflows
                    frmMain.cmWorkflowsOptionsDelete.Enabled = gActiveAccount.DeleteWorkflows

                    ' The variables page shows for either view or edit rights. The grid becomes
                    ' editable only with EditVariables, so ViewVariables alone gives a read-only
                    ' grid.
                    If gActiveAccount.ViewVariables Or gActiveAccount.EditVariables Then
                        frmMain.navDaemonVariables.Visible = True
                    Else
                        frmMain.navDaemonVariables.Visible = False
                    End If

                    frmMain.gridVariables.ReadOnly = Not (gActiveAccount.EditVariables)
                    frmMain.gridVariables.AllowUserToAddRows = (gActiveAccount.EditVariables)
                    frmMain.gridVariables.AllowUserToDeleteRows = (gActiveAccount.EditVariables)

                    ' Without edit rights both variable grids lose their context menu, which
                    ' removes the menu-based actions along with direct editing.
                    If gActiveAccount.EditVariables Then
                        frmMain.gridVariables.ContextMenuStrip = frmMain.cmVariables
                        frmMain.gridSharedVariables.ContextMenuStrip = frmMain.cmVariables
                    Else
                        frmMain.gridVariables.ContextMenuStrip = Nothing
                        frmMain.gridSharedVariables.ContextMenuStrip = Nothing
                    End If

                    frmMain.navMainSharedVariables.Visible = gActiveAccount.ViewSharedVariables

                    ' In this branch the shared variables grid is always read-only, even with
                    ' EditVariables. Only its context menu depends on that flag.
                    frmMain.gridSharedVariables.ReadOnly = True
                    frmMain.gridSharedVariables.AllowUserToAddRows = False
                    frmMain.gridSharedVariables.AllowUserToDeleteRows = False

                    frmMain.mnuFileManageBackups.Enabled = False

                    frmMain.mnuOptionsManageDatabases.Enabled = gActiveAccount.ManageDatabases
                    frmMain.tsWorkflowPresetDatabases.Enabled = gActiveAccount.ManageDatabases

                    frmMain.mnuOptionsManageServices.Enabled = gActiveAccount.ManageServices

                    frmMain.tsMainServices.Enabled = gActiveAccount.ManageServices

                    frmMain.mnuOptionsQueryDatabase.Enabled = gActiveAccount.QueryDatabase
                    frmMain.tsWorkflowQueryDatabase.Enabled = gActiveAccount.QueryDatabase

                    frmMain.mnuFileSaveShared.Enabled = False
                    frmMain.mnuFileSaveSharedIni.Enabled = False

                    ' When the read/write indicator reads "RO", all three save controls are
                    ' disabled whatever SaveConfiguration says. Open and Open Recent still follow
                    ' SaveConfiguration alone.
                    If frmMain.tsMainRW.Text = "RO" Then
                        frmMain.mnuFileSave.Enabled = False
                        frmMain.mnuFileSaveAs.Enabled = False
                        frmMain.tsMainSave.Enabled = False
                    Else
                        frmMain.mnuFileSave.Enabled = gActiveAccount.SaveConfiguration
                        frmMain.mnuFileSaveAs.Enabled = gActiveAccount.SaveConfiguration
                        frmMain.tsMainSave.Enabled = gActiveAccount.SaveConfiguration
                    End If

                    frmMain.mnuFileOpen.Enabled = gActiveAccount.SaveConfiguration
                    frmMain.mnuFileOpenRecent.Enabled = gActiveAccount.SaveConfiguration

                    frmMain.navDaemons.Pages(0).Enabled = gActiveAccount.SaveConfiguration
                End If
            Else
                'reset local - default
                frmMain.tsLogViewSize.Items.AddRange(New Object() {"10", "25", "50", "100", "250"})

                ' With no active account the UI gets full local admin rights. The log-size list
                ' was cleared earlier, so it ends with exactly the five sizes.
                frmMain.mnuFileMakeBackup.Enabled = True
                frmMain.mnuOptionsAccessControl.Visible = True
                frmMain.mnuOptionsSetAdminPassword.Visible = True
                frmMain.mnuViewShowPasswords.Visible = True

                ' The status label always names "admin" here and takes the green-or-red choice
                ' from the server name alone.
                frmMain.lblStatusAccount.Text = "admin@" & frmMain.lRemoteServer & " (admin)"

                frmMain.lblStatusAccount.ToolTipText = "Administrator"

                If frmMain.lRemoteServer = "localhost" Then
                    frmMain.lblStatusAccount.BackColor = System.Drawing.Color.Green
                Else
                    frmMain.lblStatusAccount.BackColor = System.Drawing.Color.Red
                End If

				frmMain.tsMainRW.BackColor = frmMain.lblStatusAccount.BackColor

                ' As in the account path, "REMOTE" validation hides account management.
                If gConfiguration.ValidationOption <> "REMOTE" Then
					frmMain.mnuOptionsManageAccounts.Visible = True
				Else
					frmMain.mnuOptionsManageAccounts.Visible = False
				End If

				' Syslog, remote control and pooling are enabled here without the localhost check
				' used for accounts. The later remote override does not touch them.
				frmMain.groupSyslog.Visible = True

				frmMain.tsSyslog.Enabled = True
				frmMain.tsRemoteControl.Enabled = True
				frmMain.tsPooling.Enabled = True
			End If

			' "10" is the first entry of every list filled above, so it is always a valid default
			' selection.
			frmMain.tsLogViewSize.Text = "10"
			frmMain.navPrefs.Refresh()

			'set account permissions based admin
			If Not gActiveAccount Is Nothing Then
				' Only the literal ADMIN name skips this filtering, so Administrator-flag accounts
				' are also limited to their AuthorizedDaemons. All status items are hidden first,
				' then re-enabled from the list.
				If gActiveAccount.Username.ToUpper <> "ADMIN" Then
					'hide all tabs and build from there
					For Cc As Integer = 0 To frmMain.statusDaemons.Items.Count - 1
						frmMain.statusDaemons.Items(Cc).Visible = False
					Next

					' AuthorizedDaemons is colon-separated. For example, "1:3:" makes status items
					' 0 and 2 visible. Empty entries and non-numeric entries are skipped here. An
					' id outside the item range throws and ends the method in the outer Catch.
					Dim authdaemons() As String = gActiveAccount.AuthorizedDaemons.Split(":"c)
					For Each daemonid As String In authdaemons
						If daemonid <> "" Then
							If IsNumeric(daemonid) Then
								frmMain.statusDaemons.Items(Integer.Parse(daemonid) - 1).Visible = True
							End If
						End If
					Next

					' Every daemon page except "Other" stays visible only if an authorized entry
					' matches its text. A numeric entry is padded to two digits, so "3" matches a
					' page whose text contains "#03".
					For Each ddd As KryptonPage In frmMain.navDaemons.Pages
						If ddd.Text <> "Other" Then
							Dim fFound As Boolean = False
							Dim authdaemons2() As String = gActiveAccount.AuthorizedDaemons.Split(":"c)
							For Each daemonid As String In authdaemons2
								If daemonid <> "" Then
									If IsNumeric(daemonid) Then
										If ddd.Text.Contains("#" & daemonid.PadLeft(2, "0"c)) Then
											fFound = True
											Exit For
										End If
									Else
										' A non-numeric entry is treated as a pool name. If the
										' page text contains it, the status items listed in each
										' gPools entry with that varName are made visible too. For
										' example, varDaemons "2:5" shows items 1 and 4.
										If ddd.Text.Contains(daemonid) Then
											For Each spool1 As clsPool In gPools
												If spool1.varName = daemonid Then
													Dim v1() As String = Strings.Split(spool1.varDaemons, ":", -1, CompareMethod.Text)
													For Each v2 As String In v1
														If v2 <> "" Then
															frmMain.statusDaemons.Items(Integer.Parse(v2) - 1).Visible = True
														End If
													Next
												End If
											Next
											fFound = True
											Exit For
										End If
									End If
								End If
							Next
							' Pages matching no entry are hidden. An empty AuthorizedDaemons hides
							' every page except "Other".
							ddd.Visible = fFound
						End If
					Next
				End If
			End If

			'override remote daemons page if not localhost
			If (gRemoteConnected And (frmMain.lRemoteServer <> "localhost")) Then
				' Over a remote connection to a non-localhost server, the pools page is hidden
				' whatever was set above.
				frmMain.navPrefsPools.Visible = False
				If frmMain.lRemoteServer = "localhost" Then
					frmMain.tsMainFileQueues.Enabled = True
				Else
					frmMain.tsMainFileQueues.Enabled = False
				End If
			Else
				' This overrides earlier pools-page settings: the page shows only with no account
				' or the ADMIN name, and file queues stay enabled.
				frmMain.navPrefsPools.Visible = (gActiveAccount Is Nothing OrElse gActiveAccount.Username.ToUpper = "ADMIN")
				frmMain.tsMainFileQueues.Enabled = True
			End If

        Catch ex As Exception
			' Any failure, for example a registry access error or a bad daemon id, lands here.
			' Steps after the failing line are not applied, so the form keeps whatever mix of
			' states was already set.
			MessageBox.Show(ex.Message, "Error in SetLogonPrivilges", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

End Module
