' Wraps one Oracle connection, opened through the OraOLEDB provider, behind a small stateful API.
' Callers set the data source, the credentials or OS authentication, and the timeouts, then call
' Open. They run SQL through Query or stored procedures through RunStoredProcedure, and finish
' with Close. Every command runs on the single connection that Open creates and carries the
' transaction, if any, from BeginTransaction until CommitTransaction or RollbackTransaction clears
' it. Open, Query and RunStoredProcedure report failure by returning False with the text in
' ErrorMessage, and they keep timing, row counts and the last result set in fields for later
' reads.
Imports System.Data.OleDb

<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseORACLEoledb

	Private WithEvents dbCon As OleDbConnection
	Private dbTrans As OleDbTransaction
	Private dbDataset As DataSet
	''' <summary>
	''' Both values are seconds: the first becomes the connection string's Connection Timeout, the
	''' second each command's CommandTimeout.
	''' </summary>
	Private dbConnectTimeout As Integer = 30
	Private dbQueryTimeout As Integer = 300
	''' <summary>
	''' Cached state that Open checks before reconnecting; Open success, isOpen and Close refresh
	''' it.
	''' </summary>
	Private lOpen As Boolean = False
	Private lDataSource As String = ""
	Private lUsername As String = ""
	Private lPassword As String = ""
	Private lErrorMessage As String = ""
	Private lAffectedRecords As Integer = 0
	Private lIsNonquery As Boolean
	Private lTrusted As Boolean = False
	''' <summary>
	''' Milliseconds taken by the last Open, Query or RunStoredProcedure; each resets it to 0 first,
	''' so a failed call leaves 0.
	''' </summary>
	Private lLastTimeDuration As Integer
	Private lTransaction As Boolean = False
	'#########################################################################################
	Public ReadOnly Property LastDuration() As Integer
		Get
			Return lLastTimeDuration
		End Get
	End Property

	Public WriteOnly Property TrustedConnection() As Boolean
		Set(ByVal value As Boolean)
			lTrusted = value
		End Set
	End Property
	Public ReadOnly Property isNonQuery() As Boolean
		Get
			Return lIsNonquery
		End Get
	End Property
	Public ReadOnly Property AffectedRecords() As Integer
		Get
			Return lAffectedRecords
		End Get
	End Property
	Public Property ErrorMessage() As String
		Get
			Return lErrorMessage
		End Get
		Set(ByVal value As String)
			lErrorMessage = value
		End Set
	End Property
	Public ReadOnly Property SchemaTables() As DataTable
		Get
			' The restrictions are catalog, schema, table name and table type, so only entries of
			' type TABLE are listed; the connection must already be open.
			Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, "TABLE"})
		End Get
	End Property
	Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
		Get
			' An empty name applies no restriction and returns the columns of every table.
			If tableName = "" Then
				Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns)
			Else
				Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
			End If
		End Get
	End Property
	Public ReadOnly Property Connection() As OleDbConnection
		Get
			Return dbCon
		End Get
	End Property
	Public WriteOnly Property DataSource() As String
		Set(ByVal value As String)
			lDataSource = value
		End Set
	End Property
	Public WriteOnly Property Username() As String
		Set(ByVal value As String)
			lUsername = value
		End Set
	End Property
	Public WriteOnly Property Password() As String
		Set(ByVal value As String)
			lPassword = value
		End Set
	End Property
	Public ReadOnly Property isOpen() As Boolean
		Get
			Try
				' Before the first Open dbCon is Nothing, so reading State throws and the Catch
				' reports False instead.
				If dbCon.State = ConnectionState.Open Then
					lOpen = True
				Else
					lOpen = False
				End If
			Catch ex As Exception
				lOpen = False
			End Try
			Return lOpen
		End Get
	End Property
	Public WriteOnly Property ConnectionTimeout() As Integer
		Set(ByVal value As Integer)
			dbConnectTimeout = value
		End Set
	End Property
	Public WriteOnly Property QueryTimeout() As Integer
		Set(ByVal value As Integer)
			dbQueryTimeout = value
		End Set
	End Property
	'#########################################################################################
	Public Sub BeginTransaction()
		Try
			' Fails when the connection is not open; the message is kept and lTransaction stays
			' False.
			dbTrans = dbCon.BeginTransaction
			lTransaction = True
		Catch ex As Exception
			lErrorMessage = ex.Message
			lTransaction = False
		End Try
	End Sub
	Public Sub CommitTransaction()
		Try
			' Without a prior BeginTransaction dbTrans is Nothing and the call throws; either way
			' the transaction state is cleared below.
			dbTrans.Commit()
		Catch ex As Exception
			lErrorMessage = ex.Message
		End Try
		lTransaction = False
		dbTrans = Nothing
	End Sub
	Public Sub RollbackTransaction()
		Try
			dbTrans.Rollback()
		Catch ex As Exception
			lErrorMessage = ex.Message
		End Try
		lTransaction = False
		dbTrans = Nothing
	End Sub
	Public Function Open() As Boolean
		Try
			' When already marked open, no new connection is made and the method returns True.
			If lOpen = False Then
				Dim dbNow As DateTime
				Dim dbDuration As TimeSpan
				lLastTimeDuration = 0
				dbNow = Now
				' Parts are joined with ';', e.g. a 30 s timeout and source ORCL give
				' "Provider=OraOLEDB.Oracle;Connection Timeout=30;Data Source=ORCL;".
				Dim dbConStr As String = "Provider=OraOLEDB.Oracle;Connection Timeout=" & dbConnectTimeout.ToString & ";"
				dbConStr &= "Data Source=" & lDataSource & ";"
				If lTrusted = True Then
					dbConStr &= "OSAuthent=1;"
				Else
					' Added through the builder, which quotes a value that holds a ';' or a quote.
					Dim csb As New OleDbConnectionStringBuilder(dbConStr)
					csb("User ID") = lUsername
					csb("Password") = lPassword
					dbConStr = csb.ConnectionString
				End If
				dbCon = New OleDbConnection(dbConStr)
				dbCon.Open()
				' A fresh connection starts with no transaction, so later commands run without
				' one.
				dbTrans = Nothing
				dbDuration = Now.Subtract(dbNow)
				' Elapsed milliseconds of the whole span, e.g. 2 min 3.5 s gives 123500.
				lLastTimeDuration = CInt(dbDuration.TotalMilliseconds)
			End If
		Catch ex As Exception
			lErrorMessage = "[Open] " & ex.Message
			Return False
		End Try
		lOpen = True
		Return True
	End Function
	'#########################################################################################
	Public Sub Close()
		Try
			If dbCon IsNot Nothing Then
				' The connection is closed before the transaction and dataset are disposed; any
				' exception here is swallowed and not copied to ErrorMessage.
				dbCon.Close()
				dbCon.Dispose()
			End If
			If dbTrans IsNot Nothing Then
				dbTrans.Dispose()
			End If
			If dbDataset IsNot Nothing Then
				dbDataset.Dispose()
			End If
		Catch ex As Exception
		Finally
			' Runs even when a disposal throws, so the object is always marked closed.
			lOpen = False
		End Try
	End Sub
	'#########################################################################################
	Public Function Query(ByVal sqlQuery As String) As Boolean
		Dim dbCmd As OleDbCommand = Nothing
		Dim dbDataReader As OleDbDataReader = Nothing
		Try
			Dim dbNow As DateTime
			Dim dbDuration As TimeSpan
			lLastTimeDuration = 0
			lAffectedRecords = 0
			dbNow = Now
			lIsNonquery = False
			' Each call replaces the DataSet returned by ReadDataset, so a call that fails after
			' this point leaves an empty one.
			dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")
			' A command on a connection with a pending OLE DB transaction must carry that
			' transaction, so the command carries dbTrans, which is Nothing outside one.
			Dim dbDataTable As New DataTable(gInfo.ProductNameShort & "_DataTable")
			dbCmd = New OleDbCommand(sqlQuery, dbCon)
			dbCmd.CommandTimeout = dbQueryTimeout
			dbCmd.Transaction = dbTrans
			dbDataReader = dbCmd.ExecuteReader()
			' Read before Load because the count belongs to the executed statement; ADO.NET
			' reports -1 for a SELECT.
			lAffectedRecords = dbDataReader.RecordsAffected
			dbDataTable.Load(dbDataReader)
			' Keeps the larger figure: a SELECT of 5 rows gives max(-1, 5) = 5, an UPDATE of 3
			' rows gives max(3, 0) = 3.
			If dbDataTable.Rows.Count > lAffectedRecords Then
				lAffectedRecords = dbDataTable.Rows.Count
			End If
			dbDataset.Tables.Add(dbDataTable)
			' Negative counts are reported as 0.
			If lAffectedRecords < 0 Then lAffectedRecords = 0
			dbDuration = Now.Subtract(dbNow)
			lLastTimeDuration = CInt(dbDuration.TotalMilliseconds)
		Catch ex As Exception
			lErrorMessage = "[Query] " & ex.Message
			Return False
		Finally
			' Published even on failure, holding 0 when the failure came before the count was
			' read.
			gLastAffectedRecordsCount = lAffectedRecords
			If dbDataReader IsNot Nothing Then
				' The reader is closed before its command is disposed.
				dbDataReader.Close()
				dbDataReader = Nothing
			End If
			If dbCmd IsNot Nothing Then
				dbCmd.Dispose()
			End If
		End Try
		Return True
	End Function
	Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean
		' Always fails with this message for this driver.
		lErrorMessage = "XMLoutput function not supported by driver!"
		Return False
	End Function
	Public Property ReadDataset() As DataSet
		Get
			Return dbDataset
		End Get
		Set(ByVal value As DataSet)
			dbDataset = value
		End Set
	End Property
	'#########################################################################################
	Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String,
   ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
		Dim dbCmdSP As OleDbCommand = Nothing
		Try
			Dim dbNow As DateTime
			Dim dbDuration As TimeSpan
			lLastTimeDuration = 0
			dbNow = Now
			dbCmdSP = New OleDbCommand(colSPname, dbCon)
			dbCmdSP.CommandType = CommandType.StoredProcedure
			dbCmdSP.CommandTimeout = dbQueryTimeout
			dbCmdSP.Transaction = dbTrans
			' colType, colSize, colValue, colDirection and colVariable are indexed in step with
			' colName and must be at least as long; an empty colName adds no parameters.
			If colName.Length > 0 Then
				Dim i As Integer
				For i = 0 To colName.Length - 1
					Dim oleDbType As OleDbType
					' OleDbType has no member named Int, so that name is mapped by hand; any other
					' name must match an OleDbType member exactly or Enum.Parse throws into the
					' Catch.
					Select Case colType(i)
						Case "Int"
							oleDbType = OleDbType.Integer
						Case Else
							oleDbType = [Enum].Parse(GetType(OleDbType), colType(i))
					End Select
					dbCmdSP.Parameters.Add(colName(i), oleDbType, Convert.ToInt32(colSize(i)))
					' The direction text must name a ParameterDirection member, such as Input or
					' Output.
					dbCmdSP.Parameters(colName(i)).Direction = [Enum].Parse(GetType(ParameterDirection), colDirection(i))

					' Only directions spelled exactly "Input" receive a value.
					If colDirection(i) = "Input" Then
						LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, dbAutoLog)
						' Types outside this list leave the value unset, and parsing follows the
						' current culture.
						Select Case colType(i)
							Case "Char"
								dbCmdSP.Parameters(colName(i)).Value = colValue(i)
							Case "Date"
								dbCmdSP.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
							Case "Decimal"
								dbCmdSP.Parameters(colName(i)).Value = Decimal.Parse(colValue(i))
							Case "Double"
								dbCmdSP.Parameters(colName(i)).Value = Double.Parse(colValue(i))
							Case "Int"
								dbCmdSP.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
							Case "Numeric"
								dbCmdSP.Parameters(colName(i)).Value = Convert.ToDecimal(colValue(i))
							Case "VarChar"
								dbCmdSP.Parameters(colName(i)).Value = colValue(i)
							Case Else
						End Select
					End If
				Next i
			End If
			lIsNonquery = True
			' The flag is set before execution, so it stays True even when ExecuteNonQuery throws.
			lAffectedRecords = dbCmdSP.ExecuteNonQuery()
			dbDuration = Now.Subtract(dbNow)
			lLastTimeDuration = CInt(dbDuration.TotalMilliseconds)

			' After execution each "Output" parameter is logged and copied as text into the user
			' variable named at the same index of colVariable.
			For i As Integer = 0 To colDirection.Length - 1
				If colDirection(i) = "Output" Then
					LogMessage("output parameter " & colName(i) & "=" & dbCmdSP.Parameters(colName(i)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)
					SetUserVar(colVariable(i), Convert.ToString(dbCmdSP.Parameters(colName(i)).Value))
				End If
			Next i

		Catch ex As Exception
			lErrorMessage = "[RunStoredProcedure] " & ex.Message
			Return False
		Finally
			' Published even on failure, so callers see the count from the last successful point.
			gLastAffectedRecordsCount = lAffectedRecords
			If dbCmdSP IsNot Nothing Then
				dbCmdSP.Dispose()
			End If
		End Try
		Return True
	End Function
	'#########################################################################################

	Private Sub dbCon_InfoMessage(ByVal sender As Object, ByVal e As OleDbInfoMessageEventArgs) Handles dbCon.InfoMessage
		' Provider info messages are logged only when the global switch is on.
		If gDatabaseShowInfoMessage = True Then
			LogMessage(e.Message, LogMessageEnum.eNormal, dbAutoLog)
		End If
	End Sub
End Class
