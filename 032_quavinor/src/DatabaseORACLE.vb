' Wraps one Oracle connection for the rest of the program. Data source, user, password and
' timeouts are set through write-only properties, then Open builds the connection, and Query or
' RunStoredProcedure run against it. Both record elapsed milliseconds and an affected-row count,
' which is also copied to gLastAffectedRecordsCount. On failure they return False and leave a
' prefixed message in ErrorMessage instead of throwing. BeginTransaction must come before
' CommitTransaction or RollbackTransaction, and while it is active its transaction is attached to
' each Query command. Close releases the objects and clears the open flag so Open can build again.
Imports System
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types

<ComVisible(False)> _
Class DatabaseORACLE
	Private WithEvents dbCon As OracleConnection
	Private dbTrans As OracleTransaction
	Private dbDataset As DataSet
	''' <summary>
	''' Seconds, written into the connection string by Open, so a change only counts before the next
	''' Open.
	''' </summary>
	Private dbConnectTimeout As Integer = 30
	''' <summary>
	''' Seconds, set as CommandTimeout on each Query command; RunStoredProcedure leaves its
	''' command's default timeout.
	''' </summary>
	Private dbQueryTimeout As Integer = 300
	''' <summary>
	''' Open does nothing while this is True; isOpen refreshes it from the live connection state and
	''' Close clears it.
	''' </summary>
	Private lOpen As Boolean = False
	Private lDataSource As String = ""
	Private lUsername As String = ""
	Private lPassword As String = ""
	Private lErrorMessage As String = ""
	Private lAffectedRecords As Integer = 0
	Private lIsNonquery As Boolean
	Private lLastTimeDuration As Integer
	Private lTransaction As Boolean = False


	ReadOnly Property LastDuration() As Integer
		Get
			LastDuration = lLastTimeDuration
		End Get
	End Property


	ReadOnly Property isNonQuery() As Boolean
		Get
			isNonQuery = lIsNonquery
		End Get
	End Property


	ReadOnly Property AffectedRecords() As Integer
		Get
			AffectedRecords = lAffectedRecords
		End Get
	End Property


	Property ErrorMessage() As String
		Get
			ErrorMessage = lErrorMessage
		End Get

		Set(ByVal Value As String)
			lErrorMessage = Value
		End Set
	End Property


	ReadOnly Property SchemaTables() As DataTable
		Get
			SchemaTables = dbCon.GetSchema("Tables")
		End Get
	End Property


	''' <summary>
	''' The second restriction slot filters by table name, and the Nothing slots let any owner and
	''' column match. Like SchemaTables, this needs a successful Open, since dbCon is only created
	''' there.
	''' </summary>
	ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
		Get
			If tableName = "" Then
				SchemaColumns = dbCon.GetSchema("Columns")
			Else
				SchemaColumns = dbCon.GetSchema("Columns", New String() {Nothing, tableName, Nothing})
			End If
		End Get
	End Property


	ReadOnly Property Connection() As OracleConnection
		Get
			Connection = dbCon
		End Get
	End Property


	WriteOnly Property DataSource() As String
		Set(ByVal Value As String)

			lDataSource = Value
		End Set
	End Property


	WriteOnly Property Username() As String
		Set(ByVal Value As String)

			lUsername = Value
		End Set
	End Property


	WriteOnly Property Password() As String
		Set(ByVal Value As String)

			lPassword = Value
		End Set
	End Property


	''' <summary>
	''' The Catch covers dbCon still being Nothing before any Open. Writing lOpen here also means a
	''' connection that is no longer open lets the next Open rebuild it.
	''' </summary>
	ReadOnly Property isOpen() As Boolean
		Get
			Try
				If dbCon.State = ConnectionState.Open Then
					lOpen = True
				Else
					lOpen = False
				End If
			Catch exceptionObject As Exception
				lOpen = False
			End Try
			isOpen = lOpen
		End Get
	End Property

	WriteOnly Property ConnectionTimeout() As Integer
		Set(ByVal Value As Integer)

			dbConnectTimeout = Value
		End Set
	End Property

	WriteOnly Property QueryTimeout() As Integer
		Set(ByVal Value As Integer)

			dbQueryTimeout = Value
		End Set
	End Property

	''' <summary>
	''' Unlike Open and Query, this records the message and then rethrows.
	''' </summary>
	Public Sub BeginTransaction()
		Try
			dbTrans = dbCon.BeginTransaction
			lTransaction = True
		Catch eox As Exception
			lErrorMessage = eox.Message
			lTransaction = False
			Throw
		End Try
	End Sub

	Public Sub CommitTransaction()
		Try
			dbTrans.Commit()
		Catch eox As Exception
			lErrorMessage = eox.Message
			Throw
		Finally
			' The flag and the transaction are cleared even when the commit throws. The message
			' is also left in ErrorMessage.
			lTransaction = False
			If Not dbTrans Is Nothing Then
				dbTrans.Dispose()
				dbTrans = Nothing
			End If
		End Try
	End Sub

	''' <summary>
	''' Without a begun transaction the Rollback call fails and only its message is kept; the error
	''' is not rethrown and the flag is still cleared.
	''' </summary>
	Public Sub RollbackTransaction()
		Try
			dbTrans.Rollback()
		Catch eox As Exception
			lErrorMessage = eox.Message
		End Try
		If Not dbTrans Is Nothing Then
			dbTrans.Dispose()
			dbTrans = Nothing
		End If
		lTransaction = False
	End Sub

	Public Function Open() As Boolean
		Try
			' When already open, nothing is rebuilt and True is returned; LastDuration keeps the
			' value from the earlier open.
			If Not lOpen Then
				' set transaction containers
				lLastTimeDuration = 0
				Dim dateFirst As Date = Now
				Dim dateLast As TimeSpan
				' set database objects
				' User and password go through the builder, which quotes a value that holds a ';'.
				Dim csb As New OracleConnectionStringBuilder("Data Source=" & lDataSource &
											";Connection Timeout=" & dbConnectTimeout.ToString & ";")
				csb("User ID") = lUsername
				csb("Password") = lPassword
				dbCon = New OracleConnection(csb.ConnectionString)
				' open the connection
				dbCon.Open()
				' A new connection starts with no transaction, so Query does not attach one left
				' from a former connection.
				dbTrans = Nothing
				' END the TRANSACTION key container
				dateLast = Now.Subtract(dateFirst)
				' The whole span in milliseconds, so a run of 1:02:03.500 reports 3723500 ms.
				' Query and RunStoredProcedure measure the same way.
				lLastTimeDuration = CInt(dateLast.TotalMilliseconds)
			End If

		Catch eox As Exception
			lErrorMessage = "[Open] " & eox.Message
			Return False
		End Try
		lOpen = True
		Return True
	End Function

	''' <summary>
	''' Errors while closing are ignored; the Finally still clears the flag so a later Open creates
	''' a fresh connection.
	''' </summary>
	Public Sub Close()
		Try
			If Not dbCon Is Nothing Then
				dbCon.Close()
				CType(dbCon, IComponent).Dispose()
			End If
			If Not dbTrans Is Nothing Then
				dbTrans.Dispose()
			End If
			If Not dbDataset Is Nothing Then
				dbDataset.Dispose()
			End If
		Catch exceptionObject As Exception
		Finally
			lOpen = False
		End Try
	End Sub

	Public Function Query(ByVal sqlQuery As String) As Boolean
		Dim dbCmd As OracleCommand = Nothing
		Dim dbReader As OracleDataReader = Nothing
		' Connect to a server and format for fast access. That
		' is, it uses a DataReader rather than a DataAdapter to minimize
		' resource usage and overhead.
		Try
			' set transaction containers
			lLastTimeDuration = 0
			lAffectedRecords = 0
			Dim dateFirst As Date = Now
			Dim dateLast As TimeSpan
			lIsNonquery = False
			' set database objects
			dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")
			' A reader fills one table. The command carries dbTrans, so inside a transaction
			' the query runs in that transaction.
			Dim dbTable As New DataTable(gInfo.ProductNameShort & "_DataTable")
			dbCmd = New OracleCommand(sqlQuery, dbCon)
			dbCmd.CommandTimeout = dbQueryTimeout
			dbCmd.Transaction = dbTrans
			dbReader = dbCmd.ExecuteReader()
			' The count is the larger of RecordsAffected and the loaded row count, clamped at 0. A
			' SELECT returning 5 rows, with RecordsAffected -1, gives 5. A statement reporting 3
			' affected rows with no result set gives 3.
			lAffectedRecords = dbReader.RecordsAffected
			dbTable.Load(dbReader)
			If dbTable.Rows.Count > lAffectedRecords Then lAffectedRecords = dbTable.Rows.Count
			dbDataset.Tables.Add(dbTable)
			If lAffectedRecords < 0 Then lAffectedRecords = 0
			' END the TRANSACTION key container
			dateLast = Now.Subtract(dateFirst)
			lLastTimeDuration = CInt(dateLast.TotalMilliseconds)
		Catch eox As Exception
			lErrorMessage = "[Query] " & eox.Message
			Return False
		Finally
			' This also runs on failure. If the query fails before a count is set, the count is
			' the 0 set at the start.
			gLastAffectedRecordsCount = lAffectedRecords
			If Not dbReader Is Nothing Then
				dbReader.Close()
				dbReader = Nothing
			End If
			If Not dbCmd Is Nothing Then
				dbCmd.Dispose()
			End If
		End Try
		Return True
	End Function

	''' <summary>
	''' Only reports through ErrorMessage and False; the file is not touched.
	''' </summary>
	Public Function XMLoutput(ByVal XMLfile As String, bFormat As Boolean) As Boolean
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

	''' <summary>
	''' The column arrays are parallel and indexed together. colName's length decides how many
	''' parameters are added, and colDirection's length decides how many are read back afterwards.
	''' </summary>
	Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
		' Connect to a server and run a stored procedure. That
		' is, it uses a Command object.
		Dim dbCmd As OracleCommand = Nothing
		Try
			' set transaction containers
			lLastTimeDuration = 0
			lAffectedRecords = 0
			Dim dateFirst As Date = Now
			Dim dateLast As TimeSpan
			' set database objects
			dbCmd = New OracleCommand(colSPname, dbCon)
			dbCmd.CommandType = Data.CommandType.StoredProcedure
			Dim lsType As String
			' add parameters
			If colName.Length > 0 Then
				For i As Integer = 0 To (colName.Length() - 1)
					Dim dbType As OracleDbType
					lsType = colType(i)
					' "Int" is mapped by hand. Any other text must be an exact OracleDbType member
					' name for Enum.Parse, as with "Varchar2" giving OracleDbType.Varchar2;
					' otherwise the parse throws and the method returns False.
					Select Case lsType
						Case "Int"
							dbType = OracleDbType.Int32
						Case Else
							dbType = CType([Enum].Parse(GetType(OracleDbType), colType(i)), OracleDbType)
					End Select
					' The size arrives as text and is converted here; a non-numeric entry throws.
					dbCmd.Parameters.Add(colName(i), dbType, Convert.ToInt32(colSize(i)))
					' The direction text is parsed into ParameterDirection. A value is only
					' assigned below when it reads exactly "Input", so "InputOutput" parameters go
					' in without a value.
					dbCmd.Parameters(colName(i)).Direction = CType([Enum].Parse(GetType(ParameterDirection), colDirection(i)), ParameterDirection)
					If colDirection(i) = "Input" Then
						LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, dbAutoLog)
						' A type missing from these cases leaves the input parameter without a
						' value.
						Select Case colType(i)
							Case "Char"
								dbCmd.Parameters(colName(i)).Value = colValue(i)
							Case "Date"
								dbCmd.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
							Case "Decimal"
								dbCmd.Parameters(colName(i)).Value = Decimal.Parse(colValue(i))
							Case "Double"
								dbCmd.Parameters(colName(i)).Value = Double.Parse(colValue(i))
							Case "Int"
								dbCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
							Case "Numeric"
								dbCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
							Case "VarChar", "Varchar2"
								dbCmd.Parameters(colName(i)).Value = colValue(i)
						End Select
					End If
				Next
			End If
			' execute stored procedure
			lIsNonquery = True
			' The ExecuteNonQuery result is stored as-is; unlike Query, it is not clamped at 0.
			lAffectedRecords = dbCmd.ExecuteNonQuery()
			' END the TRANSACTION key container
			dateLast = Now.Subtract(dateFirst)
			lLastTimeDuration = CInt(dateLast.TotalMilliseconds)
			' read parameters
			For i As Integer = 0 To (colDirection.Length - 1)
				If colDirection(i) = "Output" Then
					LogMessage("output parameter " & colName(i) & "=" & dbCmd.Parameters(colName(i)).Value.ToString(), LogMessageEnum.eNormal, dbAutoLog)
					SetUserVar(colVariable(i), dbCmd.Parameters(colName(i)).Value.ToString())
				End If
			Next
		Catch eox As Exception
			lErrorMessage = "[RunStoredProcedure] " & eox.Message
			Return False
		Finally
			gLastAffectedRecordsCount = lAffectedRecords
			If Not dbCmd Is Nothing Then
				dbCmd.Dispose()
			End If
		End Try
		Return True
	End Function

	''' <summary>
	''' Server info messages reach the log only while gDatabaseShowInfoMessage is set.
	''' </summary>
	Private Sub dbCon_InfoMessage(sender As Object, eventArgs As OracleInfoMessageEventArgs) Handles dbCon.InfoMessage
		If gDatabaseShowInfoMessage Then LogMessage(eventArgs.Message, LogMessageEnum.eNormal, dbAutoLog)
	End Sub

End Class
