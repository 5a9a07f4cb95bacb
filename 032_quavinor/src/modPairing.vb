' Coordinates this daemon instance with partner instances through a shared "PAIRING" database, so
' that a workflow run, identified by its hash, is claimed by one server/instance at a time.
' P_RegisterPairing runs first: it checks this instance's flag, opens the database, makes sure the
' partner and hashing tables exist with the expected columns, registers this server/instance in
' the partner table, and marks eligible workflows as paired. While running, P_CanWorkflowRun
' claims a run by inserting a hash row, and P_ResetWorkflow deletes that row afterwards; the
' active workflow's PairingDoReset flag links the two calls. P_RestartDaemon polls the partner row
' for a restart request, and P_CloseAll removes this instance's rows and closes the connection.
' Failures go through P_FailHandler, which disables pairing, restarts the daemon or stops it,
' depending on configuration.
Option Strict Off
Option Explicit On

Module modPairing
	
	''' <summary>
	''' Starts at 300, is replaced by the registry value PairingRetryDelay when that value exists,
	''' and is then raised by a random 0 to 250 in P_RegisterPairing. The log line labels the unit
	''' as ms.
	''' </summary>
	Private pairingRetryDelay As Integer = 300
	
	Friend Function CheckIfPaired() As Boolean
		
		Try
			' PairedDaemons holds one '0'/'1' character per instance, and dInstance gives the
			' 1-based position. For example, with "0101" and instance "2", Substring(1,1) is "1",
			' so the result is True. A non-numeric instance or a position past the end of the
			' string throws, and the result is False.
			CheckIfPaired = (gConfiguration.PairedDaemons.Substring(Integer.Parse(dInstance) - 1, 1) = "1")
		Catch
			CheckIfPaired = False
		End Try
		
	End Function
	
	Friend Sub P_RegisterPairing()
		
		Try
			
			' Only "0" exits here, so any other character continues with setup. An out-of-range
			' position throws instead, which the outer Catch turns into Pairing=False plus
			' P_FailHandler.
			If gConfiguration.PairedDaemons.Substring(Integer.Parse(dInstance) - 1, 1) = "0" Then
				gConfiguration.Pairing = False
				Exit Sub
			End If
			
			' A MEMBER pairs only while a ::MASTER:: row for its pool, or its own instance if no
			' pool is active, exists in the partner table. If this query returns False, setup
			' carries on; if it throws, pairing is turned off and setup stops.
			If gConfiguration.PairingType = "MEMBER" Then
				Try
					' The open is silent here because a MEMBER with no master row ends up quietly
					' unpaired.
					If P_OpenDatabase(True) Then
						Dim dInstanceMaster As String = dInstance
						' The master row is keyed by the active pool's name when a pool is active,
						' and by this instance otherwise.
						If Not gActivePool Is Nothing Then dInstanceMaster = gActivePool.varName
						If gDatabase("PAIRING").Query("SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='" & dInstanceMaster & "'") Then
							If gDatabase("PAIRING").ReadDataset.Tables.Item(0).Rows.Count = 0 Then
								gConfiguration.Pairing = False
								Exit Sub
							End If
						End If
					Else
						gConfiguration.Pairing = False
						Exit Sub
					End If
				Catch ex As Exception
					gConfiguration.Pairing = False
					Exit Sub
				End Try
			Else
				' A non-MEMBER opens the database with progress logging, and a failed open clears
				' Pairing without calling P_FailHandler.
				If Not P_OpenDatabase(False) Then
					gConfiguration.Pairing = False
					Exit Sub
				End If
			End If
			
			LogMessage(">>> Initializing Pairing (" & gConfiguration.PairingType & ").....", LogMessageEnum.eSystemNormal, True)
			
			Dim rdlRetryDelay As Object = Nothing
			Try
				' OpenSubKey returns Nothing when the key is missing. GetValue then throws, the
				' empty Catch swallows it, and rdlRetryDelay stays Nothing.
				Using rkRetryDelay As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, True)
					rdlRetryDelay = rkRetryDelay.GetValue("PairingRetryDelay")
				End Using
			Catch
			End Try
			Try
				' A missing value keeps the field's current value as the base, while an unparsable
				' one resets it to 300. Because the field is module-level, the current value
				' includes any jitter added by an earlier call.
				If Not rdlRetryDelay Is Nothing Then
					pairingRetryDelay = Integer.Parse(rdlRetryDelay.ToString())
				End If
			Catch
				pairingRetryDelay = 300
			End Try
			
			Randomize()
			' Rnd(1) lies in [0,1), and CInt rounds, so the added amount is 0 to 250. For example,
			' a registry value of 500 and Rnd 0.4 give 500 + 100 = 600.
			pairingRetryDelay = pairingRetryDelay + CInt(Rnd(1) * 250)
			
			' The schema must be in place before the DELETE and INSERT statements below touch the
			' tables.
			If Not P_CheckDatabase() Then
				LogMessage("Pairing Database Check Failed!", LogMessageEnum.eSystemError, True)
				' P_CloseAll acts only while Pairing is True, so it runs before the flag is
				' cleared here.
				P_CloseAll()
				gConfiguration.Pairing = False
				Exit Sub
			End If
			
			' This clears rows that this server/instance left in both tables, so an old hash claim
			' cannot block its own workflows. The results are not checked.
			gDatabase.Item("PAIRING").Query("DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer]='" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "' AND [strInstance]='" & dInstance & "'")
			gDatabase.Item("PAIRING").Query("DELETE FROM " & gConfiguration.PairedHashingTable & " WHERE [strServer]='" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "' AND [strInstance]='" & dInstance & "'")
			
			' intRestart starts at 0. P_RestartDaemon later reports True only when this row's
			' intRestart is 1.
			If Not gDatabase.Item("PAIRING").Query("INSERT INTO " & gConfiguration.PairedPartnerTable & " ([strServer],[strInstance],[intRestart]) VALUES ('" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "','" & dInstance & "',0)") Then
				LogMessage("Can't Register Server In Partner Table : " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
				P_CloseAll()
				gConfiguration.Pairing = False
				Exit Sub
			End If
			
			LogMessage(">>> Partner Table : " & gConfiguration.PairedPartnerTable, LogMessageEnum.eSystemNormal, True)
			LogMessage(">>> Hashing Table : " & gConfiguration.PairedHashingTable, LogMessageEnum.eSystemNormal, True)
			
			Select Case gConfiguration.PairedFailOption
				Case enumPairedFailOption.optionDisable
					LogMessage(">>> Fail Option : Disable Pairing", LogMessageEnum.eSystemNormal, True)
				Case enumPairedFailOption.optionRestart
					LogMessage(">>> Fail Option : Restart Daemon", LogMessageEnum.eSystemNormal, True)
				Case enumPairedFailOption.optionStop
					LogMessage(">>> Fail Option : Stop Daemon", LogMessageEnum.eSystemNormal, True)
			End Select
			LogMessage(">>> Retry-delay : " & pairingRetryDelay.ToString & " ms", LogMessageEnum.eSystemNormal, True)
			
			Dim bWorkflows As Boolean = False
			
			' Only Enabled or Standby workflows qualify, and NoPairing excludes a workflow. The
			' parentheses keep the Or from binding to the And.
			For Each oWorkflow As clsWorkflow In gWorkflows
				If (oWorkflow.Enabled = enumEnabled.eEnabled Or oWorkflow.Enabled = enumEnabled.eStandby) And Not oWorkflow.NoPairing Then
					oWorkflow.isPaired = True
					LogMessage(">>> Pairing enabled for : " & oWorkflow.Name, LogMessageEnum.eSystemNormal, True)
					bWorkflows = True
				End If
			Next oWorkflow
			
			If bWorkflows Then
				' If this open fails, P_OpenDatabase calls P_CloseAll while Pairing is still True,
				' so the registration rows just written are deleted before the flag is cleared.
				If Not P_OpenDatabase(False) Then
					gConfiguration.Pairing = False
					P_FailHandler()
					Exit Sub
				End If
				LogMessage(">>> Pairing Initialized", LogMessageEnum.eSystemNormal, True)
			Else
				LogMessage(">>> No pairable workflows found! Pairing disabled!", LogMessageEnum.eSystemNormal, True)
				' Workflows are flagged only when at least one qualifies, so reaching this branch
				' leaves every isPaired untouched.
				gConfiguration.Pairing = False
			End If
			
		Catch ex As Exception
			LogMessage(">>> ERROR in RegisterPairing: " & ex.Message, LogMessageEnum.eSystemError, True)
			' Pairing is cleared before P_FailHandler runs, so optionRestart and optionStop act on
			' an instance that is already unpaired.
			gConfiguration.Pairing = False
			P_FailHandler()
		End Try
		
	End Sub
	
	''' <summary>
	''' Each option logs and then acts; a PairedFailOption matching none of the three cases does
	''' nothing. Exceptions are logged and not rethrown, so callers continue after this returns.
	''' </summary>
	Private Sub P_FailHandler()
		
		Try
			
			Select Case gConfiguration.PairedFailOption
					
				Case enumPairedFailOption.optionDisable
					
					LogMessage(">>> Pairing Failed! Executing [Disable Pairing] option.....", LogMessageEnum.eSystemError, True)
					gConfiguration.Pairing = False
					
					LogMessage(">>> Pairing Disabled", LogMessageEnum.eSystemNormal, True)
					
				Case enumPairedFailOption.optionRestart
					
					LogMessage(">>> Pairing Failed! Executing [Restart Daemon] option.....", LogMessageEnum.eSystemError, True)
					' This call blocks for the configured restart delay before restarting.
					P_ForceRestart()
					
				Case enumPairedFailOption.optionStop
					
					LogMessage(">>> Pairing Failed! Executing [Stop Daemon] option.....", LogMessageEnum.eSystemError, True)
					DoStopDaemon(dInstance)
					
			End Select
			
		Catch ex As Exception
			LogMessage(">>> ERROR in P_FailHandler: " & ex.Message, LogMessageEnum.eSystemError, True)
		End Try
		
	End Sub
	
	''' <summary>
	''' Returns True only when the preset is valid, OpenDatabaseCsystem succeeds and the connection
	''' reports open. bSilent hides only the progress messages; every failure is logged and followed
	''' by P_CloseAll.
	''' </summary>
	Friend Function P_OpenDatabase(ByVal bSilent As Boolean) As Boolean
		
		' This message remains the logged error when isValidDBpreset rejects the preset, because
		' that path sets nothing else.
		Dim sErrorMessage As String = "PAIRING is not a valid Preset Database!"
		
		Try
			If isValidDBpreset("PAIRING") Then
				
				If Not bSilent Then LogMessage(">>> Opening Pairing Database.....", LogMessageEnum.eSystemNormal, True)
				
				If OpenDatabaseCsystem(gDatabasePresets("PAIRING"), True) Then
					
					If gDatabase("PAIRING").isOpen Then
						
						If Not bSilent Then LogMessage(">>> Pairing Database Opened Successfully", LogMessageEnum.eSystemNormal, True)
						
						P_OpenDatabase = True
						Exit Function
						
					Else
						sErrorMessage = gDatabase("PAIRING").ErrorMessage
					End If
					
				Else
					sErrorMessage = "Pairing Database Could Not Be Opened!"
				End If
				
			End If
		Catch ex As Exception
			sErrorMessage = ex.Message
		End Try
		
		LogMessage(">>> ERROR in P_OpenDatabase: " & sErrorMessage, LogMessageEnum.eSystemError, True)
		P_CloseAll()
		P_OpenDatabase = False
		
	End Function
	
	''' <summary>
	''' Creates or upgrades the hashing and partner tables in place and returns False on the first
	''' failed DDL statement, after logging the database error.
	''' </summary>
	Private Function P_CheckDatabase() As Boolean
		
		Dim bOK As Boolean
		
		Try
			
			LogMessage(">>> Checking Pairing Tables.....", LogMessageEnum.eSystemNormal, True)
			
			Dim oSchemaTable As System.Data.DataTable = gDatabase.Item("PAIRING").SchemaTables
			Dim oSchemaColumn As System.Data.DataTable
			
			Dim i As Integer
			
			For i = 0 To oSchemaTable.Rows.Count - 1
				' Table names are compared case-insensitively, and TABLE_TYPE must contain
				' "TABLE", so a view with the configured name does not count.
				If oSchemaTable.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") Then
					If oSchemaTable.Rows(i).Item("TABLE_NAME").ToString.ToUpper = gConfiguration.PairedHashingTable.ToUpper Then
						'PrimaryKey Layout update
						If gDatabase.Item("PAIRING").Query("SELECT * FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS WHERE CONSTRAINT_TYPE='PRIMARY KEY' AND TABLE_NAME='" & gConfiguration.PairedHashingTable & "'") Then
							If gDatabase.Item("PAIRING").ReadDataset.Tables.Item(0).Rows.Count = 0 Then
								If Not gDatabase.Item("PAIRING").Query("ALTER TABLE " & gConfiguration.PairedHashingTable & " ALTER COLUMN [strHash] varchar(50) NOT NULL") Then
									LogMessage(">>> ERROR in PairingCheckDatabase: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
									P_CheckDatabase = False
									Exit Function
								Else
									If Not gDatabase.Item("PAIRING").Query("ALTER TABLE " & gConfiguration.PairedHashingTable & " ADD CONSTRAINT [pk_strHash] PRIMARY KEY ([strHash])") Then
										LogMessage(">>> ERROR in PairingCheckDatabase: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
										P_CheckDatabase = False
										Exit Function
										
									End If
									
								End If
							End If
						End If
						bOK = True
						Exit For
					End If
				End If
			Next i
			
			If Not bOK Then
				' The primary key on strHash is what makes a second insert of the same hash fail
				' in P_CanWorkflowRun, which is how a run is refused to other servers.
				If Not gDatabase.Item("PAIRING").Query("CREATE TABLE " & gConfiguration.PairedHashingTable & " ([strHash] varchar(50) NOT NULL, [strServer] varchar(50), [strInstance] varchar(50), [strWorkflowInfo] varchar(1024), [strStage] int, [strTimestamp] datetime, primary key (strHash))") Then
					LogMessage(">>> ERROR in PairingCheckDatabase: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
					P_CheckDatabase = False
					Exit Function
				End If
			End If
			
			' This is fetched once, after any CREATE, and reused for the three column checks
			' below. Each check looks at a different column, so the ADDs in between do not affect
			' the later checks.
			oSchemaColumn = gDatabase.Item("PAIRING").SchemaColumns
			
			bOK = False
			For i = 0 To oSchemaColumn.Rows.Count - 1
				If oSchemaColumn.Rows(i).Item("TABLE_NAME").ToString().ToUpper = gConfiguration.PairedHashingTable.ToUpper Then
					If oSchemaColumn.Rows(i).Item("COLUMN_NAME").ToString.ToUpper = "STRWORKFLOWINFO" Then
						bOK = True
						Exit For
					End If
				End If
			Next i
			If Not bOK Then
				If Not gDatabase.Item("PAIRING").Query("ALTER TABLE " & gConfiguration.PairedHashingTable & " ADD [strWorkflowInfo] varchar(1024)") Then
					LogMessage(">>> ERROR in PairingCheckDatabase: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
					P_CheckDatabase = False
					Exit Function
				End If
			End If
			
			bOK = False
			For i = 0 To oSchemaColumn.Rows.Count - 1
				If oSchemaColumn.Rows(i).Item("TABLE_NAME").ToString().ToUpper = gConfiguration.PairedHashingTable.ToUpper Then
					If oSchemaColumn.Rows(i).Item("COLUMN_NAME").ToString.ToUpper = "STRSTAGE" Then
						bOK = True
						Exit For
					End If
				End If
			Next i
			If Not bOK Then
				If Not gDatabase.Item("PAIRING").Query("ALTER TABLE " & gConfiguration.PairedHashingTable & " ADD [strStage] int") Then
					LogMessage(">>> ERROR in PairingCheckDatabase: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
					P_CheckDatabase = False
					Exit Function
				End If
			End If
			
			bOK = False
			For i = 0 To oSchemaColumn.Rows.Count - 1
				If oSchemaColumn.Rows(i).Item("TABLE_NAME").ToString().ToUpper = gConfiguration.PairedHashingTable.ToUpper Then
					If oSchemaColumn.Rows(i).Item("COLUMN_NAME").ToString.ToUpper = "STRTIMESTAMP" Then
						bOK = True
						Exit For
					End If
				End If
			Next i
			If Not bOK Then
				If Not gDatabase.Item("PAIRING").Query("ALTER TABLE " & gConfiguration.PairedHashingTable & " ADD [strTimestamp] datetime") Then
					LogMessage(">>> ERROR in PairingCheckDatabase: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
					P_CheckDatabase = False
					Exit Function
				End If
			End If
			
			' The table list is fetched again, this time to look for the partner table.
			oSchemaTable = gDatabase.Item("PAIRING").SchemaTables
			bOK = False
			For i = 0 To oSchemaTable.Rows.Count - 1
				If oSchemaTable.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") Then
					If oSchemaTable.Rows(i).Item("TABLE_NAME").ToString.ToUpper = gConfiguration.PairedPartnerTable.ToUpper Then
						bOK = True
						Exit For
					End If
				End If
			Next i
			If Not bOK Then
				If Not gDatabase.Item("PAIRING").Query("CREATE TABLE " & gConfiguration.PairedPartnerTable & " ([strServer] varchar(50), [strInstance] varchar(50), [strConfig] varchar(max), [intRestart] int)") Then
					LogMessage(">>> ERROR in PairingCheckDatabase: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
					P_CheckDatabase = False
					Exit Function
				End If
			Else
				' These statements bring an existing partner table up to date and can be run
				' repeatedly. Their results are ignored, so a failure here does not fail the
				' check.
				gDatabase.Item("PAIRING").Query("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'" & "strConfig" & "' AND Object_ID = Object_ID(N'" & gConfiguration.PairedPartnerTable & "')) BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ADD [strConfig] varchar(max) END")
				gDatabase.Item("PAIRING").Query("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'" & "intRestart" & "' AND Object_ID = Object_ID(N'" & gConfiguration.PairedPartnerTable & "')) BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ADD [intRestart] int END")
				' strServer and strInstance are retyped to varchar(50) only when they are not
				' already varchar.
				gDatabase.Item("PAIRING").Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strServer' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & gConfiguration.PairedPartnerTable & "') BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ALTER COLUMN [strServer] varchar(50) END")
				gDatabase.Item("PAIRING").Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strInstance' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & gConfiguration.PairedPartnerTable & "') BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ALTER COLUMN [strInstance] varchar(50) END")
			End If
			
			LogMessage(">>> Pairing Tables Passed", LogMessageEnum.eSystemNormal, True)
			
			P_CheckDatabase = True
			
		Catch ex As Exception
			LogMessage(">>> ERROR in P_CheckDatabase: " & ex.Message, LogMessageEnum.eSystemError, True)
			P_CheckDatabase = False
		End Try
		
	End Function
	
	''' <summary>
	''' Deletes only the hash row that the last successful insert in P_CanWorkflowRun created for
	''' this server/instance. Without a myHash argument, it uses the active workflow's PairingHash.
	''' </summary>
	Friend Sub P_ResetWorkflow(Optional ByVal myHash As String = "")
		
		Try
			
			If Not gActiveWorkflow.PairingDoReset Then
				If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing Then
					LogMessage(gActiveWorkflow.Name & ":HashReset:NoResetNecessary", LogMessageEnum.eDebugPairing, True)
				End If
				Exit Sub
			End If
			
			Dim mySearchHash As String = myHash
			If mySearchHash = "" Then mySearchHash = gActiveWorkflow.PairingHash
			
			' The flag is cleared before the delete, so a delete that fails throughout is not
			' attempted again on the next call.
			gActiveWorkflow.PairingDoReset = False
			
			If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing Then
				LogMessage(gActiveWorkflow.Name & ":HashReset:OK", LogMessageEnum.eDebugPairing, True)
			End If
			
			Dim myIx As Integer = 0
			Dim myCheck As Boolean = True
			
Retry:
			
			If gDatabase.Item("PAIRING").isOpen Then
				
				' Query runs on every evaluation because And does not short-circuit. After five
				' failures, with a one-second sleep after each, a sixth attempt runs, and the loop
				' then ends whatever that attempt returns.
				While Not gDatabase.Item("PAIRING").Query("DELETE FROM " & gConfiguration.PairedHashingTable & " WHERE strHash='" & P_SqlText(mySearchHash) & "' AND strServer='" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "' AND strInstance='" & dInstance & "'") And myIx < 5
					Sleep(1000)
					myIx += 1
					LogMessage(">>> ResetWorkflow: retrying...", LogMessageEnum.eSystemWarning, True)
				End While
				
				' myIx is 5 whenever the first five attempts failed, even if the sixth succeeded.
				' P_CloseAll then deletes this instance's partner and hash rows before the silent
				' reopen.
				If myIx = 5 Then
					P_CloseAll()
					If Not P_OpenDatabase(True) Then
						LogMessage("Error Opening Pairing Database!", LogMessageEnum.eSystemError, True)
						P_FailHandler()
					End If
				End If
				
			Else
				
				LogMessage(">>> ERROR in Pairing: Connection to pairing database lost, re-connecting...", LogMessageEnum.eSystemError, True)
				
				' On this branch the connection reports closed, so P_CloseAll's isOpen check fails
				' and no rows are deleted.
				P_CloseAll()
				
				' myCheck allows one reconnect-and-retry. A failed reopen, or a connection still
				' closed on the second pass, ends in P_FailHandler.
				If P_OpenDatabase(True) Then
					If myCheck Then
						myCheck = False
						GoTo Retry
					End If
				End If
				
				P_FailHandler()
				
			End If
			
		Catch ex As Exception
			LogMessage(">>> ERROR in P_ResetWorkflow: " & ex.Message, LogMessageEnum.eSystemError, True)
			P_FailHandler()
		End Try
		
	End Sub
	
	''' <summary>
	''' Returns True only when exactly one partner row for this server/instance has intRestart=1. A
	''' closed connection, a failed query or an exception gives False, and the row is left
	''' unchanged.
	''' </summary>
	Friend Function P_RestartDaemon() As Boolean
		
		Try
			
			If gDatabase.Item("PAIRING").isOpen Then
				If gDatabase.Item("PAIRING").Query("SELECT [intRestart] FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer]='" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "' AND [strInstance]='" & dInstance & "' AND [intRestart]=1") Then
					If gDatabase.Item("PAIRING").ReadDataset.Tables.Item(0).Rows.Count = 1 Then
						P_RestartDaemon = True
						Exit Function
					End If
				Else
					LogMessage(">>> ERROR: " & gDatabase.Item("PAIRING").ErrorMessage, LogMessageEnum.eSystemError, True)
				End If
			End If
			
		Catch ex As Exception
			LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eSystemError, True)
		End Try
		
		P_RestartDaemon = False
		
	End Function
	
	''' <summary>
	''' Claims the active workflow's hash by inserting a row. For example, server A inserts hash H
	''' and gets True; server B's insert of H then fails on the primary key, its SELECT finds no H
	''' row for B, and B gets False.
	''' </summary>
	Friend Function P_CanWorkflowRun(ByVal myID As Integer) As Boolean
		
		Try
			
			Dim myCheck As Boolean = True
			
Retry:
			
			If gDatabase.Item("PAIRING").isOpen Then
				' myID is stored in strStage, and the timestamp is local time formatted as
				' yyyy-MM-dd HH:mm:ss and cast in SQL.
				If Not gDatabase.Item("PAIRING").Query("INSERT INTO " & gConfiguration.PairedHashingTable & " ([strServer],[strInstance],[strHash],[strWorkflowInfo],[strStage],[strTimestamp]) VALUES ('" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "','" & dInstance & "','" & P_SqlText(gActiveWorkflow.PairingHash) & "','" & P_SqlText(gActiveWorkflow.PairingHashString) & "','" & myID.ToString & "',cast('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' as datetime))") Then
					
					' A failed insert may mean this server/instance already holds the hash.
					' Exactly one matching row counts as success. If this SELECT itself fails,
					' execution falls through to True.
					If gDatabase.Item("PAIRING").Query("SELECT * FROM " & gConfiguration.PairedHashingTable & " WHERE [strHash]='" & P_SqlText(gActiveWorkflow.PairingHash) & "' AND [strServer]='" & System.Environment.MachineName & "' AND [strInstance]='" & dInstance & "'") Then
						
						If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing Then
							LogMessage(gActiveWorkflow.Name & ":HashEntry exists:" & gDatabase.Item("PAIRING").ReadDataset.Tables.Item(0).Rows.Count.ToString, LogMessageEnum.eDebugPairing, True)
						End If
						
						If gDatabase.Item("PAIRING").ReadDataset.Tables.Item(0).Rows.Count <> 1 Then
							If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing Then
								LogMessage(gActiveWorkflow.Name & ":InsertHashEntryfailed:" & gActiveWorkflow.PairingHashString & "[" & gActiveWorkflow.PairingHash & "]", LogMessageEnum.eDebugPairing, True)
							End If
							P_CanWorkflowRun = False
							Exit Function
						Else
							If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing Then
								LogMessage(gActiveWorkflow.Name & ":OK_HashEntryAlreadyInserted:" & gActiveWorkflow.PairingHashString & "[" & gActiveWorkflow.PairingHash & "]", LogMessageEnum.eDebugPairing, True)
							End If
						End If
					End If
					
				Else
					
					If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing Then
						LogMessage(gActiveWorkflow.Name & ":OK_HashEntryInserted:" & gActiveWorkflow.PairingHashString & "[" & gActiveWorkflow.PairingHash & "]", LogMessageEnum.eDebugPairing, True)
					End If
					
					' Only a fresh insert arms the reset, so a hash that was already held is not
					' deleted by P_ResetWorkflow.
					gActiveWorkflow.PairingDoReset = True
					
				End If
				
				P_CanWorkflowRun = True
				
			Else
				
				LogMessage(">>> ERROR in Pairing: Connection to pairing database lost, re-connecting...", LogMessageEnum.eSystemError, True)
				
				P_CloseAll()
				
				' One reconnect attempt is made. Unlike the exception path, a lost connection
				' returns False without calling P_FailHandler.
				If P_OpenDatabase(True) Then
					If myCheck Then
						myCheck = False
						GoTo Retry
					End If
				End If
				
				P_CanWorkflowRun = False
				
			End If
			
		Catch ex As Exception
			LogMessage(">>> ERROR in P_CanWorkflowRun: " & ex.Message, LogMessageEnum.eSystemError, True)
			P_FailHandler()
			P_CanWorkflowRun = False
		End Try
		
	End Function
	
	''' <summary>
	''' Acts only while Pairing is True and the connection reports open. It deletes this
	''' server/instance's partner and hash rows, then closes. All exceptions are swallowed, so
	''' callers cannot tell whether cleanup ran.
	''' </summary>
	Friend Sub P_CloseAll()
		
		Try
			If gConfiguration.Pairing Then
				If gDatabase.Item("PAIRING").isOpen Then
					gDatabase.Item("PAIRING").Query("DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE strServer='" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "' AND strInstance='" & dInstance & "'")
					gDatabase.Item("PAIRING").Query("DELETE FROM " & gConfiguration.PairedHashingTable & " WHERE strServer='" & System.Windows.Forms.SystemInformation.ComputerName.ToUpper & "' AND strInstance='" & dInstance & "'")
					gDatabase.Item("PAIRING").Close()
				End If
			End If
		Catch ex As Exception
		End Try
		
	End Sub
	
	''' <summary>
	''' Doubles single quotes for embedding in a quoted SQL literal, so "a'b" becomes "a''b".
	''' Nothing becomes "".
	''' </summary>
	Private Function P_SqlText(ByVal sValue As String) As String
		
		If sValue Is Nothing Then Return ""
		Return sValue.Replace("'", "''")
		
	End Function
	
	Private Sub P_ForceRestart()
		
		Try
			LogMessage(">>> Restarting Daemon in " & gConfiguration.PairedRestartDelay.ToString & " sec. .....", LogMessageEnum.eSystemNormal, True)
			' PairedRestartDelay is in seconds, so it is multiplied by 1000 for Sleep, which
			' blocks the calling thread for the whole delay.
			Sleep(gConfiguration.PairedRestartDelay * 1000)
			DoRestartDaemon(dInstance)
		Catch ex As Exception
			LogMessage(">>> ERROR in ForceRestart: " & ex.Message, LogMessageEnum.eSystemError, True)
		End Try
		
	End Sub
	
End Module
