' Wraps one ODBC connection so the program can open a DSN, run SQL text and stored procedures, and
' read the results. Callers set DataSource, Username, Password, Database and the timeouts before
' Open. Query and RunStoredProcedure then use that shared connection and attach any transaction
' begun with BeginTransaction. Each of them records the elapsed milliseconds and an
' affected-record count, and copies the count to gLastAffectedRecordsCount. Most failures come
' back as False with the text in ErrorMessage, but BeginTransaction and CommitTransaction rethrow.
' The two CheckCreate functions read the Columns schema and, when the expected table or columns
' are absent, drop and recreate the table through Query.
Option Strict On
Imports System.Data.Odbc

''' <summary>
''' The attribute keeps this class out of COM type exposure even if the assembly itself is
''' COM-visible.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class DatabaseODBC
    'ver 28.08.2025
	'=========================================================================
	' Module      : databaseODBC.cls
	' Description : Database Access Object using ODBC Data Provider
	'
	'=========================================================================
	' REVISION HISTORY
    ' 28-Aug-2025 push code info message to obteRel log (system logging)
    ' 11-Jul-2025           Add connection timeout
    ' 18-Apr-2025           Add differentiating logging by different types of error (eNormal, eWarning, eError)
    ' 25-Feb-2025 (v2.0.6d) change database parameter type to %userVar(...)%
    ' 03-Jan-2025           reference to gLastAfectedRecordsCount variable when query is executed
    ' 22-Jul-2023 (v2.0.4d) add variable size when calling defined procedure
	' 20-Jan-2023 (v2.0.0d) add Begin, Commit and RollbackTransaction
	' 14-Oct-2022 (v1.9.9d) add CheckCreatePartnerTable
	' 14-Jun-2022 (v1.9.8d) add lastTimeDuration
	' 17-Feb-2020 (v1.9.1d) add Database parameter in Open
	' 12-Apr-2017 (v1.8.2d) add RunStoredProcedure
	' 06-Aug-2015           bugfix showInfoMessage
	'						add isNonQuery property
	' 11-Jul-2014 (v1.7d.39) add SchemaTables and SchemaColumns property
	'=========================================================================

	'local variable(s) to hold property value(s)
    Private WithEvents dbCon As OdbcConnection 'database connection
    ''' <summary>
    ''' Holds the active transaction or Nothing; each command copies it into Transaction, so SQL
    ''' runs inside the transaction while it is set. Open, CommitTransaction and RollbackTransaction
    ''' set it back to Nothing.
    ''' </summary>
    Private dbTrans As OdbcTransaction
	''' <summary>
	''' Holds the result of the last Query and is replaced on every call; ReadDataset exposes it and
	''' Close disposes it.
	''' </summary>
	Private dbDataset As DataSet
    ''' <summary>
    ''' Seconds; Open copies it into the new connection, so a change made while connected only
    ''' applies at the next Open.
    ''' </summary>
    Private dbConnectTimeout As Integer = 30
	''' <summary>
	''' Seconds; it is read on each call, so a change applies from the next Query or
	''' RunStoredProcedure.
	''' </summary>
	Private dbQueryTimeout As Integer = 300
	''' <summary>
	''' Open sets this only after a successful connect and skips reconnecting while it is True;
	''' Close clears it and isOpen refreshes it from the real state.
	''' </summary>
	Private lOpen As Boolean = False		'flag whether database is open (connected) or closed
	''' <summary>
	''' These four values are read only by Open, so they must be set before it; later changes take
	''' effect after Close and a new Open.
	''' </summary>
	Private lDataSource As String = ""
	Private lUsername As String = ""
	Private lPassword As String = ""
	Private lDatabase As String = ""
	Private lErrorMessage As String = "" 'error message
	Private lAffectedRecords As Integer = 0 'number of affected records
	''' <summary>
	''' Query sets it False at its start; RunStoredProcedure sets it True only just before
	''' executing, so a failure while building parameters leaves the earlier value.
	''' </summary>
	Private lIsNonquery As Boolean 'is query coming from execute nonquery command (true) or execute reader (false)
	''' <summary>
	''' Zeroed when each call starts, so a call that fails before finishing leaves 0.
	''' </summary>
	Private lLastTimeDuration As Integer
	Private lTransaction As Boolean = False 'flag whether a transaction it's been started or not

	Public ReadOnly Property LastDuration() As Integer
		Get
			LastDuration = lLastTimeDuration
		End Get
	End Property

	Public ReadOnly Property isNonQuery() As Boolean
		Get
			isNonQuery = lIsNonquery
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

	Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' Uses dbCon directly, so the connection must already be open.
            SchemaTables = dbCon.GetSchema(OdbcMetaDataCollectionNames.Tables)
        End Get
	End Property

	Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            ' An empty name returns the column rows of every table the driver reports.
            If tableName = "" Then
                SchemaColumns = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns)
            Else
                ' ODBC Columns restrictions are ordered catalog, schema, table, column; only the
                ' table position is filled.
                SchemaColumns = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
	End Property

	Public ReadOnly Property Connection() As OdbcConnection
        Get
            Connection = dbCon
        End Get
	End Property

	Public WriteOnly Property DataSource() As String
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

	Public WriteOnly Property Database() As String
		Set(ByVal Value As String)
			lDatabase = Value
		End Set
	End Property

    Public ReadOnly Property isOpen() As Boolean
        Get
            Try
                ' Reading the live State instead of the flag means a dropped connection reports
                ' False. It also resets lOpen, so the next Open reconnects.
                If dbCon.State = ConnectionState.Open Then
                    lOpen = True
                Else
                    lOpen = False
                End If
            Catch ex As Exception
                ' Reached when dbCon is still Nothing before the first Open, because reading State
                ' then throws.
                lOpen = False
            End Try
            isOpen = lOpen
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

	Public Sub BeginTransaction()
		Try
            ' Needs an open connection; on failure the message is kept and the exception still
            ' goes to the caller.
            dbTrans = dbCon.BeginTransaction()
			lTransaction = True

		Catch ex As Exception
			lErrorMessage = ex.Message
			lTransaction = False
			Throw
		End Try
	End Sub

	Public Sub CommitTransaction()
		Try
			' lTransaction and dbTrans are cleared even when Commit throws; the error is kept in
			' ErrorMessage and reaches the caller.
			dbTrans.Commit()
		Catch ex As Exception
			lErrorMessage = ex.Message
			Throw
		Finally
			lTransaction = False
			dbTrans = Nothing
        End Try
	End Sub

	Public Sub RollbackTransaction()
		Try
			' Unlike CommitTransaction, a failure here is only recorded in ErrorMessage. The state
			' is cleared either way, so later commands run without a transaction.
			dbTrans.Rollback()
		Catch ex As Exception
			lErrorMessage = ex.Message
        End Try
        lTransaction = False
        dbTrans = Nothing
    End Sub

    Public Function Open() As Boolean
        Dim sStart As Date
        Dim sFinish As Date
        Dim sDuration As TimeSpan
        Try
            ' When already open, nothing is done and True is returned; LastDuration keeps its
            ' previous value.
            If lOpen = False Then
                lLastTimeDuration = 0
                sStart = DateAndTime.Now
                ' Only the DSN is required; empty username, password or database are left out of
                ' the connection string so the DSN's own settings apply.
                ' User and password go through the builder, which braces a value that holds a ';'.
                Dim csb As New OdbcConnectionStringBuilder("DSN=" & lDataSource & ";")
                If lUsername <> "" Then csb("UID") = lUsername
                If lPassword <> "" Then csb("PWD") = lPassword
                ' DATABASE is appended as raw text after the builder output; for example, database
                ' Main makes the string end in ";DATABASE=Main;".
                Dim connStr As String = (csb.ConnectionString & ";")
                If lDatabase <> "" Then connStr = (connStr & "DATABASE=" & lDatabase & ";")
                dbCon = New OdbcConnection(connStr)
                ' Must be set before dbCon.Open to govern this connect attempt.
                dbCon.ConnectionTimeout = dbConnectTimeout
                dbCon.Open()
                ' Drops any transaction object from an earlier connection so new commands are not
                ' bound to it.
                dbTrans = Nothing
                sFinish = DateAndTime.Now
                sDuration = sFinish.Subtract(sStart)
                ' Elapsed time in milliseconds, e.g. 1 min 2 s 500 ms gives 62500.
                lLastTimeDuration = CInt(sDuration.TotalMilliseconds) 'ms
            Else
            End If
        Catch ex As Exception
            ' lOpen stays unchanged on failure, so the next Open tries again.
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try
        lOpen = True
        Return True
    End Function

	''' <summary>
	''' The connection is closed first, then the transaction and dataset are disposed. An exception
	''' skips the remaining disposals and is swallowed, but the Finally still marks the object
	''' closed.
	''' </summary>
	Public Sub Close()
		Try
            If Not dbCon Is Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If Not dbTrans Is Nothing Then
                dbTrans.Dispose()
            End If
            If Not dbDataset Is Nothing Then
                dbDataset.Dispose()
            End If
		Catch ex As Exception
		Finally
			lOpen = False
		End Try
	End Sub

    ''' <summary>
    ''' Runs any statement through ExecuteReader, so both row-returning and action SQL fill a fresh
    ''' DataSet for ReadDataset.
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Dim dbCmd As OdbcCommand = Nothing
        Dim dbReader As OdbcDataReader = Nothing
        Dim sStart As Date
        Dim sFinish As Date
        Dim sDuration As TimeSpan
        Try
            lLastTimeDuration = 0
            lAffectedRecords = 0
            sStart = DateAndTime.Now
            lIsNonquery = False
            ' Fill the DataSet.
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")
            ' With a transaction active, the command must carry it, so Transaction is set;
            ' it is Nothing when no transaction exists.
            Dim dbDatatable As New DataTable(gInfo.ProductNameShort & "_DataTable")
            dbCmd = New OdbcCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout
            ' Assigning Nothing here is harmless; without a transaction the command runs in
            ' autocommit.
            dbCmd.Transaction = dbTrans
            dbReader = dbCmd.ExecuteReader()
            ' Read before Load; per ADO.NET a SELECT reports -1 here.
            lAffectedRecords = dbReader.RecordsAffected
            dbDatatable.Load(dbReader)
            ' Example: a SELECT returning 12 rows gives -1 then 12; an UPDATE touching 5 rows
            ' gives 5 with 0 loaded rows and keeps 5.
            If dbDatatable.Rows.Count > lAffectedRecords Then lAffectedRecords = dbDatatable.Rows.Count
            dbDataset.Tables.Add(dbDatatable)
            ' Clamps the -1 left by statements that report neither rows nor changes, such as DDL,
            ' to 0.
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            sFinish = DateAndTime.Now
            sDuration = sFinish.Subtract(sStart)
            lLastTimeDuration = CInt(sDuration.TotalMilliseconds) 'ms
        Catch ex As Exception
            ' If the failure comes after the DataSet is created, ReadDataset holds that new,
            ' possibly empty DataSet.
            lErrorMessage = "[Query] " & ex.Message
            Return False
        Finally
            ' Runs even on failure, publishing whatever count was reached; it is 0 if
            ' ExecuteReader failed.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dbReader Is Nothing Then
                dbReader.Close()
                dbReader = Nothing
            End If
            If Not dbCmd Is Nothing Then dbCmd.Dispose()
        End Try
        Return True
    End Function

	''' <summary>
	''' Always returns False with the reason in ErrorMessage; the arguments are ignored.
	''' </summary>
	Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean
		lErrorMessage = "XMLoutput function not supported by driver!"
		Return False
	End Function

	''' <summary>
	''' Nothing until the first Query; a caller may also replace it.
	''' </summary>
	Public Property ReadDataset() As DataSet
		Get
			ReadDataset = dbDataset
		End Get
		Set(ByVal Value As DataSet)
			dbDataset = Value
		End Set
    End Property

    ''' <summary>
    ''' Takes parallel arrays indexed by parameter position. colName's length drives the input loop
    ''' and colDirection's length the output loop, so the arrays must line up. colType and
    ''' colDirection must be member names of OdbcType and ParameterDirection, and colSize must be an
    ''' integer string.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean

        Dim dbCmd As OdbcCommand = Nothing
        Try
            Dim sStart As Date
            Dim sFinish As Date
            Dim sDuration As TimeSpan
            lLastTimeDuration = 0
            lAffectedRecords = 0
            sStart = DateAndTime.Now

            dbCmd = New OdbcCommand(colSPname, dbCon)
            dbCmd.CommandType = Data.CommandType.StoredProcedure 'stored procedure on server
            dbCmd.CommandTimeout = dbQueryTimeout
            dbCmd.Transaction = dbTrans

            If colName.Length > 0 Then
                For i As Integer = 0 To colName.Length - 1
                    ' Enum.Parse is case-sensitive here, so a name like "varchar" throws and the
                    ' call returns False.
                    Dim oleParam As OdbcType = DirectCast([Enum].Parse(GetType(OdbcType), colType(i)), OdbcType)
                    dbCmd.Parameters.Add(colName(i), oleParam, Convert.ToInt32(colSize(i))) 'Name, Type, Size of parameter
                    dbCmd.Parameters(colName(i)).Direction = DirectCast([Enum].Parse(GetType(ParameterDirection), colDirection(i)), ParameterDirection)
                    ' Only the exact text "Input" gets a value. InputOutput parameters get none
                    ' and are not read back, since the later loop checks only "Output".
                    If colDirection(i) = "Input" Then
                        LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, dbAutoLog)
                        ' Dates and numbers are parsed with the current culture. A type not
                        ' listed, such as Bit, is added without a value.
                        Select Case colType(i)
                            Case "Char" : dbCmd.Parameters(colName(i)).Value = colValue(i)
                            Case "Date" : dbCmd.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
                            Case "Decimal" : dbCmd.Parameters(colName(i)).Value = [Decimal].Parse(colValue(i))
                            Case "Double" : dbCmd.Parameters(colName(i)).Value = [Double].Parse(colValue(i))
                            Case "Int" : dbCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "Numeric" : dbCmd.Parameters(colName(i)).Value = Convert.ToDecimal(colValue(i))
                            Case "VarChar" : dbCmd.Parameters(colName(i)).Value = colValue(i)
                            Case Else
                        End Select
                    End If
                Next
            End If
            'excecute command

            lIsNonquery = True
            ' The count is stored as the driver returns it, without Query's clamp to zero.
            lAffectedRecords = dbCmd.ExecuteNonQuery()
            sFinish = DateAndTime.Now
            sDuration = sFinish.Subtract(sStart)
            lLastTimeDuration = CInt(sDuration.TotalMilliseconds) 'ms
            For i As Integer = 0 To colDirection.Length - 1
                If colDirection(i) = "Output" Then
                    LogMessage("output parameter " & colName(i) & "=" & dbCmd.Parameters(colName(i)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)
                    ' A DBNull output is stored as an empty string; colVariable(i) names the user
                    ' variable that receives the value.
                    SetUserVar(colVariable(i), CStr(If(IsDBNull(dbCmd.Parameters(colName(i)).Value), "", dbCmd.Parameters(colName(i)).Value)))
                End If
            Next

        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False

        Finally
            ' Publishes the count even when the call failed; it is 0 if execution was not reached.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dbCmd Is Nothing Then dbCmd.Dispose()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the table already has both required columns. If the table is missing it is
    ''' created; if it exists but lacks a column it is dropped and recreated, and its rows are lost.
    ''' Any failure is logged and returns False.
    ''' </summary>
    Public Function CheckCreatePartnerTable(ByVal strTable As String) As Boolean
        Try
            Dim rw As DataRow
            Dim fExists As Boolean = False
            Dim fTable As Boolean = False
            Dim vCols() As String
            ' Yields STRSERVER and STRINSTANCE; they are compared to column names after both sides
            ' are upper-cased, so case does not matter.
            vCols = "STRSERVER_STRINSTANCE".Split("_"c)
            ' Loads column metadata for every table once; per the comment below, index 2 is the
            ' table name and index 3 the column name.
            Dim dt As DataTable = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns)
            'Columns: cat, schema, table, column, ordinal_position, column_default, is_nullable, data_type, character_maximum_length...
            For Each rw In dt.Rows
                If rw(2).ToString = strTable Then
                    fExists = True
                    Exit For
                End If
            Next
            ' fTable remembers whether the table exists, because fExists is reused for the column
            ' check.
            fTable = fExists
            If fExists = True Then
                'Check that columns exist
                For Each c As String In vCols
                    fExists = False
                    For Each rw In dt.Rows
                        If rw(2).ToString = strTable Then
                            If rw(3).ToString.ToUpper = c.ToUpper Then
                                fExists = True
                                Exit For
                            End If
                        End If
                    Next
                    ' Stops at the first missing column, leaving fExists False to trigger the
                    ' rebuild.
                    If fExists = False Then Exit For
                Next
            End If
            If fExists = False Then
                ' OrElse runs DROP only when the table existed; a failed DROP returns False
                ' without attempting the create.
                If Not fTable OrElse Query("DROP TABLE " & strTable) Then
                    If Query("CREATE TABLE " & strTable & " ([strServer] VarChar(50), [strInstance] VarChar(2))") Then
                        LogMessage(">>> Created Pairing Partner table [" & strTable & "]", LogMessageEnum.eNormal, True)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return True
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in CheckCreatePartnerTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same check-and-rebuild flow as CheckCreatePartnerTable, for a table keyed on strHash with
    ''' three required columns. Here strInstance is 50 characters wide, not 2.
    ''' </summary>
    Public Function CheckCreateHashingTable(ByVal strTable As String) As Boolean
        Try
            Dim rw As DataRow
            Dim fExists As Boolean = False
            Dim fTable As Boolean = False
            Dim vCols() As String
            vCols = "STRHASH_STRSERVER_STRINSTANCE".Split("_"c)
            Dim dt As DataTable = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns)
            'Columns: cat, schema, table, column, ordinal_position, column_default, is_nullable, data_type, character_maximum_length...
            'If the table exists check that strhash exists
            For Each rw In dt.Rows
                If rw(2).ToString = strTable Then
                    fExists = True
                    Exit For
                End If
            Next
            fTable = fExists
            If fExists = True Then
                'Check that columns exist
                For Each c As String In vCols
                    fExists = False
                    For Each rw In dt.Rows
                        If rw(2).ToString = strTable Then
                            If rw(3).ToString.ToUpper = c.ToUpper Then
                                fExists = True
                                Exit For
                            End If
                        End If
                    Next
                    If fExists = False Then Exit For
                Next
            End If
            If fExists = False Then
                If Not fTable OrElse Query("DROP TABLE " & strTable) Then
                    ' The primary key makes strHash required and unique in the recreated table.
                    If Query("CREATE TABLE " & strTable & " ([strHash] varchar(50) not null, [strServer] varchar(50), [strInstance] varchar(50), primary key (strHash))") Then
                        LogMessage(">>> Created Pairing Hashing table [" & strTable & "]", LogMessageEnum.eNormal, True)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckCreateHashingTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' WithEvents attaches this handler to each connection Open assigns to dbCon. Driver info
    ''' messages are logged only while gDatabaseShowInfoMessage is set.
    ''' </summary>
    Private Sub dbCon_InfoMessage(sender As Object, e As OdbcInfoMessageEventArgs) Handles dbCon.InfoMessage
        If gDatabaseShowInfoMessage Then
            LogMessage(e.Message, LogMessageEnum.eNormal, dbAutoLog)
        End If
    End Sub

End Class
