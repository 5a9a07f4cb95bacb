Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Threading
Imports System.ServiceProcess
Imports MySql.Data.MySqlClient

Partial Module modMain
	Friend lastQueryDatabaseMessage As String

	Friend Function TrackingSaveSteps(ByVal strGroup As String, ByVal strFlow As String, ByVal strStepData As String, ByVal dbInfo As String) As String
		Dim strReturn As String = ""
		Dim lDB As New clsDatabase
		Try
			Dim lPresetDB As clsDBpreset
			lPresetDB = GetWEBhandle(dbInfo)
			If lPresetDB IsNot Nothing Then
				lDB.dbDriver = lPresetDB.dbDriver
				lDB.strHandle = lPresetDB.dbName
				lDB.strDescription = lPresetDB.dbDescription
				lDB.intConnectionTimeout = lPresetDB.dbConnectionTimeout
				lDB.intQueryTimeout = lPresetDB.dbQueryTimeout
				If PresetOpenDatabase(lPresetDB, lDB) = True Then
					strReturn = "OK"
					Dim delimStep() As String
					delimStep = Split(strStepData, MASTER_SEP_4, -1, CompareMethod.Text)
					For Each scmdStep As String In delimStep
						If scmdStep <> "" Then
							Dim lField() As String
							lField = Split(scmdStep, MASTER_SEP_7, -1, CompareMethod.Text)
							If lDB.Query("SELECT * FROM WEB_STEPS WHERE colGroup='" & DR(strGroup) & "' AND colFlow='" & DR(strFlow) & "' AND colStep='" & DR(lField(0)) & "'") = True Then
								If lDB.ReadDataset.Tables(0).Rows.Count > 0 Then
									If lDB.Query("UPDATE WEB_STEPS SET colDescription='" & DR(lField(1)) & "' WHERE colFlow='" & DR(strFlow) & "' AND colStep='" & DR(lField(0)) & "' AND colGroup='" & DR(strGroup) & "'") = False Then
										strReturn = lDB.ErrorMessage
										Exit For
									End If
								Else
									If lDB.Query("INSERT INTO WEB_STEPS (colGroup,colFlow,colStep,colDescription,colDaemonStatus,colQueueProgress,colBusy,colServer,colWorkflow,colStatus,colDaemon) VALUES ('" & DR(strGroup) & "','" & DR(strFlow) & "','" & DR(lField(0)) & "','" & DR(lField(1)) & "','0','0','0','" & Environment.MachineName & "','','STOPPED','0')") = False Then
										strReturn = lDB.ErrorMessage
										Exit For
									End If
								End If
							Else
								strReturn = lDB.ErrorMessage
							End If
						End If
					Next
				End If
			End If
		Catch ex As Exception
			strReturn = ex.Message
			LogMessage(">>> ERROR in TrackingSaveSteps:" & ex.Message, LogMessageEnum.eError)
		End Try
		' ===== Close DB connection
		Try
			lDB.Close()
		Catch : End Try
		lDB = Nothing
		Return strReturn
	End Function

	Friend Function TrackingStepDelete(ByVal strGroup As String, ByVal strFlow As String, ByVal iStep As Integer, ByVal dbInfo As String) As String
		Dim strReturn As String = ""
		Dim lDB As New clsDatabase
		Try
			Dim lPresetDB As clsDBpreset
			lPresetDB = GetWEBhandle(dbInfo)
			If lPresetDB IsNot Nothing Then
				lDB.dbDriver = lPresetDB.dbDriver
				lDB.strHandle = lPresetDB.dbName
				lDB.strDescription = lPresetDB.dbDescription
				lDB.intConnectionTimeout = lPresetDB.dbConnectionTimeout
				lDB.intQueryTimeout = lPresetDB.dbQueryTimeout
				If PresetOpenDatabase(lPresetDB, lDB) = True Then
					If lDB.Query("DELETE FROM WEB_STEPS WHERE colGroup='" & DR(strGroup) & "' AND colFlow='" & DR(strFlow) & "' AND colStep='" & iStep.ToString & "'") = True Then
						strReturn = "OK"
					Else
						strReturn = lDB.ErrorMessage
					End If
				End If
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in TrackingGroupInfo:" & ex.Message, LogMessageEnum.eError)
		End Try
		' ===== Close DB connection
		Try
			lDB.Close()
		Catch : End Try
		lDB = Nothing
		Return strReturn
	End Function
	Friend Function SetAdminPassword(ByVal strPassword As String) As Boolean
		Try
			My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AdminPassword", EncryptString128Bit(strPassword, "AdminPassword" & GetMachineID))
			Return True
		Catch ex As Exception
			LogMessage(">>> ERROR in SetAdminPassword:" & ex.Message, LogMessageEnum.eError)
			Return False
		End Try
	End Function
	Friend Function GetAdminPassword() As String
		Try
			Dim objResult As Object
			Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager")
				objResult = regKey.GetValue("AdminPassword")
			End Using
			If objResult IsNot Nothing Then
				Return objResult.ToString
			End If
			Return ""
		Catch ex As Exception
			LogMessage(">>> ERROR in GetAdminPassword:" & ex.Message, LogMessageEnum.eError)
			Return ""
		End Try
	End Function
	Friend Function RegistryLoad(ByVal strKeyName As String, ByVal strVarName As String) As String
		Try
			Dim objResult As Object = Nothing
			Try
				Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(strKeyName)
					objResult = regKey.GetValue(strVarName)
				End Using
			Catch : End Try
			If objResult IsNot Nothing Then
				Return objResult.ToString
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in RegistryLoad:" & ex.Message, LogMessageEnum.eError)
		End Try
		Return ""
	End Function
	Friend Function RegistrySave(ByVal strKeyName As String, ByVal strVarName As String, ByVal strVarValue As String) As String
		Try
			My.Computer.Registry.SetValue(strKeyName, strVarName, strVarValue)
			Return "1"
		Catch ex As Exception
			LogMessage(">>> ERROR in RegistrySave:" & ex.Message, LogMessageEnum.eError)
		End Try
		Return "0"
	End Function
	Private Function DR(ByVal strData As String) As String
		Return Replace(strData, "'", "''")
	End Function
	Private Sub lTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles lTimer.Elapsed
		lTimerValue = lTimerValue + 1
	End Sub
	Friend Function CommandInterpreter(ByVal strData As String) As String
		Return strData
	End Function

	Friend Function PoolStart(ByVal strSessionID As String, ByVal poolName As String) As String
		Try
			LogMessage("Starting pool [" & poolName & "] ...", LogMessageEnum.eNormal)
			My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & poolName, "task", "startpool")
			Dim strResult As Object = ""
			' The pool answers startcomplete; the wait ends after 15 seconds, as the manager's pool start waits.
			Dim dtTimeout As Date = Now.AddSeconds(15)
			Do Until strResult.ToString = "startcomplete" Or Now > dtTimeout
				strResult = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & poolName, "task", "")
				If strResult Is Nothing Then strResult = ""
				Thread.Sleep(50)
				System.Windows.Forms.Application.DoEvents()
			Loop
			My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & poolName, "task", "")
			If strResult.ToString <> "startcomplete" Then Throw New TimeoutException("Timeout starting pool!")
			LogMessage("Pool started", LogMessageEnum.eNormal)
			Return "1"
		Catch ex As Exception
			LogMessage(">>> ERROR in PoolStart:" & ex.Message, LogMessageEnum.eError)
		End Try
		Return "0"
	End Function
	Friend Function PoolStop(ByVal strSessionID As String, ByVal poolName As String) As String
		Try
			LogMessage("Stopping pool [" & poolName & "] ...", LogMessageEnum.eNormal)
			My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & poolName, "task", "stoppool")
			Dim strResult As Object = ""
			' The pool answers stopcomplete; the wait ends after 15 seconds, as the manager's pool stop waits.
			Dim dtTimeout As Date = Now.AddSeconds(15)
			Do Until strResult.ToString = "stopcomplete" Or Now > dtTimeout
				strResult = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & poolName, "task", "")
				If strResult Is Nothing Then strResult = ""
				Thread.Sleep(50)
				System.Windows.Forms.Application.DoEvents()
			Loop
			My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & poolName, "task", "")
			If strResult.ToString <> "stopcomplete" Then Throw New TimeoutException("Timeout stopping pool!")
			LogMessage("Pool stopped", LogMessageEnum.eNormal)
			Return "1"
		Catch ex As Exception
			LogMessage(">>> ERROR in PoolStop:" & ex.Message, LogMessageEnum.eError)
		End Try
		Return "0"
	End Function
	Friend Function QueryDatabase(ByVal strDBinfo As String, ByVal strQuery As String) As DataSet
		Dim lDB As New clsDatabase
		Dim lPresetDB As New clsDBpreset
		Dim lReturn As New DataSet
		Try
			lPresetDB = GetPresetDatabase(strDBinfo)
			If lPresetDB IsNot Nothing Then
				lDB.dbDriver = lPresetDB.dbDriver
				lDB.strHandle = "___TMP___"
				lDB.intConnectionTimeout = lPresetDB.dbConnectionTimeout
				lDB.intQueryTimeout = lPresetDB.dbQueryTimeout
				If PresetOpenDatabase(lPresetDB, lDB) = True Then
					strQuery = Replace(strQuery, "@COMPUTERNAME@", My.Computer.Name)
					If lDB.Query(strQuery) = True Then
						' ===== Success
						lastQueryDatabaseMessage = ""
						If lDB.ReadDataset.Tables.Count > 0 Then
							Return lDB.ReadDataset.Copy
						Else
							lReturn.Tables.Add(New DataTable("Table"))
							Return lReturn
						End If
					Else
						lastQueryDatabaseMessage = lDB.ErrorMessage
					End If
				Else
					LogMessage("database could not be opened:" & lDB.ErrorMessage)
					lastQueryDatabaseMessage = lDB.ErrorMessage
				End If
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in QueryDatabase:" & ex.Message, LogMessageEnum.eError)
			lastQueryDatabaseMessage = ex.Message
		Finally
			Try
				lDB.Close()
			Catch
			End Try
			lDB = Nothing
			lPresetDB = Nothing
		End Try
		lReturn.Tables.Add(New DataTable("Table"))
		Return lReturn
	End Function
	Friend Function Output2Database(ByVal strDBinfo As String, ByVal strData As DataTable, ByVal iRecNumStart As Integer, ByVal bCreateTable As Boolean, ByVal strDestinationTable As String, ByVal numrecColumn As String, ByVal useBrackets As Boolean, ByVal bReplaceChars As Boolean, ByVal strReplaceChars As String, ByVal strDataType As String, ByVal bTruncateTable As Boolean) As String
		Dim lDB As New clsDatabase
		Dim lPresetDB As New clsDBpreset
		Try
			lPresetDB = GetPresetDatabase(strDBinfo)
			If lPresetDB IsNot Nothing Then
				lDB.dbDriver = lPresetDB.dbDriver
				lDB.strHandle = "___TMP___"
				lDB.intConnectionTimeout = lPresetDB.dbConnectionTimeout
				lDB.intQueryTimeout = lPresetDB.dbQueryTimeout
				If PresetOpenDatabase(lPresetDB, lDB) Then
					Dim iNumrec As Integer = iRecNumStart
					Dim iCount As Integer = 0
					Dim strColumnname As String = ""
					If bCreateTable = True Then
						Dim strSQL As String = "CREATE TABLE " & strDestinationTable & " ("
						' ===== Inject record number
						If numrecColumn <> "" Then
							If useBrackets Then
								strSQL &= "[" & numrecColumn & "] int,"
							Else
								strSQL &= numrecColumn & " int,"
							End If
						End If
						For Each lColumn As DataColumn In strData.Columns
							strColumnname = lColumn.ColumnName
							If bReplaceChars Then
								For Each chr As Char In strReplaceChars
									strColumnname = strColumnname.Replace(chr, "_")
								Next
							End If
							If useBrackets = True Then
								strSQL &= "[" & strColumnname & "]"
							Else
								strSQL &= strColumnname
							End If
							If strDataType = "[SourceType]" Then
								strSQL &= " " & GetDataType(lColumn, lPresetDB.dbDriver) & ","
							Else
								strSQL &= " " & strDataType & ","
							End If
						Next
						strSQL = strSQL.Substring(0, strSQL.Length - 1) & ")"
						lDB.Query("DROP TABLE " & strDestinationTable)
						If lDB.Query(strSQL) = False Then
							Return "ERROR: Could not create table! [" & lDB.ErrorMessage & "]"
						End If
					Else
						If bTruncateTable = True Then
							If lDB.Query("DELETE FROM " & strDestinationTable) = False Then
								Return "ERROR: Could not truncate table! [" & lDB.ErrorMessage & "]"
							End If
						End If
					End If
					For Each lRow As DataRow In strData.Rows
						Dim strSQL As String = "INSERT INTO " & strDestinationTable & " ("
						' ===== Inject record number
						If numrecColumn <> "" Then
							If useBrackets Then
								strSQL &= "[" & numrecColumn & "],"
							Else
								strSQL &= numrecColumn & ","
							End If
						End If
						For Each lColumn As DataColumn In strData.Columns
							strColumnname = lColumn.ColumnName
							If bReplaceChars Then
								For Each chr As Char In strReplaceChars
									strColumnname = strColumnname.Replace(chr, "_")
								Next
							End If
							If useBrackets = True Then
								strSQL &= "[" & strColumnname & "],"
							Else
								strSQL &= strColumnname & ","
							End If
						Next
						strSQL = strSQL.Substring(0, strSQL.Length - 1) & ") VALUES ("
						If numrecColumn <> "" Then
							strSQL &= "'" & iNumrec.ToString & "',"
						End If
						For Each lColumn As DataColumn In strData.Columns
							If IsDBNull(lRow(lColumn.ColumnName)) = False Then
								strSQL &= "'" & Replace(DataTranslate(lRow(lColumn.ColumnName).ToString), "'", "''") & "',"
							Else
								strSQL &= "'',"
							End If
						Next
						strSQL = strSQL.Substring(0, strSQL.Length - 1) & ")"
						If lDB.Query(strSQL) = False Then
							Return "ERROR: Error inserting record! [" & lDB.ErrorMessage & "]"
						End If
						iNumrec = iNumrec + 1
						iCount = iCount + 1
					Next
					If iCount = 1 Then
						Return "OK:Inserted 1 record into " & strDestinationTable
					Else
						Return "OK:Inserted " & iCount.ToString & " records into " & strDestinationTable
					End If
				Else
					Return "ERROR:" & lDB.ErrorMessage
				End If
			Else
				Return "ERROR:Preset database not found!"
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in Output2Database:" & ex.Message, LogMessageEnum.eError)
			Return "ERROR:" & ex.Message
		Finally
			Try
				lDB.Close()
			Catch
			End Try
			lDB = Nothing
			lPresetDB = Nothing
		End Try
	End Function
	Private Function GetDataType(ByVal lColumn As DataColumn, ByVal dbDriver As modDatabaseObjects.DatabaseDriver) As String
		Try
			Dim strType As String = lColumn.DataType.Name
			Select Case strType
				Case "String"
					Return "text"
				Case "DateTime"
					Return "Text"
				Case "Double"
					Return "float"
				Case "Decimal"
					Return "decimal"
				Case "Guid"
					Return "uniqueidentifier"
				Case "Single"
					Return "real"
				Case "Int16"
					Return "smallint"
				Case "Int32"
					Return "int"
				Case "Int64"
					Return "bigint"
				Case "Boolean"
					Return "bit"
				Case "Object"
					Return "sql_variant"
				Case "Byte"
					Return "tinyint"
				Case "Byte[]"
					Return "image"
				Case Else
					LogMessage("DEBUG: Column Name: " & lColumn.ColumnName & ", Type: " & lColumn.DataType.Name, LogMessageEnum.eWarning, True)
					Return lColumn.DataType.Name
			End Select
		Catch
			Return ""
		End Try
	End Function
	Private Function DataTranslate(ByVal strData As String) As String
		Try
			If strData <> "" Then
				If strData.Contains("[Chr(") = True Then
					For i As Integer = 1 To 255
						strData = strData.Replace("[Chr(" & i.ToString & ")]", Chr(i))
					Next
				End If
				strData = strData.Replace("[CrLf]", vbCrLf)
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in DataTranslate: " & ex.Message, LogMessageEnum.eError, True)
		End Try
		Return strData
	End Function
	Friend Function LoadTables(ByVal strDBinfo As String) As System.Data.DataSet
		Dim lDB As New clsDatabase
		Dim lPresetDB As New clsDBpreset
		Dim lReturn As New DataSet
		Try
			lPresetDB = GetPresetDatabase(strDBinfo)
			If lPresetDB IsNot Nothing Then
				lDB.dbDriver = lPresetDB.dbDriver
				lDB.strHandle = "___TMP___"
				lDB.intConnectionTimeout = lPresetDB.dbConnectionTimeout
				lDB.intQueryTimeout = lPresetDB.dbQueryTimeout
				If PresetOpenDatabase(lPresetDB, lDB) Then
					lReturn.Tables.Add(lDB.SchemaTables.Copy)
					Return lReturn
				Else
					LogMessage(">>> ERROR in LoadTables4: " & lDB.ErrorMessage, LogMessageEnum.eError)
				End If
			Else
				LogMessage(">>> ERROR in LoadTables3: Could not load preset-database!", LogMessageEnum.eError)
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in LoadTables2:" & ex.Message, LogMessageEnum.eError)
		Finally
			Try
				lDB.Close()
			Catch
			End Try
			lDB = Nothing
			lPresetDB = Nothing
		End Try
		lReturn.Tables.Add(New DataTable("Table"))
		Return lReturn
	End Function

	Friend Function LoadColumns(ByVal strDBinfo As String, ByVal strTable As String) As System.Data.DataSet
		Dim lDB As New clsDatabase
		Dim lPresetDB As New clsDBpreset
		Dim lReturn As New DataSet
		Try
			lPresetDB = GetPresetDatabase(strDBinfo)
			If lPresetDB IsNot Nothing Then
				lDB.dbDriver = lPresetDB.dbDriver
				lDB.strHandle = "___TMP___"
				lDB.intConnectionTimeout = lPresetDB.dbConnectionTimeout
				lDB.intQueryTimeout = lPresetDB.dbQueryTimeout
				If PresetOpenDatabase(lPresetDB, lDB) Then
					lReturn.Tables.Add(lDB.SchemaColumns(strTable).Copy)
					Return lReturn
				End If
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in LoadColumns:" & ex.Message, LogMessageEnum.eError)
		Finally
			Try
				lDB.Close()
			Catch
			End Try
			lDB = Nothing
			lPresetDB = Nothing
		End Try
		lReturn.Tables.Add(New DataTable("Table"))
		Return lReturn
	End Function
End Module
