' Converts a sectioned key=value configuration file into the application's global workflows,
' variables and variable groups, replacing whatever is loaded. ImportLiteV1 keeps the current
' global collections and builds fresh ones. It reads a [CONFIGURATION] section for settings and
' global constants, then turns each later bracketed section into a workflow with its local
' variables, constants and translated commands. On success it refreshes through the Load routines;
' on an invalid file or any exception, RestoreAfterFailedImport puts the kept collections back and
' refreshes from them.
Imports System.IO
Imports System.Text.RegularExpressions
Imports ComponentOwl.BetterListView
Imports OfficeOpenXml

Partial Module modImport

#Region "Import Obterel LITE v1.xx configuration"

	Friend Sub ImportLiteV1(ByVal strInifile As String)
		' The import assigns new Collection objects instead of clearing these, so these locals
		' still hold the previous content for RestoreAfterFailedImport.
		Dim colOldWorkflows As Collection = gWorkflows, colOldVariables As Collection = gVariables,
			colOldShared As Collection = gVariablesShared, colOldGroups As Collection = gVarGroups
		Try
			If FileExists(strInifile) Then
				LogImport("Importing configuration...")
				Dim strLine As String, objWfl As New clsWorkflow, objVar As New clsVariable, objList As New clsGroups
				Dim strVarKey As String, strVarValue As String, intLocalWF As Integer = 0, intLocalVar As Integer = 0,
					intX As Integer, strExtraCommand As String = ""
				Dim blnConfigurationFound As Boolean = False
				Using objReader As StreamReader = New StreamReader(strInifile, System.Text.Encoding.Default)
					' gStartup stays False while the globals are rebuilt. It is set back to True
					' when the import completes or the previous globals are restored.
					gStartup = False
					' From here on the old content is reachable only through the saved locals, so
					' any exit that does not finish the import must go through
					' RestoreAfterFailedImport.
					gWorkflows = New Collection : gVariables = New Collection : gVariablesShared = New Collection : gVarGroups = New Collection
					' Five groups are created; imported variables use the last four by putting the
					' group's varName in varGroup.
					objList = New clsGroups()
					objList.varName = "DEFAULT"
					objList.varDescription = "Default Variable Group"
					gVarGroups.Add(objList)
					objList = New clsGroups()
					objList.varName = "Global Constants"
					objList.varDescription = "Imported Global Constants"
					gVarGroups.Add(objList)
					objList = New clsGroups()
					objList.varName = "Global Variables"
					objList.varDescription = "Imported Global Variables"
					gVarGroups.Add(objList)
					objList = New clsGroups()
					objList.varName = "Local Constants"
					objList.varDescription = "Imported Local Constants"
					gVarGroups.Add(objList)
					objList = New clsGroups()
					objList.varName = "Local Variables"
					objList.varDescription = "Imported Local Variables"
					gVarGroups.Add(objList)
					LoadDiagram(Nothing, True)
					gSelectedWorkflow = Nothing
					frmMain.myView.Items.Clear()
					' GV1 to GV15 exist up front so that <GVn> references from translated
					' SetVariable commands have a target; global names are never rewritten per
					' workflow.
					For intX = 1 To 15
						objVar = New clsVariable
						objVar.varName = "GV" + intX.ToString
						objVar.varReadOnly = False
						objVar.varGroup = "Global Variables"
						objVar.varDescription = "Created by import"
						gVariables.Add(objVar, objVar.varName)
					Next
					While Not objReader.EndOfStream
						strLine = objReader.ReadLine()
						If strLine = "[CONFIGURATION]" Then
							blnConfigurationFound = True
							' The section ends at the first empty line; that line still goes
							' through the Select, where its empty key matches nothing.
							While strLine <> ""
								strLine = objReader.ReadLine()
								' The key is the text before the first '=', upper-cased, and the
								' value is the rest, so 'FileScanTitle=A=B' gives FILESCANTITLE
								' and 'A=B'. A line without '=' is returned whole by both
								' replacements.
								strVarKey = Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper
								strVarValue = Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")
								Select Case strVarKey
									Case "FILESCANTITLE"
										gConfiguration.Title = strVarValue
									Case "ENABLELOGGING"
										gConfiguration.EnableLogging = CBool(strVarValue)
									Case "AUTOLOGINTERNALCOMMANDS"
										gConfiguration.AutoLogInternal = CBool(strVarValue)
									' Each occurrence becomes the next read-only GCn, numbered
									' from 1 in file order; intLocalVar is reused as this counter
									' and is reset for each workflow later.
									Case "GLOBALCONSTANT"
										intLocalVar += 1
										objVar = New clsVariable
										objVar.varName = "GC" + intLocalVar.ToString
										objVar.varValue = strVarValue
										objVar.varReadOnly = True
										objVar.varGroup = "Global Constants"
										objVar.varDescription = "Imported Global Constant"
										gVariables.Add(objVar, objVar.varName)
								End Select
							End While
							' Only the first [CONFIGURATION] section is read; the remaining lines
							' are left for the workflow loop.
							Exit While
						End If
					End While
' Target of the jump taken after each workflow is stored, so reading resumes with the line after
' its ENABLED entry.
coLoop:
					If blnConfigurationFound Then
						While Not objReader.EndOfStream
							strLine = objReader.ReadLine()
							' A line starting with '[' opens a workflow; other lines between
							' sections, including any after ENABLED in the same section, are
							' skipped.
							If strLine <> "" AndAlso strLine.Substring(0, 1) = "[" Then
								intLocalWF += 1
								' Local constants restart at 1 per workflow, and LV and LC names
								' carry the section ordinal, e.g. the third constant of the second
								' section becomes LC2_3.
								intLocalVar = 0
								For intX = 1 To 15
									objVar = New clsVariable
									objVar.varName = "LV" + intLocalWF.ToString + "_" + intX.ToString
									objVar.varReadOnly = False
									objVar.varGroup = "Local Variables"
									objVar.varDescription = "Created by import"
									gVariables.Add(objVar, objVar.varName)
								Next
								' The workflow reaches gWorkflows only when its ENABLED key is
								' read, so a section without ENABLED is dropped, though its LV
								' variables stay in gVariables.
								objWfl = New clsWorkflow
								objWfl.Comments = New CommentType(0) {}
								' '[Invoices]' gives 'Invoices'; a line without a closing ']' is
								' kept whole.
								objWfl.Name = Regex.Replace(strLine, "^\[(.+)\]$", "$1")
								While strLine <> ""
									strLine = objReader.ReadLine()
									strVarKey = Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper
									strVarValue = Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")
									' Reset per line so a DeleteFile or MoveFile chosen by one
									' ErrorAction does not carry into the next.
									strExtraCommand = ""
									Select Case strVarKey
										Case "INTERVAL"
											objWfl.Interval = strVarValue
										Case "DESCRIPTION"
											objWfl.Description = strVarValue
										Case "SCANDIRECTORY"
											objWfl.ScanDirectory = strVarValue
										Case "RUNDAYS"
											objWfl.RunDays = strVarValue
										Case "INCLUDESUBDIR"
											objWfl.IncludeSubdir = CBool(strVarValue)
										' Only the key's presence is checked; its value is not
										' read.
										Case "OLDESTFIRST"
											objWfl.FileSortOrder = enumFileOrder.OldestFirst
										Case "INPUTFILTER"
											objWfl.InputFilter = strVarValue
										Case "REJECTFILTER"
											objWfl.RejectFilter = strVarValue
										' Values are compared case-sensitively to 'True'; if
										' several of these three are True, the last one in the
										' file wins.
										Case "SKIPREJECTED"
											If strVarValue = "True" Then objWfl.RejectedOption = enumRejectedOption.Skip
										Case "REMOVEREJECTED"
											If strVarValue = "True" Then objWfl.RejectedOption = enumRejectedOption.Remove
										Case "MOVEREJECTED"
											If strVarValue = "True" Then objWfl.RejectedOption = enumRejectedOption.Move
										Case "MOVEREJECTEDDIRECTORY"
											objWfl.RejectedDirectory = strVarValue
										Case "STABLETIMER"
											objWfl.StableTimer = CInt(strVarValue)
										Case "SINGLEFILEHANDLING"
											objWfl.SingleFileHandling = CBool(strVarValue)
										Case "CONSTANT"
											intLocalVar += 1
											objVar = New clsVariable
											objVar.varName = "LC" + intLocalWF.ToString + "_" + intLocalVar.ToString
											objVar.varValue = strVarValue
											objVar.varReadOnly = True
											objVar.varGroup = "Local Constants"
											objVar.varDescription = "Imported Local Constant"
											gVariables.Add(objVar, objVar.varName)
										Case "TRIGGER"
											' Any value other than FILE or TIME leaves Trigger
											' unchanged.
											Select Case strVarValue
												Case "FILE"
													objWfl.Trigger = enumTrigger.eHotfolder
												Case "TIME"
													objWfl.Trigger = enumTrigger.eScheduled
											End Select
										Case "COMMAND"
											Dim objPars As String()
											' objPars(0) is the command name and each later field
											' has a fixed index per command, so a line with too
											' few fields throws and the Catch rolls the whole
											' import back.
											objPars = Split(strVarValue, "]~[", -1, CompareMethod.Text)
											' COMMENT commands are dropped without using a slot,
											' so command numbering stays consecutive.
											If objPars(0).ToUpper <> "COMMENT" Then
												objWfl.CommandsCounter += 1
												' Commands is filled from index 1 to
												' CommandsCounter; element 0 is allocated by ReDim
												' but not filled here.
												ReDim Preserve objWfl.Commands(objWfl.CommandsCounter)
												objWfl.Commands(objWfl.CommandsCounter).iTag = objWfl.CommandsCounter
												Select Case objPars(0).ToUpper
													Case "ERRORACTION"
														objWfl.Commands(objWfl.CommandsCounter).Command = "ErrorAction"
														SetVarOptionsTHEN = ""
														' The first True flag in the order field 6 (ABORT),
														' 9 (STOP), 3 (PLUGIN plus DeleteFile), 4 (PLUGIN
														' plus MoveFile to field 5) decides; with none True
														' the outcome field stays empty.
														If objPars(6) = "True" Then
															objWfl.Commands(objWfl.CommandsCounter).Data += "ABORT]|["
														ElseIf objPars(9) = "True" Then
															objWfl.Commands(objWfl.CommandsCounter).Data += "STOP]|["
														ElseIf objPars(3) = "True" Then
															objWfl.Commands(objWfl.CommandsCounter).Data += "PLUGIN]|["
															SetVarOptionsTHEN = "<ScanPathFileName>}|{0}|{0"
															strExtraCommand = "DeleteFile"
														ElseIf objPars(4) = "True" Then
															objWfl.Commands(objWfl.CommandsCounter).Data += "PLUGIN]|["
															SetVarOptionsTHEN = String.Concat("<ScanPathFileName>}|{", objPars(5), "}|{1}|{1}|{0")
															strExtraCommand = "MoveFile"
														End If
														' Worked example: field 6 True and field 7 not '1'
														' give 'ABORT]|[]|[1]|[]|[]|[ABORT'; field 7 equal
														' to '1' ends it with RESUME instead.
														objWfl.Commands(objWfl.CommandsCounter).Data += "]|[1]|[" + strExtraCommand
														objWfl.Commands(objWfl.CommandsCounter).Data += "]|[" + SetVarOptionsTHEN
														If objPars(7) = "1" Then
															objWfl.Commands(objWfl.CommandsCounter).Data += "]|[RESUME"
														Else
															objWfl.Commands(objWfl.CommandsCounter).Data += "]|[ABORT"
														End If
													Case "ENDDAEMON", "STOPDAEMON"
														objWfl.Commands(objWfl.CommandsCounter).Command = "StopDaemon"
														objWfl.Commands(objWfl.CommandsCounter).Data += "this"
													Case "LOADCONFIG"
														objWfl.Commands(objWfl.CommandsCounter).Command = "LoadConfig"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1)
													Case "RESCHEDULE"
														objWfl.Commands(objWfl.CommandsCounter).Command = "Reschedule"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1)
													Case "COPYFILE"
														objWfl.Commands(objWfl.CommandsCounter).Command = "CopyFile"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1) + "]|[" + objPars(2) + "]|[" + objPars(3) + "]|[" + objPars(4)
													Case "CREATEDIRECTORY"
														objWfl.Commands(objWfl.CommandsCounter).Command = "CreateDirectory"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1)
													Case "DELETEFILE"
														objWfl.Commands(objWfl.CommandsCounter).Command = "DeleteFile"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1) + "]|[" + objPars(2) + "]|[" + objPars(3)
													Case "MOVEFILE"
														objWfl.Commands(objWfl.CommandsCounter).Command = "MoveFile"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1) + "]|[" + objPars(2) + "]|[" + objPars(3) + "]|[" + objPars(4) + "]|[0"
													Case "PURGEFILE"
														objWfl.Commands(objWfl.CommandsCounter).Command = "PurgeFile"
														' PurgeFile, RemoveDirectory and LogMessage take
														' only their input fields and fill the remaining
														' output fields with fixed values.
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1) + "]|[" + objPars(2) + "]|[FILE]|[0]|[0]|[0]|[0]|[]|[0"
													Case "REMOVEDIRECTORY"
														objWfl.Commands(objWfl.CommandsCounter).Command = "RemoveDirectory"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1) + "]|[0]|[0"
													Case "LOGMESSAGE"
														objWfl.Commands(objWfl.CommandsCounter).Command = "LogMessage"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1) + "]|[0]|[]|[0]|[0]|[Normal]|["
													Case "SLEEP"
														objWfl.Commands(objWfl.CommandsCounter).Command = "Sleep"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1) + "]|[" + objPars(2)
													Case "LOGOFFWINDOWS"
														' All three Windows session commands map to Reboot
														' and differ only in the first data field.
														objWfl.Commands(objWfl.CommandsCounter).Command = "Reboot"
														objWfl.Commands(objWfl.CommandsCounter).Data += "Logoff]|["
													Case "RESTARTWINDOWS"
														objWfl.Commands(objWfl.CommandsCounter).Command = "Reboot"
														objWfl.Commands(objWfl.CommandsCounter).Data += "Reboot]|["
													Case "SHUTDOWNWINDOWS"
														objWfl.Commands(objWfl.CommandsCounter).Command = "Reboot"
														objWfl.Commands(objWfl.CommandsCounter).Data += "Shutdown]|["
													Case "OPENURL"
														objWfl.Commands(objWfl.CommandsCounter).Command = "OpenURL"
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(1)
													Case "SETVARIABLE"
														objWfl.Commands(objWfl.CommandsCounter).Command = "SetVariable"
														' Output starts with field 8, then the target as
														' <LVn> or <GVn> from the scope in field 1 and the
														' number in field 2, then fields 3 to 7.
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(8) + "]|["
														Select Case objPars(1)
															Case "Local"
																objWfl.Commands(objWfl.CommandsCounter).Data += "<LV" + objPars(2) + ">]|["
															Case "Global"
																objWfl.Commands(objWfl.CommandsCounter).Data += "<GV" + objPars(2) + ">]|["
														End Select
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(3) + "]|["
														objWfl.Commands(objWfl.CommandsCounter).Data += objPars(4) + "]|[" + objPars(5) + "]|[" + objPars(6) + "]|[" + objPars(7) + "]|["
														' Each pass appends six separators; after the final
														' ']|[' is cut off, field 7 is followed by 24 empty
														' fields.
														For intX = 1 To 4
															objWfl.Commands(objWfl.CommandsCounter).Data += "]|[]|["
															objWfl.Commands(objWfl.CommandsCounter).Data += "]|[]|[]|[]|["
														Next
														objWfl.Commands(objWfl.CommandsCounter).Data = objWfl.Commands(objWfl.CommandsCounter).Data.Substring(0, objWfl.Commands(objWfl.CommandsCounter).Data.Length - 3)
												End Select
												' Checked all variables
												For intX = 1 To 15
													' For n from 1 to 15, rewrites local references to
													' per-workflow names, e.g. <LV3> in the second
													' section becomes <LV2_3>. The closing '>' keeps
													' <LV1> from matching inside <LV12>.
													objWfl.Commands(objWfl.CommandsCounter).Data = Replace(objWfl.Commands(objWfl.CommandsCounter).Data, "<LV" + intX.ToString + ">", "<LV" + intLocalWF.ToString + "_" + intX.ToString + ">")
													objWfl.Commands(objWfl.CommandsCounter).Data = Replace(objWfl.Commands(objWfl.CommandsCounter).Data, "<LC" + intX.ToString + ">", "<LC" + intLocalWF.ToString + "_" + intX.ToString + ">")
												Next
											End If
										Case "ENABLED"
											Select Case strVarValue
												Case "0"
													objWfl.Enabled = enumEnabled.eDisabled
												Case "1"
													objWfl.Enabled = enumEnabled.eEnabled
												Case "2"
													objWfl.Enabled = enumEnabled.eStandby
											End Select
											' ENABLED closes the workflow: values other than 0, 1
											' or 2 leave the state unchanged, then the commands
											' counted so far are chained and placed.
											Dim intX1 As Integer = 40, intY1 As Integer = 8, intIncrement As Integer = 32, intOverall As Integer = -4, intI As Integer
											For intI = 1 To objWfl.CommandsCounter
												' Connections chain commands in order as
												' 'previous#current:', starting with 0#1.
												objWfl.WorkflowConnections += (intI - 1).ToString + "#" + intI.ToString + ":"
												' Positions zigzag: x steps by 32 and y alternates
												' by 4. Traced: 1 at (40,8), 2 (72,4), 3 (104,8), 4
												' (136,4), 5 (136,40), 6 (104,36).
												objWfl.WorkflowDiagram += intI.ToString + "#" + intX1.ToString + "#" + intY1.ToString + ":"
												intX1 += intIncrement
												intY1 += intOverall
												' At a row end the step reverses and is re-applied,
												' so the end x repeats on the next row with y 32
												' lower on screen. The first row covers x 40 to 136,
												' and later rows run between 136 and 8 with five
												' positions each.
												If intX1 > 136 Then
													intIncrement = -intIncrement : intX1 += intIncrement : intY1 += 32
												ElseIf intX1 < 8 Then
													intIncrement = -intIncrement : intX1 += intIncrement : intY1 += 32
												End If
												intOverall = -intOverall
											Next
											' Collection.Add throws on a duplicate key, which
											' sends control to the Catch and rolls the import
											' back.
											gWorkflows.Add(objWfl, objWfl.Index)
											GoTo coLoop
									End Select
								End While
							End If
						End While
					Else
						LogImport("")
						MessageBox.Show("Configuration does not appear to be valid!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						' Exit Sub leaves through End Using, so the reader is closed before
						' returning.
						RestoreAfterFailedImport(colOldWorkflows, colOldVariables, colOldShared, colOldGroups)
						Exit Sub
					End If
				End Using
				' Runs after the reader is closed: CleanupVariables, then the same Load sequence
				' RestoreAfterFailedImport uses, now on the imported collections.
				CleanupVariables()
				LoadFormConfig()
				LoadVariableGroups()
				LoadWorkflows("_!_!_")
				LoadUserVariables()
				LoadACRtriggers()
				' Done
				If gWorkflows.Count > 0 Then
					' Guarded by the workflow count, so Items(0) is read only when something was
					' imported.
					frmMain.prevSelItem = Nothing
					frmMain.myView.SelectedItems.Add(frmMain.myView.Items(0))
				End If
				SetButtonState()
				gDocument.Changed()
				gStartup = True
			Else
				' The globals are untouched on this path, so nothing is restored and gStartup
				' keeps its value.
				MessageBox.Show("Configuration [" + strInifile + "] not found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End If
		Catch ex As Exception
			' Reached for read errors, CBool or CInt conversion failures, missing command fields
			' and duplicate keys; Using has already disposed the reader.
			MessageBox.Show(ex.Message, "ImportLiteV1", MessageBoxButtons.OK, MessageBoxIcon.Error)
			LogImport("")
			RestoreAfterFailedImport(colOldWorkflows, colOldVariables, colOldShared, colOldGroups)
		End Try
	End Sub

	''' <summary>
	''' Reassigns the four saved references and repeats the success path's load sequence without
	''' CleanupVariables. Only these collections are restored; gConfiguration values already set
	''' from a [CONFIGURATION] section are not part of the saved state.
	''' </summary>
	Private Sub RestoreAfterFailedImport(ByVal colWorkflows As Collection, ByVal colVariables As Collection,
										 ByVal colShared As Collection, ByVal colGroups As Collection)
		gWorkflows = colWorkflows : gVariables = colVariables : gVariablesShared = colShared : gVarGroups = colGroups
		LoadFormConfig()
		LoadVariableGroups()
		LoadWorkflows("_!_!_")
		LoadUserVariables()
		LoadACRtriggers()
		SetButtonState()
		gStartup = True
	End Sub

#End Region

End Module
