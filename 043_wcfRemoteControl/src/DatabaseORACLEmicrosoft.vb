' Wraps an OLE DB connection to Oracle through the msdaora provider, with the same
' Boolean-returning members as the other database drivers. Callers set DataSource, Username,
' Password and the timeouts, call Open, then run Query or RunStoredProcedure and read the results
' and ErrorMessage. Each operation catches its exception into lErrorMessage and returns False, and
' a transaction from BeginTransaction is attached to each command built afterwards. Table listings
' are limited to the "TABLE" type, durations are taken from TotalMilliseconds, and the type name
' "Int" is mapped to OleDbType.Integer.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseORACLEmicrosoft
	
	'
	'
	' Note: this database driver is written for oracle using Microsoft's driver solution
	' but the result of the SQL functions is based on the results of
	' SQL Server database
	'
	
	Private WithEvents dbCon As System.Data.OleDb.OleDbConnection
	''' <summary>
	''' Stays Nothing until BeginTransaction succeeds, and each Query and stored-procedure command
	''' takes whatever value it holds.
	''' </summary>
	Private dbTrans As System.Data.OleDb.OleDbTransaction
	Private dbAdapter As System.Data.OleDb.OleDbDataAdapter
	''' <summary>
	''' Replaced by each Query call, and exposed through ReadDataset until the next Query or Close.
	''' </summary>
	Private dbDataset As DataSet
	''' <summary>
	''' Timeouts are in seconds. The connection timeout goes into the connection string, and the
	''' query timeout goes to each command's CommandTimeout.
	''' </summary>
	Private dbConnectTimeout As Integer = 30
	Private dbQueryTimeout As Integer = 300
	Private lOpen As Boolean = False
	''' <summary>
	''' Put into the Data Source entry of the connection string when Open runs.
	''' </summary>
	Private lDataSource As String = ""
	''' <summary>
	''' User name and password are added only through the connection string builder in Open.
	''' </summary>
	Private lUsername As String = ""
	Private lPassword As String = ""
	Private lErrorMessage As String = ""
	Private lAffectedRecords As Integer = 0
	Private lIsNonquery As Boolean
	Private lLastTimeDuration As Integer
	''' <summary>
	''' BeginTransaction returns this flag, and commit and rollback clear it whether or not they
	''' succeed.
	''' </summary>
	Private lTransaction As Boolean = False
	
	'********************************************************************************
	'*** Transaction Events
	'********************************************************************************
	Public ReadOnly Property LastDuration() As Integer
		Get
			LastDuration = lLastTimeDuration
		End Get
	End Property
	
	Public ReadOnly Property isNonQuery() As Boolean
		Get
			Return lIsNonquery
		End Get
	End Property
	
	Public ReadOnly Property AffectedRecords() As Integer
		Get
			AffectedRecords = lAffectedRecords
		End Get
	End Property
	
	Public Property ErrorMessage() As String
		Get
			ErrorMessage = lErrorMessage
		End Get
		Set(ByVal Value As String)
			lErrorMessage = Value
		End Set
	End Property
	
	'********************************************************************************
	'*** CATALOG
	'********************************************************************************
	Public ReadOnly Property SchemaTables() As DataTable
		Get
            ' The fourth restriction is the table type, so only rows of type "TABLE" are returned.
            Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables, New String() {vbNullString, vbNullString, vbNullString, "TABLE"})
		End Get
	End Property
	
	Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
		Get
			If tableName = "" Then
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns)
			Else
                ' Restrictions are ordered catalog, schema, table, column, so only the table name
                ' is filtered here.
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns, New String() {vbNullString, vbNullString, tableName, vbNullString})
			End If
		End Get
	End Property
	
	'********************************************************************************
	'*** CONNECTION
	'********************************************************************************
	Public ReadOnly Property Connection() As System.Data.OleDb.OleDbConnection
		Get
			Return dbCon
		End Get
	End Property
	
	Public WriteOnly Property DataSource() As String 'provider
		Set(ByVal Value As String)
			lDataSource = Value
		End Set
	End Property
	
	Public WriteOnly Property Username() As String
		Set(ByVal Value As String)
			lUsername = Value
		End Set
	End Property
	
	Public WriteOnly Property Password() As String
		Set(ByVal Value As String)
			lPassword = Value
		End Set
	End Property
	
	Public ReadOnly Property isOpen() As Boolean
		Get
			Return lOpen
		End Get
	End Property
	
	Public WriteOnly Property ConnectionTimeout() As Integer
		Set(ByVal Value As Integer)
			dbConnectTimeout = Value
		End Set
	End Property
	
	Public WriteOnly Property QueryTimeout() As Integer
		Set(ByVal Value As Integer)
			dbQueryTimeout = Value
		End Set
	End Property
	
	Public Function BeginTransaction() As Boolean
		Try
			dbTrans = dbCon.BeginTransaction
			lTransaction = True
		Catch ex As Exception
			lErrorMessage = ex.Message
			lTransaction = False
		End Try
		Return lTransaction
	End Function
	
	Public Function CommitTransaction() As Boolean
		Try
			dbTrans.Commit()
			' When Commit throws, the function returns its default False and the message is kept.
			CommitTransaction = True
		Catch ex As Exception
			lErrorMessage = ex.Message
		End Try
		lTransaction = False
	End Function
	
	Public Sub RollbackTransaction()
		Try
			dbTrans.Rollback()
		Catch ex As Exception
			lErrorMessage = ex.Message
		End Try
		lTransaction = False
	End Sub
	
	Public Function Open() As Boolean
		Try
			Dim logTime1 As Date
			Dim logTime2 As Date
			Dim logDuration As TimeSpan
			
			lLastTimeDuration = 0
			logTime1 = Now
			
			Dim cnStr As String
            ' OleDbConnection.ConnectionTimeout has no setter, so the timeout is written into the
            ' connection string instead.
            cnStr = "Provider=msdaora;Connection Timeout=" & dbConnectTimeout.ToString & ";"
			cnStr = cnStr & "Data Source=" & lDataSource & ";"
			' Added through the builder, which quotes a value that holds a ';' or a quote.
			Dim csb As New OleDbConnectionStringBuilder(cnStr)
			csb("User ID") = lUsername
			csb("Password") = lPassword
			cnStr = csb.ConnectionString
			dbCon = New System.Data.OleDb.OleDbConnection(cnStr)
			' Open throws when the provider or credentials fail. The catch then records the
			' message, and lOpen stays as it was.
			dbCon.Open()
			
			logTime2 = Now
			logDuration = logTime2.Subtract(logTime1)
			' Hours are counted too. For example, 1 h 2 min 3.004 s gives 3723004 ms.
			lLastTimeDuration = CInt(logDuration.TotalMilliseconds)
			
		Catch ex As Exception
			lErrorMessage = "[Open] " & ex.Message
            Return False
		End Try
		lOpen = True
        Return True
	End Function
	
	Public Sub Close()
		' Resume Next lets each step run even if an earlier one fails, so the connection is still
		' closed when no transaction, adapter or dataset was ever created.
		On Error Resume Next
		dbTrans.Dispose()
		dbAdapter.Dispose()
		dbDataset.Dispose()
		dbCon.Close()
		dbCon.Dispose()
		lOpen = False
	End Sub
	
	Public Function Query(ByVal sqlQuery As String) As Boolean
		Try
			Dim logTime1 As Date
			Dim logTime2 As Date
			Dim logDuration As TimeSpan
			
			lLastTimeDuration = 0
			logTime1 = Now
			
			dbAdapter = New OleDbDataAdapter
			lIsNonquery = False
			dbAdapter.SelectCommand = New OleDbCommand(sqlQuery, dbCon)
			dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout
			dbAdapter.SelectCommand.Transaction = dbTrans
			dbDataset = New DataSet
			' Fill adds one table per result set returned, and only the first table's row count is
			' used below.
			dbAdapter.Fill(dbDataset)
			' check for query with results
			If dbDataset.Tables.Count > 0 Then
				lAffectedRecords = dbDataset.Tables(0).Rows.Count
			Else
				lAffectedRecords = 0
				' A statement that returns no result set still gets an empty table named "Query",
				' so callers can read Tables(0) safely.
				dbDataset.Tables.Add(New DataTable("Query"))
			End If
			
			' check for rows
			If lAffectedRecords < 0 Then
				lAffectedRecords = 0
			End If
			
			logTime2 = Now
			logDuration = logTime2.Subtract(logTime1)
			lLastTimeDuration = CInt(logDuration.TotalMilliseconds)
			
		Catch ex As Exception
			lErrorMessage = "[Query] " & ex.Message
            Return False
		End Try
        Return True
	End Function
	
	Public Function XMLoutput(ByVal XMLfile As String) As Boolean
		' Always fails and leaves no file, because this driver has no XML export.
		lErrorMessage = "XMLoutput function not supported by driver!"
		Return False
	End Function
	
	Public Property ReadDataset() As DataSet
		Get
			ReadDataset = dbDataset
		End Get
		Set(ByVal Value As DataSet)
			dbDataset = Value
		End Set
	End Property
	
	Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
		Try
			Dim logTime1 As Date
			Dim logTime2 As Date
			Dim logDuration As TimeSpan
			
			lLastTimeDuration = 0
			logTime1 = Now
			
			Dim dbCmd As OleDbCommand
			dbCmd = New OleDbCommand(colSPname, dbCon)
			dbCmd.CommandType = CommandType.StoredProcedure
			dbCmd.CommandTimeout = dbQueryTimeout
			dbCmd.Transaction = dbTrans
			
			If colName.Length > 0 Then
				Dim Param As Integer
				For Param = 0 To colName.Length - 1
					Dim SqlParam As OleDbType
					Select Case colType(Param)
						' OleDbType has no member named "Int", so that name is mapped to Integer
						' by hand. Any other name such as "VarChar" must match an OleDbType member
						' exactly, or Enum.Parse throws and the call returns False.
						Case "Int" : SqlParam = OleDbType.Integer
						Case Else : SqlParam = CType([Enum].Parse(GetType(OleDbType), colType(Param)), OleDbType)
					End Select
					dbCmd.Parameters.Add(colName(Param), SqlParam, Convert.ToInt32(colSize(Param)))
					
					' Direction strings must be ParameterDirection names such as "Input",
					' "Output", "InputOutput" or "ReturnValue". All arrays must hold at least
					' colName.Length items.
					dbCmd.Parameters.Item(colName(Param)).Direction = [Enum].Parse(GetType(ParameterDirection), colDirection(Param))
					' Only "Input" parameters get a value. Other directions and unlisted types are
					' sent without one.
					If (colDirection(Param) = "Input") Then
						LogMessage("add parameter " & colName(Param) & "=" & colValue(Param), LogMessageEnum.eNormal, gAutoLog)
						Select Case colType(Param)
							Case "Char"
								dbCmd.Parameters.Item(colName(Param)).Value = colValue(Param)
							Case "Date"
								dbCmd.Parameters.Item(colName(Param)).Value = Convert.ToDateTime(colValue(Param))
							Case "Decimal"
								dbCmd.Parameters.Item(colName(Param)).Value = CType(colValue(Param), Decimal)
							Case "Double"
								dbCmd.Parameters.Item(colName(Param)).Value = CType(colValue(Param), Double)
							Case "Int"
								dbCmd.Parameters.Item(colName(Param)).Value = Convert.ToInt32(colValue(Param))
							Case "Numeric"
								dbCmd.Parameters.Item(colName(Param)).Value = Convert.ToDecimal(colValue(Param))
							Case "VarChar"
								dbCmd.Parameters.Item(colName(Param)).Value = colValue(Param)
						End Select
					End If
				Next Param
			End If
			
			lIsNonquery = True
			' The count from ExecuteNonQuery goes to AffectedRecords, and ReadDataset keeps the
			' dataset from the previous Query.
			lAffectedRecords = dbCmd.ExecuteNonQuery
			
			logTime2 = Now
			logDuration = logTime2.Subtract(logTime1)
			lLastTimeDuration = CInt(logDuration.TotalMilliseconds)
			
			Dim Param1 As Integer
			' Each "Output" parameter's value is copied into the user variable named at the same
			' index of colVariable, after the duration has already been taken.
			For Param1 = 0 To colDirection.Length - 1
				If colDirection(Param1) = "Output" Then
					LogMessage("output parameter " & colName(Param1) & "=" & dbCmd.Parameters.Item(colName(Param1)).Value.ToString, LogMessageEnum.eNormal, gAutoLog)
					SetUserVar(colVariable(Param1), Convert.ToString(dbCmd.Parameters.Item(colName(Param1)).Value))
				End If
			Next Param1
			
		Catch ex As Exception
			lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
		End Try
        Return True
	End Function
	
	Private Sub dbCon_InfoMessage(ByVal sender As Object, ByVal e As OleDb.OleDbInfoMessageEventArgs) Handles dbCon.InfoMessage
		' Provider info messages are logged only while the global gDatabaseShowInfoMessage is set.
		If gDatabaseShowInfoMessage Then
			LogMessage(e.Message, LogMessageEnum.eNormal, gAutoLog)
		End If
	End Sub
	
End Class
