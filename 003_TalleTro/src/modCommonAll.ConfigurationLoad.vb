' Loads an encrypted INI-style configuration file into the program's global state or into
' collections the caller passes in. The file is decrypted with GetDecrypted and split into CRLF
' lines, and each key=value line is handled according to the current [section]. CONFIGURATION
' carries settings, credentials, variable groups and user variables, DATABASES carries database
' presets, GROUPS carries workflow group rows, and any other section name is one workflow. A
' workflow is built up in one reused object from its DESCRIPTION key until its ENABLED key stores
' it, so those two keys must open and close each workflow section. When no destCollection is
' passed, values under the product's RemoteControl registry key are read last and override the
' matching file settings.
#Region "Imports"
Imports System.IO
#End Region

Partial Module modCommonAll

#Region "Configuration Loader"
	''' <summary>
	''' bShared decides which CONFIGURATION keys apply, marks database presets and workflows as
	''' shared, and turns off the save-timestamp capture. destInstance is stamped on every workflow.
	''' Passing destCollection sends groups and workflows there instead of gWorkflows, and skips
	''' global settings, databases and the registry step. In that case destVariables receives the
	''' user variables of a non-shared file when bRunNowRestart is empty. A shared file loaded
	''' together with destCollection applies no CONFIGURATION keys at all.
	''' </summary>
	Sub ConfigurationLoad(strConfigFile As String,
						  bShared As Boolean,
						  destInstance As String,
						  Optional ByRef destCollection As Collection = Nothing,
						  Optional destVariables As Collection = Nothing)

		' The section, key and data are declared outside the loop. This lets strSect carry the
		' current section from line to line, and lets the final handler report the key and data of
		' the line that failed.
		Dim strSect As String = ""
		Dim strKey As String = ""
		Dim strData As String = ""
		' This flag suppresses the duplicate-variable prompts. It starts False on every call, is
		' set when the user answers Yes to "Suppress similar messages?", and is cleared again by a
		' HIDEUNREGISTEREDPLUGINS line.
		Dim bfirstTime As Boolean

		Try
			Try
				' Failing to resolve the desktop folder is ignored, so it never stops the load.
				gLastUsedPath = FileIO.SpecialDirectories.Desktop
			Catch ex As Exception

			End Try

			Dim iTrigger As Integer
			' This is the workflow currently being built. The object is replaced at each
			' DESCRIPTION key, so any workflow key that comes before DESCRIPTION in a section is
			' applied to the previous object, or to this initial one.
			Dim wInfo As New clsWorkflow
			Dim iComment As Integer

			Dim groupInfo As New clsGroups

			Dim sEnc As String

			' This is set by the TIME and FILE triggers and cleared by any later EXTRATRIGGER. At
			' ENABLED it decides whether the trigger list is discarded.
			Dim bSkip As Boolean = False

			Dim bProcessVariable As Boolean = True

			Dim strLines() As String

			' With no destCollection the load is a global one. That turns on the CONFIGURATION
			' settings, the DATABASES section and the registry overrides, and sends groups and
			' workflows to gWorkflows.
			If destCollection Is Nothing Then
				' push to global collections
				bProcessVariable = True
			Else
				' push to local (pooled) collection...
				bProcessVariable = False
			End If

			' A missing file returns silently, with no message and no state changed.
			If FileExists(strConfigFile) = False Then Exit Sub
			sEnc = GetDecrypted(strConfigFile)
			' Lines are split only on CRLF, so a file using bare LF line endings arrives as one
			' single line.
			strLines = Split(sEnc, vbCrLf, -1, CompareMethod.Text)
			' The first decrypted line must be a ';' comment. This is the only check that
			' decryption worked, and on failure nothing is loaded.
			If Not strLines(0).StartsWith(";") Then
				MessageBox.Show("Configuration could not be decrypted!", "ConfigurationLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End If
			For Each line As String In strLines

				If Not bShared Then
					If line.StartsWith("; CFG") Then
						' The pattern drops "; CFGV", one more character and a space, and keeps
						' the rest. For example "; CFGVx abc" becomes "abc". A "; CFG" line that
						' does not match is stored whole. The file's last-write time is captured
						' at the same point.
						gConfiguration.ConfigSaveTimestamp = System.Text.RegularExpressions.Regex.Replace(line, "^; CFGV. (.+)", "$1")
						gConfiguration.ConfigLastWriteTimestamp = New FileInfo(strConfigFile).LastWriteTime.ToString("dd-MMM-yyyy HH:mm:ss")
					End If
				End If


				If System.Text.RegularExpressions.Regex.IsMatch(line, "^\[") Then
					' A line such as "[Daily Import]" gives the section "Daily Import". A line
					' that starts with '[' but does not end with ']' is kept whole, bracket
					' included, as the section name.
					strSect = System.Text.RegularExpressions.Regex.Replace(line, "^\[(.+)\]$", "$1")
				Else
					' Skip empty lines and commentary lines (both males and females)
					If (strSect <> "") Then
						' Lines starting with an apostrophe, a semicolon or a space are skipped.
						' An empty line is not caught here, but its key and data come out empty
						' and match no case below.
						If (Not System.Text.RegularExpressions.Regex.IsMatch(line, "^'|^;|^ ")) Then

							' strip...
							strKey = (System.Text.RegularExpressions.Regex.Replace(line, "^([^=]+)=(.*)", "$1")).ToUpper
							strData = System.Text.RegularExpressions.Regex.Replace(line, "^([^=]+)=(.*)", "$2")

								Select Case strSect

									Case "CONFIGURATION"
										' There are three exclusive paths. The local global load
										' takes the full settings list. Any other non-shared load
										' only collects user variables into destVariables. A
										' shared global load takes the second settings list and
										' the shared variables. A bRunNowRestart value blocks the
										' first path, so a restart load skips the local settings.
										If bShared = False And bProcessVariable And bRunNowRestart = "" Then
											Select Case strKey

												Case "MAJOR"
													' An empty version part is stored as "0".
													If strData = "" Then strData = "0"
													gConfiguration.MajorVersion = strData
												Case "MINOR"
													If strData = "" Then strData = "0"
													gConfiguration.MinorVersion = strData
												Case "REVISION"
													If strData = "" Then strData = "0"
													gConfiguration.RevisionVersion = strData

												Case "FILESCANTITLE"
													gConfiguration.Title = strData

												Case "RESTARTCONFIRMATION"
													' CBool accepts True/False or numeric text. Empty or
													' other text throws, which reaches the outer handler
													' and stops the rest of the file from loading. The
													' same holds for every CBool, Parse and FromHtml
													' call below.
													gConfiguration.RestartConfirmation = CBool(strData)

												Case "RESTARTCONFIRMATIONMESSAGE"
													gConfiguration.RestartConfirmationMessage = strData

												Case "DEBUGLOGGINGLEVEL"
													' Only the five exact level names are recognised,
													' and any other value resets logging to None.
													Select Case strData

														Case "None"
															gConfiguration.DebugLoggingLevel = enumDebugLogging.None
														Case "All"
															gConfiguration.DebugLoggingLevel = enumDebugLogging.All
														Case "System"
															gConfiguration.DebugLoggingLevel = enumDebugLogging.System
														Case "Pairing"
															gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing
														Case "Pooling"
															gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling
														Case Else
															gConfiguration.DebugLoggingLevel = enumDebugLogging.None
													End Select

												Case "MONITORTHREAD"
													gConfiguration.MonitorDaemon = CBool(strData)

												Case "MONITORTHREADDELAY"
													' Integer.Parse needs a plain integer; empty text
													' aborts the load like a bad CBool.
													gConfiguration.MonitorDaemonDelay = Integer.Parse(strData)

												Case "BACKGROUNDLOGGING"
													gConfiguration.BackgroundLogging = CBool(strData)

												Case "BACKGROUNDLOGGINGBUFFER"
													gConfiguration.BackgroundLoggingBuffer = strData

												Case "ENABLELOGGING"
													gConfiguration.EnableLogging = CBool(strData)

												Case "AUTOLOGINTERNALCOMMANDS"
													gConfiguration.AutoLogInternal = CBool(strData)

												Case "VERBOSELOGGING"
													gConfiguration.VerboseLogging = CBool(strData)

												Case "MONITORWARNING"
													gConfiguration.MonitorWarning = CBool(strData)

												Case "MONITORERROR"
													gConfiguration.MonitorError = CBool(strData)


												Case "PROCESSREADONLYFILES"
													gConfiguration.ProcesReadOnly = CBool(strData)


												Case "SHOWUNSTABLEMESSAGES"
													gConfiguration.ShowUnstableMessages = CBool(strData)

												Case "AUTOTRACKING"
													gConfiguration.AutoTracking = CBool(strData)

												Case "ACR"
													gConfiguration.AutomaticCrashRecovery = CBool(strData)

												Case "ACRTRIGGER"
													Dim acrObj As New clsACRlist

													' The data must hold a trigger and a description
													' separated by MASTER_SEP_2. With fewer parts the
													' index fails and the load aborts. Every ACRTRIGGER
													' line appends a new entry, with no duplicate check.
													Dim acr() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)
													acrObj.varTrigger = acr(0)
													acrObj.varDescription = acr(1)

													gACRlist.Add(acrObj)

												Case "LOG2DATABASE"
													gConfiguration.Log2Database = CBool(strData)

												Case "LOGTABLE"
													gConfiguration.LogTable = strData

												Case "LOGQUERYTABLE"
													gConfiguration.LogQueryTable = strData

												Case "LOGERRORS"
													gConfiguration.LogErrors = CBool(strData)

												Case "LOGQUERIES"
													gConfiguration.LogQueries = CBool(strData)


												Case "DISABLEALLLOG"
													gConfiguration.DisableAllLog = CBool(strData)

												Case "FILTERCASE"
													gConfiguration.FiltersNotCaseSensitive = CBool(strData)

												Case "CREDENTIAL"
													' Two separators are appended and the array is fixed
													' at eight slots, so short entries never fail on
													' index. For example, five fields plus two
													' separators gives seven parts, and the ReDim adds
													' an eighth empty one. Fields past the eighth are
													' dropped.
													Dim m() As String = Split(strData & MASTER_SEP_2 & MASTER_SEP_2, MASTER_SEP_2, -1, CompareMethod.Text)
													ReDim Preserve m(7)
													Dim credential As New clsCredential
													credential.colUNCpath = m(0)
													credential.colDriveLetter = m(1)
													credential.colUsername = m(2)
													credential.colPassword = m(3)
													credential.colDescription = m(4)
													If m(5) <> "" Then credential.colDaemons = m(5)
													' "ALL", in any case, expands to every daemon number
													' followed by a comma. With NumDaemons = 3 this
													' gives "1,2,3,".
													If credential.colDaemons.ToUpper = "ALL" Then
														credential.colDaemons = ""
														For r As Integer = 1 To gInfo.NumDaemons
															credential.colDaemons &= r.ToString & ","
														Next
													End If
													' Empty flags leave the credential's own values
													' untouched; otherwise they must be valid for CBool.
													If m(6) <> "" Then credential.colRemoteControl = CBool(m(6))
													If m(7) <> "" Then credential.colEnabled = CBool(m(7))

													gCredentials.Add(credential)

												' The fields are name, value, group, read-only,
												' description, an optional last-update time and an
												' optional hidden flag. Fewer than five fields
												' aborts the load. Groups are upper-cased, and a
												' blank group becomes DEFAULT.
												Case "USERDEFINEDVARIABLE"
													If bRunNowRestart = "" Then
														Dim varList() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)
														Dim uservar As New clsVariable
														uservar.varName = varList(0)
														uservar.varValue = varList(1)
														uservar.varGroup = varList(2).ToUpper
														If uservar.varGroup.Trim = "" Then uservar.varGroup = "DEFAULT"
														uservar.varReadOnly = CBool(varList(3))
														uservar.varDescription = varList(4)
														If varList.Length >= 6 Then
															Try
																' The day-month-number format is tried first, then
																' the format with the month as a short name. If both
																' fail, the last-update value stays as the new
																' object left it.
																uservar.varLastUpdate = Date.ParseExact(varList(5), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
															Catch ex As Exception
																Try
																	uservar.varLastUpdate = Date.ParseExact(varList(5), "dd-MMM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
																Catch ex2 As Exception
																End Try
															End Try
														End If
														Try
															' A hidden flag that is missing or unreadable leaves
															' the variable visible.
															If varList.Length >= 7 Then uservar.varHidden = CBool(varList(6))
														Catch ex As Exception
															uservar.varHidden = False
														End Try
														Try
															' The lookup throws when no shared variable of this
															' name exists, which sends control to the handler
															' below that simply adds the local variable. Only
															' shared variables already loaded are seen, so a
															' shared file must be loaded before the local one
															' for this conflict prompt to appear.
															Dim shVarName As String = CType(gVariablesShared.Item(varList(0)), clsVariable).varName

															' Answering No keeps the shared variable and does
															' not add the local one. The message only informs
															' the user.
															If MessageBox.Show("Shared variable <" & varList(0) & "> already exists!" & vbCrLf & vbCrLf &
																   "Skip shared-variable (local will be used)?", "Local Variable Exists",
																   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then

																' if not processing locally then remove localvariable
																MessageBox.Show("Removed local variable <" & varList(0) & ">!",
																	"Variable Removed", MessageBoxButtons.OK, MessageBoxIcon.Information)
															Else
																' Answering Yes removes the shared variable and adds
																' the local one to gVariables under its name.
																gVariablesShared.Remove(varList(0))
																Try
																	gVariables.Add(uservar, varList(0))
																Catch ex As Exception
																	' A failed Add means gVariables already holds that
																	' name. The prompt is shown until the user chooses
																	' to suppress it.
																	If Not bfirstTime Then
																		If MessageBox.Show("Variable <" & varList(0) & "> already exists!" & vbCrLf & vbCrLf &
																			   "Suppress similar messages?", "Shared Variable Exists",
																			   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
																			bfirstTime = True
																		End If
																	End If
																End Try
															End If

														Catch ex As Exception
															Try
																' This is the normal path when no shared variable
																' conflicts. Duplicate local names are reported the
																' same way as above.
																gVariables.Add(uservar, varList(0))
															Catch ex2 As Exception
																If Not bfirstTime Then
																	If MessageBox.Show("Variable <" & varList(0) & "> already exists!" & vbCrLf & vbCrLf &
																		   "Suppress similar messages?", "Shared Variable Exists",
																		   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
																		bfirstTime = True
																	End If
																End If
															End Try
														End Try
													End If
											End Select
										ElseIf Not bShared Then
											' Pooled loads gather only user variables, and only
											' into destVariables, ignoring every other
											' CONFIGURATION key.
											If destVariables IsNot Nothing Then

													If strKey = "USERDEFINEDVARIABLE" Then
														If bRunNowRestart = "" Then
															Dim varList() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)
															Dim uservar As New clsVariable
															uservar.varName = varList(0)
														uservar.varValue = varList(1)
														uservar.varGroup = varList(2).ToUpper
														If uservar.varGroup.Trim = "" Then uservar.varGroup = "DEFAULT"
														uservar.varReadOnly = CBool(varList(3))
														uservar.varDescription = varList(4)
														If varList.Length >= 6 Then
															Try
																uservar.varLastUpdate = Date.ParseExact(varList(5), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
															Catch ex As Exception
																Try
																	uservar.varLastUpdate = Date.ParseExact(varList(5), "dd-MMM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
																Catch ex2 As Exception
																End Try
															End Try
														End If
														Try
															If varList.Length >= 7 Then uservar.varHidden = CBool(varList(6))
														Catch ex As Exception
															uservar.varHidden = False
														End Try
														' There is no duplicate handling here. A second
														' variable with the same name makes Add throw, which
														' aborts the rest of the load.
														destVariables.Add(uservar, uservar.varName)
													End If
												End If
											End If
										ElseIf bProcessVariable Then
											' This is reached only for a shared file in a global
											' load. These settings are therefore taken from the
											' shared file, and bRunNowRestart is checked only for
											' its user variables.
											Select Case strKey

												Case "HIDEUNREGISTEREDPLUGINS"
													' Seeing this key clears the prompt suppression, so
													' duplicate messages can appear again for later
													' variables.
													bfirstTime = False
													gConfiguration.HideUnregisteredPlugins = CBool(strData)
												Case "TRACKING"
													gConfiguration.Tracking = CBool(strData)

												Case "VALIDATION"
													gConfiguration.Validation = CBool(strData)
												Case "VALIDATIONIGNORELIST"
													gConfiguration.ValidationIgnoreList = strData
												Case "VALIDATIONSERVEROPTION"
													gConfiguration.ValidationOption = strData
												Case "REMOTELOGINSERVERNAME"
													gConfiguration.RemoteLoginServerName = strData
												Case "REMOTELOGINSERVERPORT"
													gConfiguration.RemoteLoginServerPort = strData

												Case "AUTOSTARTSERVICES"
													' These two settings change only when the data is
													' non-empty, so a blank line keeps the current
													' value.
													If strData <> "" Then gConfiguration.AutoStartServices = CBool(strData)

												Case "LOGDIRECTORY"
													If strData <> "" Then gConfiguration.LogDirectory = strData
												Case "AUTOBACKUP"
													gConfiguration.AutoBackup = CBool(strData)

												Case "LOGPOOLACTIVITY"
													gConfiguration.LogPoolActivity = CBool(strData)

												Case "BACKUPDIRECTORY"
													gConfiguration.BackupDirectory = strData

												Case "BACKUPGENERATIONS"
													' A blank generation count defaults to 10. Any value
													' outside the Short range aborts the load.
													If strData = "" Then strData = "10"
													gConfiguration.BackupGenerations = Short.Parse(strData)

												Case "SHOWCOMMANDIDENTIFIERS"
													gConfiguration.ShowCommandIdentifier = CBool(strData)
												Case "AUTOSIZEWORKFLOWCOLUMN"
													gConfiguration.AutosizeWorkflowColumn = CBool(strData)

												Case "SYSLOGDAEMONPORT"
													gConfiguration.SyslogDaemonPort = strData
												Case "GRIDLINES"
													gConfiguration.GridLines = strData
												Case "PLUGINLATEBINDING"
													gConfiguration.PluginLateBinding = CBool(strData)
												Case "DEFAULTMONITORVIEW"
													gConfiguration.DefaultMonitorView = strData

											Case "SHOWDAEMONTABSTATUS"
												gConfiguration.ShowDaemonTabStatus = CBool(strData)
											Case "INCLUDETRIGGERSTATUS"
												gConfiguration.ShowTriggerTabStatus = CBool(strData)

											Case "MAINFONT"
												gConfiguration.MainFont = strData

											Case "GROUPSTATE"
												gConfiguration.GroupState = strData

											Case "WORKFLOWROWSAMECOLOR"
												gConfigManager.WorkflowRowSameColor = CBool(strData)
											Case "WORKFLOWCOLORENABLED"
												' FromHtml takes forms such as "#RRGGBB" or a known
												' colour name. Text it cannot read throws and aborts
												' the load.
												gConfigManager.WorkflowColorEnabled = ColorTranslator.FromHtml(strData)
											Case "WORKFLOWCOLORENABLEDTEXT"
												gConfigManager.WorkflowColorEnabledText = ColorTranslator.FromHtml(strData)
											Case "WORKFLOWCOLORDISABLED"
												gConfigManager.WorkflowColorDisabled = ColorTranslator.FromHtml(strData)
											Case "WORKFLOWCOLORDISABLEDTEXT"
												gConfigManager.WorkflowColorDisabledText = ColorTranslator.FromHtml(strData)
											Case "WORKFLOWCOLORSTANDBY"
												gConfigManager.WorkflowColorStandby = ColorTranslator.FromHtml(strData)
											Case "WORKFLOWCOLORSTANDBYTEXT"
												gConfigManager.WorkflowColorStandbyText = ColorTranslator.FromHtml(strData)

											Case "DEFAULTCOLORGROUP"
												gConfigManager.defaultColorGroup = ColorTranslator.FromHtml(strData)

											Case "DEFAULTCOLORGROUPTEXT"
												gConfigManager.defaultColorGroupText = ColorTranslator.FromHtml(strData)

											Case "DEFAULTCOLORSUBGROUP"
												gConfigManager.defaultColorSubgroup = ColorTranslator.FromHtml(strData)

											Case "DEFAULTCOLORSUBGROUPTEXT"
												gConfigManager.defaultColorSubgroupText = ColorTranslator.FromHtml(strData)

											Case "DEFAULTCOLORSEPARATOR"
												gConfigManager.defaultColorSeparator = ColorTranslator.FromHtml(strData)

											Case "DEFAULTCOLORSEPARATORTEXT"
												gConfigManager.defaultColorSeparatorText = ColorTranslator.FromHtml(strData)

											Case "PAIRING"
												gConfiguration.Pairing = CBool(strData)
											Case "PAIREDDAEMONS"
												gConfiguration.PairedDaemons = strData
											Case "PAIREDHASHINGTABLE"
												gConfiguration.PairedHashingTable = strData
											Case "PAIREDPARTNERTABLE"
												gConfiguration.PairedPartnerTable = strData
											Case "PAIREDFAILOPTION"
												' The data must equal an enum member name. Any other
												' value leaves the current fail option unchanged.
												Select Case strData
													Case enumPairedFailOption.optionDisable.ToString
														gConfiguration.PairedFailOption = enumPairedFailOption.optionDisable
													Case enumPairedFailOption.optionStop.ToString
														gConfiguration.PairedFailOption = enumPairedFailOption.optionStop
													Case enumPairedFailOption.optionRestart.ToString
														gConfiguration.PairedFailOption = enumPairedFailOption.optionRestart
													Case Else
												End Select
											Case "PAIREDRESTARTDELAY"
												gConfiguration.PairedRestartDelay = Short.Parse(strData)

											Case "VARIABLEGROUP"
												' The fields are group name and description. The
												' name is upper-cased to match how variable groups
												' are stored, and fewer than two fields aborts the
												' load.
												Dim m() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)
												groupInfo = New clsGroups
												groupInfo.varName = m(0).ToUpper
												groupInfo.varDescription = m(1)
												gVarGroups.Add(groupInfo)
											Case "MAILSERVER1NAME"
												gConfiguration.MailServer1Name = strData
											Case "MAILSERVER1PORT"
												gConfiguration.MailServer1Port = strData
											Case "MAILSERVER1USERNAME"
												gConfiguration.MailServer1Username = strData
											Case "MAILSERVER1PASSWORD"
												' The password is stored encrypted in the file and
												' decrypted with psDecrypt before being kept.
												gConfiguration.MailServer1Password = psDecrypt(strData, "CONFIG_KEY_PLACEHOLDER")
											Case "MAILSERVER1TIMEOUT"
												gConfiguration.MailServer1Timeout = strData
											Case "MAILSERVER1SSL"
												gConfiguration.MailServer1SSL = strData

											Case "CREDENTIAL"
												' This copy is also padded to eight, so entries
												' missing trailing fields leave m(5) to m(7) empty
												' and those properties keep their values.
												Dim m() As String = Split(strData & MASTER_SEP_2 & MASTER_SEP_2, MASTER_SEP_2, -1, CompareMethod.Text)
												ReDim Preserve m(7)
												Dim credential As New clsCredential
												credential.colUNCpath = m(0)
												credential.colDriveLetter = m(1)
												credential.colUsername = m(2)
												credential.colPassword = m(3)
												credential.colDescription = m(4)
												If m(5) <> "" Then credential.colDaemons = m(5)
												If credential.colDaemons.ToUpper = "ALL" Then
													credential.colDaemons = ""
													For r As Integer = 1 To gInfo.NumDaemons
														credential.colDaemons &= r.ToString & ","
													Next
												End If
												If m(6) <> "" Then credential.colRemoteControl = CBool(m(6))
												If m(7) <> "" Then credential.colEnabled = CBool(m(7))

												gCredentials.Add(credential)

										Case "USERDEFINEDVARIABLE"
												' Shared variables use the same field layout as
												' local ones and go into gVariablesShared, keyed by
												' name.
												If bRunNowRestart = "" Then
													Dim varList() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)
													Dim uservar As New clsVariable
													uservar.varName = varList(0)
													uservar.varValue = varList(1)
													uservar.varGroup = varList(2).ToUpper
													If uservar.varGroup.Trim = "" Then uservar.varGroup = "DEFAULT"
													uservar.varReadOnly = CBool(varList(3))
													uservar.varDescription = varList(4)
													If varList.Length >= 6 Then
														Try
															uservar.varLastUpdate = Date.ParseExact(varList(5), "dd-MM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
														Catch ex As Exception
															Try
																uservar.varLastUpdate = Date.ParseExact(varList(5), "dd-MMM-yyyy HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
															Catch ex2 As Exception
															End Try
														End Try
													End If
													Try
														If varList.Length >= 7 Then uservar.varHidden = CBool(varList(6))
													Catch ex As Exception
														uservar.varHidden = False
													End Try
													Try
														' A duplicate shared name is not added. The prompt
														' follows the same suppression flag as the local
														' variables.
														gVariablesShared.Add(uservar, uservar.varName)
													Catch ex As Exception
														If Not bfirstTime Then
															If MessageBox.Show("Shared variable <" & uservar.varName & "> already exists!" & vbCrLf & vbCrLf &
																 "Suppress similar messages?", "Variable Exists",
																 MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
																bfirstTime = True
															End If
														End If
													End Try
												End If
											End Select
										End If

									Case "DATABASES"
										' Database presets are read only in a global, non-restart
										' load.
										If bProcessVariable And bRunNowRestart = "" Then

											If strKey = "DATABASE" Then
												Dim m() As String = Split(strData, MASTER_SEP_6, -1, CompareMethod.Text)
												' Entries with seven or fewer parts, and the
												' _JOBTICKET_ entry in any case, are skipped.
												If m.Length <= 6 OrElse m(0).ToUpper = "_JOBTICKET_" Then
													' ignore this database...
												Else
													Dim dbPreset As New clsDBpreset
												dbPreset.isShared = bShared
												Dim dbAdd As Boolean = True
												' A preset named PAIRING is accepted only from the
												' shared file.
												If m(0) = "PAIRING" And Not bShared Then dbAdd = False
												If dbAdd Then
													dbPreset.dbName = m(0)
													' An unknown driver name is kept as not configured,
													' not rejected.
													Select Case m(1)
														Case "ODBC"
															dbPreset.dbDriver = DatabaseDriver.dbOdbc
														Case "SQLSERVER"
															dbPreset.dbDriver = DatabaseDriver.dbSQLserver
														Case "ORACLE"
															dbPreset.dbDriver = DatabaseDriver.dbOracleOLEDB
														Case "ORACLEODP"
															dbPreset.dbDriver = DatabaseDriver.dbOracle
														Case "MSORACLE"
															dbPreset.dbDriver = DatabaseDriver.dbOracleMS
														Case "MYSQL"
															dbPreset.dbDriver = DatabaseDriver.dbMYSQL
														Case "OLEDB"
															dbPreset.dbDriver = DatabaseDriver.dbOLEDB
														Case "TEXT"
															dbPreset.dbDriver = DatabaseDriver.dbText
														Case "XML"
															dbPreset.dbDriver = DatabaseDriver.dbXML
														Case Else
															dbPreset.dbDriver = DatabaseDriver.dbNotConfigured
													End Select

													' A complete entry has fourteen parts. Entries with
													' eight to thirteen parts, or with bad timeouts or
													' flags, fail inside this block and are skipped
													' silently. Each field is stored twice, with the Org
													' copy keeping the value as loaded.
													Try
														dbPreset.dbMDB = m(2)
														dbPreset.dbMDBOrg = m(2)

														dbPreset.dbDSN = m(3)
														dbPreset.dbDSNOrg = m(3)

														dbPreset.dbUID = m(4)
														dbPreset.dbUIDOrg = m(4)

														dbPreset.dbPWD = m(5)
														dbPreset.dbPWDOrg = m(5)

														dbPreset.dbDB = m(6)
														dbPreset.dbDBOrg = m(6)

														dbPreset.dbConnectionTimeout = Integer.Parse(m(7))
														dbPreset.dbQueryTimeout = Integer.Parse(m(8))
														dbPreset.dbDescription = m(9)

														dbPreset.dbServer = m(10)
														dbPreset.dbServerOrg = m(10)

														dbPreset.dbUseLogonIdentity = CBool(m(11))
														dbPreset.dbPersistSecurityInfo = CBool(m(12))
														dbPreset.dbTrustedConnection = CBool(m(13))

														Try
															' A preset whose name is already known is removed
															' from both lists before adding, so a later entry
															' with the same name replaces an earlier one.
															If isValidDBpreset(dbPreset.dbName) Then
																gPresetList.Remove(dbPreset.dbName)
																gDatabasePresets.Remove(dbPreset.dbName)
															End If

															gDatabasePresets.Add(dbPreset, dbPreset.dbName)
															gPresetList.Add(dbPreset.dbName, dbPreset.dbName)
														Catch ex As Exception
															' Database already exists
															If dbPreset.dbName <> "INTERNAL" Then
																' If adding still fails, the first free numeric
																' suffix is used. For example, "SALES" becomes
																' "SALES1", or "SALES2" if "SALES1" is taken. The
																' user is told the new name. A clashing INTERNAL
																' preset is dropped without a message.
																Dim x As Integer = 1
																Dim y As String = dbPreset.dbName
																Do Until isValidDBpreset(y & x.ToString) = False
																	x = x + 1
																Loop
																dbPreset.dbName = y & x.ToString

																gDatabasePresets.Add(dbPreset, dbPreset.dbName)
																gPresetList.Add(dbPreset.dbName, dbPreset.dbName)

																MessageBox.Show("Error adding database [" & y & "], database already exists!" & _
																vbCrLf & vbCrLf & "Database added as [" & dbPreset.dbName & "]", "ConfigurationLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)

															End If

														End Try

													Catch ex As Exception
														' oops, skip database 
													End Try

													End If
												End If
											End If
										End If

									Case "GROUPS"
											' Group rows are read in every mode except a restart
											' load, and are routed by the global flag.
											If strKey = "GROUP" AndAlso bRunNowRestart = "" Then
												' The extra separator gives a four-field row an
												' empty fifth part. For example, "Name|color|2|True"
												' then yields an empty Description. Rows with fewer
												' than four fields abort the load.
												strData = strData & MASTER_SEP_7
												Dim g As New clsWorkflow

												g.Enabled = enumEnabled.eGroup
												g.Name = Split(strData, MASTER_SEP_7, -1, CompareMethod.Text)(0)
												g.colorInfo = Split(strData, MASTER_SEP_7, -1, CompareMethod.Text)(1)
												g.GroupIndex = Split(strData, MASTER_SEP_7, -1, CompareMethod.Text)(2)
												g.isExpanded = CBool(Split(strData, MASTER_SEP_7, -1, CompareMethod.Text)(3))
												g.Description = Split(strData, MASTER_SEP_7, -1, CompareMethod.Text)(4)

												If bProcessVariable Then
													' The group is keyed by its Index. A duplicate key
													' makes Add throw and ends the load.
													gWorkflows.Add(g, g.Index)
												Else
													destCollection.Add(g, g.Index)
												End If
											End If

								' Any section name that is not one of the three known sections is
								' treated as a workflow named after the section.
								Case Else

										Select Case strKey

											Case "DESCRIPTION"
												' DESCRIPTION starts a fresh workflow. It resets the
												' comment and trigger counters and the skip flag, so
												' it must be the first key of each workflow section.
												wInfo = New clsWorkflow
												wInfo.Instance = destInstance

												wInfo.Name = strSect
												wInfo.Description = strData
												wInfo.isShared = bShared
												' Both arrays start with one empty element. The
												' first COMMENT and EXTRATRIGGER lines reuse that
												' slot.
												ReDim wInfo.Comments(0)
												ReDim wInfo.Triggers(0)
												iComment = 1
												iTrigger = 1
												bSkip = False


											Case "CREATEDBY"
												wInfo.WorkflowCreatedBy = strData

											Case "CREATEDDATE"
												wInfo.WorkflowDate = strData

											Case "WORKFLOWDESCRIPTION"
												wInfo.WorkflowDescription = strData

											Case "CHANGES"
												wInfo.WorkflowChanges = strData

											Case "SCRIPTINFO"
												' Retrieve script-information object
												If Replace(strData, MASTER_SEP_6, vbCrLf) Is Nothing Then
												Else
													wInfo.ScriptInfo = Replace(strData, MASTER_SEP_6, vbCrLf)
												End If


											Case "COMMENT"
												' Parse comments

												Dim cInfo() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)
												' The array grows to iComment + 1 elements while
												' slot iComment - 1 is filled, so there is always
												' one empty element after the last comment. For
												' example, the second comment fills index 1 in a
												' three-element array.
												ReDim Preserve wInfo.Comments(iComment)
												' A parse failure keeps the fields assigned before
												' it. The counter still advances, so the next
												' comment takes a new slot.
												Try
													wInfo.Comments(iComment - 1).lLeft = Single.Parse(cInfo(0))
													wInfo.Comments(iComment - 1).lTop = Single.Parse(cInfo(1))
													wInfo.Comments(iComment - 1).lWidth = Single.Parse(cInfo(2))
													wInfo.Comments(iComment - 1).lHeight = Single.Parse(cInfo(3))
													wInfo.Comments(iComment - 1).CommentText = Replace(cInfo(4), MASTER_SEP_6, vbCrLf)
													wInfo.Comments(iComment - 1).lColor = Short.Parse(cInfo(5))
													wInfo.Comments(iComment - 1).lHorizontal = Single.Parse(cInfo(6))
													wInfo.Comments(iComment - 1).lVertical = Single.Parse(cInfo(7))
													wInfo.Comments(iComment - 1).lIndex = Short.Parse(cInfo(8))
												Catch ex As Exception
													' oops, skipping this comments...
												End Try
												iComment = iComment + 1

											Case "ID"
												wInfo.ID = strData

											Case "GROUPINDEX"
												wInfo.GroupIndex = strData

											Case "HEADERINDEX"
												wInfo.HeaderIndex = strData

											Case "EXPANDED"
												wInfo.isExpanded = CBool(strData)

											Case "COLORINFO"
												wInfo.colorInfo = strData

											Case "ROOTX"
												' Root coordinates must fit a Short, or the load
												' aborts.
												wInfo.rootX = Short.Parse(strData)

											Case "ROOTY"
												wInfo.rootY = Short.Parse(strData)

											Case "RUNONCE"
												If strData <> "" Then wInfo.poolingRunOnce = CBool(strData)

											Case "COMMENTCONNECTIONS"
												wInfo.CommentConnections = strData



											Case "DIAGRAM"
												wInfo.WorkflowDiagram = strData


											Case "TRIGGER"
												' TIME and FILE set the skip flag, so their triggers
												' are dropped at ENABLED unless an EXTRATRIGGER
												' follows. EXTERNAL maps to scheduled without
												' setting the flag. Other values change nothing.
												Select Case strData

													Case "TIME"
														wInfo.Trigger = enumTrigger.eScheduled
														bSkip = True
													Case "FILE"
														wInfo.Trigger = enumTrigger.eHotfolder
														bSkip = True
													Case "EXTERNAL"
														wInfo.Trigger = enumTrigger.eScheduled
													Case Else
												End Select


											Case "TRACKINGGROUP"
												wInfo.TrackingGroup = strData

											Case "TRACKINGFLOW"
												wInfo.TrackingFlow = strData

											Case "TRACKINGSTEP"
												' Non-numeric tracking steps are ignored.
												If IsNumeric(strData) Then wInfo.TrackingStep = strData

											Case "TRACKINGREPORTINGONLY"
												wInfo.TrackingReportingOnly = CBool(strData)

											Case "RUNDAYS"
												wInfo.RunDays = strData

											Case "RUNTIME"
												wInfo.RunTime = strData

											Case "SCANDIRECTORY"
												' A list of directories is made to end with ';'. For
												' example, "C:\a;C:\b" becomes "C:\a;C:\b;". A
												' single path with no ';' is left as it is.
												If strData.Contains(";") Then
													If strData.Substring(strData.Length - 1, 1) <> ";" Then strData = strData & ";"
												End If

												wInfo.ScanDirectory = strData
												wInfo.ScanDirectoryOrg = strData

											Case "HOTFOLDERTYPE"
												wInfo.HotFolderType = strData

											Case "RECORDSETHANDLE"
												wInfo.RecordsetHandle = strData
											Case "RECORDSETHOTFOLDERCOLUMN"
												wInfo.RecordsetHotfolderColumn = strData

											Case "QUERYHANDLE"
												wInfo.QueryHandle = strData
											Case "QUERYHOTFOLDERQUERY"
												wInfo.QueryHotfolderQuery = strData
											Case "QUERYHOTFOLDERCOLUMN"
												wInfo.QueryHotfolderColumn = strData

											Case "INCLUDESUBDIR"
												wInfo.IncludeSubdir = CBool(strData)

											Case "DIRECTORYTRIGGER"
												wInfo.DirectoryTrigger = CBool(strData)

											Case "USEARCHIVEBIT"
												wInfo.UseArchiveBit = CBool(strData)

											Case "ARCHIVEBITOPTION"
												' "0" selects ArchiveBitOn and "1" selects
												' ArchiveBitOff. Other values keep the current
												' option.
												Select Case strData
													Case "0"
														wInfo.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn
													Case "1"
														wInfo.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff
													Case Else
												End Select

											Case "INCLUDEHIDDEN"
												wInfo.IncludeHiddenFiles = CBool(strData)

											Case "FILEORDER"
												Select Case strData

													Case "OLDEST"
														wInfo.FileSortOrder = enumFileOrder.OldestFirst
													Case "NEWEST"
														wInfo.FileSortOrder = enumFileOrder.NewestFirst
													Case "SMALLEST"
														wInfo.FileSortOrder = enumFileOrder.SmallestFirst
													Case "BIGGEST"
														wInfo.FileSortOrder = enumFileOrder.BiggestFirst
													Case "NAMEA"
														wInfo.FileSortOrder = enumFileOrder.FilenameAZ
													Case "NAMED"
														wInfo.FileSortOrder = enumFileOrder.FilenameZA
													Case Else
												End Select

											Case "INPUTFILTER"
												wInfo.InputFilter = strData
												wInfo.InputFilterOrg = strData

											Case "REJECTFILTER"
												wInfo.RejectFilter = strData
												wInfo.RejectFilterOrg = strData

											Case "DOSFILTER"
												wInfo.DOSfilter = strData

											Case "SKIPREJECTED"
												' The three rejected-file keys each set the option
												' only for "1", so the last of them set to "1" wins.
												If strData = "1" Then wInfo.RejectedOption = enumRejectedOption.Skip

											Case "REMOVEREJECTED"
												If strData = "1" Then wInfo.RejectedOption = enumRejectedOption.Remove

											Case "MOVEREJECTED"
												If strData = "1" Then wInfo.RejectedOption = enumRejectedOption.Move

											Case "MOVEREJECTEDDIRECTORY"
												wInfo.RejectedDirectory = strData

											Case "INTERVAL"
												wInfo.Interval = strData
												wInfo.IntervalOrg = strData

											Case "USETIMESTAMP"
												wInfo.UseTimestamp = CBool(strData)

											Case "TIMESTAMPTYPE"
												' Timestamp type and option are matched
												' case-insensitively, and unknown values keep the
												' current setting.
												Select Case strData.ToUpper
													Case "CREATIONDATE"
														wInfo.TimestampType = enumTimestamp.CreationDate
													Case "MODIFICATIONDATE"
														wInfo.TimestampType = enumTimestamp.ModificationDate
													Case Else

												End Select

											Case "TIMESTAMP"
												wInfo.Timestamp = strData

											Case "TIMESTAMPOPTION"
												Select Case strData.ToUpper
													Case "EXACT"
														wInfo.TimestampOption = enumTimestampOption.Exact
													Case "BEFORE"
														wInfo.TimestampOption = enumTimestampOption.Before
													Case "AFTER"
														wInfo.TimestampOption = enumTimestampOption.After
													Case Else

												End Select

											Case "FIXED"
												wInfo.Fixed = strData

											Case "STABLETIMER"
												' The stable timer must fit a Short and the error
												' setting must be an integer, or the load aborts.
												wInfo.StableTimer = Short.Parse(strData)

											Case "STOPONERROR"
												wInfo.StopOnError = Integer.Parse(strData)

											Case "AUTOLOG"
												wInfo.AutoLog = CBool(strData)

											Case "PROCESSLOCKED"
												wInfo.ProcessLockedFiles = CBool(strData)


											Case "SINGLEFILEHANDLING"
												wInfo.SingleFileHandling = CBool(strData)

											Case "AUTOTOUCH"
												wInfo.AutoTouch = CBool(strData)

											Case "ONERRORWORKFLOW"
												wInfo.OnErrorWorkflow = strData

											Case "NOPAIRING"
												wInfo.NoPairing = CBool(strData)

											Case "COMMAND"
												' These command names in the raw data are rewritten
												' to their current names before the command is
												' split.
												If strData.Contains("TrackingUpdateLog") Then strData = strData.Replace("TrackingUpdateLog", "TrackingUpdateJob")
												If strData.Contains("PDF_SplitPage)") Then strData = strData.Replace("PDF_SplitPage)", "PDF_CropPage)")

												' Retrieve command...

												' c(0)		.Command
												' c(1)		.iTag
												' c(2)		.Tooltip
												' c(3+)		.Data

												Dim c() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)
												' The counter is raised before the array is resized.
												' Each command is therefore stored at the new
												' counter value, and the array's upper bound always
												' equals the counter.
												wInfo.CommandsCounter = wInfo.CommandsCounter + 1
												ReDim Preserve wInfo.Commands(wInfo.CommandsCounter)

												' A first part holding MASTER_SEP_1 is read as
												' command and label. Without it, the label repeats
												' the command name.
												If c(0).Contains(MASTER_SEP_1) Then
													wInfo.Commands(wInfo.CommandsCounter).Command = Split(c(0), MASTER_SEP_1, -1, CompareMethod.Text)(0)
													wInfo.Commands(wInfo.CommandsCounter).Label = Split(c(0), MASTER_SEP_1, -1, CompareMethod.Text)(1)
												Else
													wInfo.Commands(wInfo.CommandsCounter).Command = c(0)
													wInfo.Commands(wInfo.CommandsCounter).Label = c(0)
												End If

												' At least three parts are needed: command, a Short
												' tag and a tooltip whose MASTER_SEP_3 marks become
												' line breaks.
												wInfo.Commands(wInfo.CommandsCounter).iTag = Short.Parse(c(1))
												wInfo.Commands(wInfo.CommandsCounter).Tooltip = Replace(c(2), MASTER_SEP_3, vbCrLf)
												' Every part from the fourth on is joined with
												' MASTER_SEP_5 and the final separator is trimmed.
												' For example, parts {cmd, 5, tip, a, b} give Data
												' "a", MASTER_SEP_5, "b".
												For i As Short = 3 To c.Length - 1
													wInfo.Commands(wInfo.CommandsCounter).Data &= c(i) & MASTER_SEP_5
												Next
												If wInfo.Commands(wInfo.CommandsCounter).Data <> "" Then
													wInfo.Commands(wInfo.CommandsCounter).Data = wInfo.Commands(wInfo.CommandsCounter).Data.Substring(0, wInfo.Commands(wInfo.CommandsCounter).Data.Length - MASTER_SEP_5.Length)
												End If

											Case "EXTRATRIGGER"
												' Retrieve trigger...

												' t(0)		.Trigger
												' t(1)		.Enabled
												' t(2)		.xPos
												' t(3)		.yPos
												' t(4)		.Data

												Dim t() As String = Split(strData, MASTER_SEP_2, -1, CompareMethod.Text)

												' An entry with the same trigger type and the same
												' data as one already in the list is skipped.
												' Finding such a match is what clears the flag and
												' exits.
												Dim bDuplicate As Boolean = True

												For Each triggerItem As TriggerType In wInfo.Triggers
													If triggerItem.Trigger = Split(t(0), MASTER_SEP_1, -1, CompareMethod.Text)(0) And _
													   triggerItem.Data = t(4) Then
														bDuplicate = False
														Exit For
													End If
												Next
												If Not bDuplicate Then Exit Select

												' The array is sized to iTrigger elements. The first
												' trigger therefore overwrites the empty slot made
												' at DESCRIPTION, and the third one (iTrigger = 3)
												' lands at index 2.
												ReDim Preserve wInfo.Triggers(iTrigger - 1)


												wInfo.Triggers(iTrigger - 1).Trigger = Split(t(0), MASTER_SEP_1, -1, CompareMethod.Text)(0)
												' The first part must contain MASTER_SEP_1 with a
												' label after it, and five parts are required, or
												' the load aborts.
												wInfo.Triggers(iTrigger - 1).Label = Split(t(0), MASTER_SEP_1, -1, CompareMethod.Text)(1)
												wInfo.Triggers(iTrigger - 1).Enabled = Short.Parse(t(1))
												wInfo.Triggers(iTrigger - 1).xPos = Single.Parse(t(2))
												wInfo.Triggers(iTrigger - 1).yPos = Single.Parse(t(3))
												wInfo.Triggers(iTrigger - 1).Data = t(4)
												wInfo.Triggers(iTrigger - 1).orgData = t(4)

												If wInfo.Triggers(iTrigger - 1).Trigger = "FTP" Then
													Try
														' An FTP trigger whose data has "1" as its 38th
														' MASTER_SEP_5 field becomes an FTP Hotfolder
														' trigger. Shorter data fails here, the error is
														' ignored, and the trigger stays plain FTP.
														If Split(t(4), MASTER_SEP_5, -1, CompareMethod.Text)(37) = "1" Then
															wInfo.Triggers(iTrigger - 1).Trigger = "FTP Hotfolder"

															If wInfo.Triggers(iTrigger - 1).Label.Contains("(") Then
																wInfo.Triggers(iTrigger - 1).Label = Split(t(0), MASTER_SEP_1, -1, CompareMethod.Text)(1).Replace("(FTP)", "(FTP Hotfolder)")
															Else
																wInfo.Triggers(iTrigger - 1).Label = "FTP Hotfolder"
															End If
															' The first three characters of the data are
															' replaced by "FTP Hotfolder". For example, "FTP"
															' followed by the rest becomes "FTP Hotfolder"
															' followed by the same rest.
															t(4) = "FTP Hotfolder" & t(4).Substring(3, t(4).Length - 3)

															wInfo.Triggers(iTrigger - 1).Data = t(4)
															wInfo.Triggers(iTrigger - 1).orgData = t(4)
														End If
													Catch ex As Exception

													End Try
												ElseIf wInfo.Triggers(iTrigger - 1).Trigger = "S3" Then
													' S3 triggers are always renamed to S3 Hotfolder in
													' type and label, and their data is kept as it is.
													wInfo.Triggers(iTrigger - 1).Trigger = "S3 Hotfolder"

													If wInfo.Triggers(iTrigger - 1).Label.Contains("(") Then
														wInfo.Triggers(iTrigger - 1).Label = Split(t(0), MASTER_SEP_1, -1, CompareMethod.Text)(1).Replace("(S3)", "(S3 Hotfolder)")
													Else
														wInfo.Triggers(iTrigger - 1).Label = "S3 Hotfolder"
													End If


												End If

												iTrigger = iTrigger + 1
												' A trigger listed after TIME or FILE clears the
												' skip flag, so the trigger list survives ENABLED.
												bSkip = False

											Case "CONNECTIONS"
												wInfo.WorkflowConnections = strData

											Case "ENABLED"
												' The codes 0 to 6 map in order from disabled
												' through new separator. Any other code leaves the
												' current state.
												Select Case strData
													Case "0"
														wInfo.Enabled = enumEnabled.eDisabled
													Case "1"
														wInfo.Enabled = enumEnabled.eEnabled
													Case "2"
														wInfo.Enabled = enumEnabled.eStandby
													Case "3"
														wInfo.Enabled = enumEnabled.eSeparator
													Case "4"
														wInfo.Enabled = enumEnabled.eGroup
													Case "5"
														wInfo.Enabled = enumEnabled.eSubgroup
													Case "6"
														wInfo.Enabled = enumEnabled.eNewSeparator
													Case Else
												End Select

												' A TIME or FILE trigger with no later EXTRATRIGGER
												' loses its whole trigger list here.
												If bSkip Then
													wInfo.Triggers = Nothing
													iTrigger = 1
												End If

												' Hotfolder workflows get a default Hotfolder trigger
												If wInfo.Trigger = enumTrigger.eHotfolder Then
													Dim bFound As Boolean = False
													' If the list was discarded, it is recreated with
													' one empty slot. With iTrigger back at 1, the
													' default trigger then fills index 0.
													If wInfo.Triggers Is Nothing Then ReDim wInfo.Triggers(0)
													For Each p As TriggerType In wInfo.Triggers
														If p.Trigger = "Hotfolder" Then
															bFound = True
															Exit For
														End If
													Next
													If Not bFound Then
														' The default trigger is appended after the existing
														' ones. For example, with two triggers read
														' (iTrigger = 3) it goes to index 2, enabled at
														' position 32, 2 with the data "setup".
														ReDim Preserve wInfo.Triggers(iTrigger - 1)
														wInfo.Triggers(iTrigger - 1).Trigger = "Hotfolder"
														wInfo.Triggers(iTrigger - 1).Label = "Hotfolder"
														wInfo.Triggers(iTrigger - 1).Enabled = 1
														wInfo.Triggers(iTrigger - 1).xPos = 32
														wInfo.Triggers(iTrigger - 1).yPos = 2
														wInfo.Triggers(iTrigger - 1).Data = "setup"
													End If
												End If

												' ENABLED stores the workflow by its Index, so it
												' must be the last key of the section. A duplicate
												' Index makes Add throw and ends the load.
												If bProcessVariable Then
													gWorkflows.Add(wInfo, wInfo.Index)
												Else
													destCollection.Add(wInfo, wInfo.Index)
												End If
										End Select
								End Select
							End If
						End If
					End If

			Next line

			' Registry overrides apply to every global load, shared or not. Each value that is
			' present replaces the one taken from the file.
			If bProcessVariable = True Then
				' Get global configuration data from windows registry
				'******************************************************************************************
				Dim Value As Object = Nothing

				Try
					' If the key is missing, OpenSubKey returns Nothing and GetValue throws. The
					' handler then leaves the setting as the file set it.
					Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
						Value = regKey.GetValue("ValidationServerOption")
					End Using
					If Value IsNot Nothing Then gConfiguration.ValidationOption = Value.ToString
				Catch ex As Exception

				End Try

				Try
					Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
						Value = regKey.GetValue("RemoteLoginServerName")
					End Using
					If Value IsNot Nothing Then gConfiguration.RemoteLoginServerName = Value.ToString
				Catch ex As Exception
				End Try
				Try
					Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
						Value = regKey.GetValue("RemoteLoginServerPort")
					End Using
					If Value IsNot Nothing Then gConfiguration.RemoteLoginServerPort = Value.ToString
				Catch ex As Exception
				End Try
				Try
					Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
						Value = regKey.GetValue("FileTransferPassword")
					End Using
					' The stored password is passed through UnZip before being kept.
					If Value IsNot Nothing Then gConfiguration.RemoteControlFileTransferPassword = UnZip(Value.ToString, True)
				Catch ex As Exception
				End Try
			End If
		Catch caughtException As Exception
				' Any error not handled locally stops the whole load at the failing line, and the
				' registry step is skipped. Settings applied before the error stay in place, and
				' the message shows the last key and data read.
				MessageBox.Show(caughtException.Message & vbCrLf & vbCrLf & strKey & "=" & strData, "ConfigurationLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try

    End Sub

#End Region

End Module
