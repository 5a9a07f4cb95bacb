Option Strict On

Imports System.Data.OleDb
Imports quavinor.modCommonAll
Imports quavinor.modCommonDaemons
Imports quavinor.modDatabaseObjects

''' <summary>
''' Wraps one OLE DB connection and at most one open transaction. Open must succeed before Query,
''' RunStoredProcedure, BeginTransaction or the schema properties are used, since each goes through
''' dbCon. The outcome of the last call is kept in the l-prefixed fields and in dbDataset.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseOLEDB

    ' *********************************************************************************************
    '   local
    ' *********************************************************************************************
    Private WithEvents dbCon As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Set by BeginTransaction and cleared by CommitTransaction or RollbackTransaction. While it is
    ''' set, Query and RunStoredProcedure attach it to every command they build, so their statements
    ''' run inside that transaction.
    ''' </summary>
    Private dbTrans As System.Data.OleDb.OleDbTransaction
    ''' <summary>
    ''' Holds the result of the most recent Query, which replaces it with a new DataSet containing
    ''' one table. ReadDataset exposes it, and Close disposes it.
    ''' </summary>
    Private dbDataset As DataSet
    ''' <summary>
    ''' Applied as CommandTimeout, in seconds, to each command built by Query and
    ''' RunStoredProcedure. It is changed only through QueryTimeout.
    ''' </summary>
    Private dbQueryTimeout As Integer = 300
    ''' <summary>
    ''' Cached open flag. Open skips reconnecting while it is True, Close clears it, and isOpen
    ''' rewrites it from the live connection state.
    ''' </summary>
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    ''' <summary>
    ''' Elapsed milliseconds of the last Open, Query or RunStoredProcedure. Each of them resets it
    ''' to 0 before starting.
    ''' </summary>
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False
    '

    ' *********************************************************************************************
    '   properties
    ' *********************************************************************************************
    Public ReadOnly Property LastDuration() As Integer
        Get
            Return lLastTimeDuration
        End Get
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
            ' The restriction array runs catalog, schema, table name, table type. Only the fourth
            ' entry is filled, so every object of type TABLE is returned whatever its catalog,
            ' schema or name.
            Return dbCon.GetSchema(System.Data.OleDb.OleDbMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, "TABLE"})
        End Get
    End Property

    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            ' An empty name returns the columns of all tables. Otherwise the third restriction,
            ' the table name, narrows the result to that one table.
            If tableName = "" Then
                Return dbCon.GetSchema(System.Data.OleDb.OleDbMetaDataCollectionNames.Columns)
            Else
                Return dbCon.GetSchema(System.Data.OleDb.OleDbMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    Public ReadOnly Property Connection() As System.Data.OleDb.OleDbConnection
        Get
            Return dbCon
        End Get
    End Property

    Public WriteOnly Property DataSource() As String
        Set(ByVal value As String)
            ' Every "}={" in the given connection string is replaced by a single space before it
            ' is stored for the next Open.
            lDataSource = Replace(value, "}={", " ")
        End Set
    End Property

    ReadOnly Property isOpen() As Boolean
        Get
            ' Before the first Open, dbCon is Nothing and reading State throws. The Catch turns
            ' that into a closed result instead of an error.
            Try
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

    WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal value As Integer)
        End Set
    End Property

    WriteOnly Property QueryTimeout() As Integer
        Set(ByVal value As Integer)
            dbQueryTimeout = value
        End Set
    End Property

    ' *********************************************************************************************
    '   subs/functions
    ' *********************************************************************************************
    Public Sub BeginTransaction()
        Try
            ' This fails if the connection is not open. The message is kept in lErrorMessage and
            ' the exception still reaches the caller.
            dbTrans = dbCon.BeginTransaction()
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
            Throw
        End Try
    End Sub

    Public Sub CommitTransaction()
        ' Without a prior BeginTransaction, dbTrans is Nothing and Commit throws. The Finally
        ' clears the transaction state on success and on failure alike.
        Try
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
            ' Unlike CommitTransaction, a failure here is only recorded in lErrorMessage and is
            ' not rethrown. The transaction state is cleared either way.
            dbTrans.Rollback()
        Catch ex As Exception
            lErrorMessage = ex.Message
        Finally
            lTransaction = False
            dbTrans = Nothing
        End Try
    End Sub

    Public Function Open() As Boolean
        Dim dStartTime As Date
        Dim tDuration As TimeSpan
        Try
            ' While lOpen is True, a second Open returns True without reconnecting. Once Close or
            ' isOpen has cleared the flag, a fresh connection is built from lDataSource.
            If Not lOpen Then
                'start timer
                lLastTimeDuration = 0
                dStartTime = Now
                '-----------<connect>-----------------------------
                dbCon = New System.Data.OleDb.OleDbConnection(lDataSource)
                dbCon.Open()
                dbTrans = Nothing
                '-----------</connect>-----------------------------
                'stop timer
                tDuration = Now.Subtract(dStartTime)
                ' Example: a connect taking 1.25 seconds stores 1250.
                lLastTimeDuration = CInt(tDuration.TotalMilliseconds)
            End If
        Catch ex As Exception
            ' On failure the method returns False with the message prefixed "[Open] ", and lOpen
            ' stays as it was.
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try
        lOpen = True
        Return True
    End Function

    Public Sub Close()
        Try
            ' Disposes the connection, any pending transaction and the last DataSet. Errors during
            ' cleanup are swallowed, and the Finally always marks the wrapper closed.
            If dbCon IsNot Nothing Then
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
            lOpen = False
        End Try
    End Sub

    Public Function Query(ByVal sqlQuery As String) As Boolean
        Dim dStartTime As Date
        Dim tDuration As TimeSpan

        Dim dbCommand As System.Data.OleDb.OleDbCommand = Nothing
        Dim dbReader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            lLastTimeDuration = 0
            lAffectedRecords = 0
            'start timer
            dStartTime = Now
            lIsNonquery = False
            'create new empty dataset
            dbDataset = New System.Data.DataSet(gInfo.ProductNameShort & "_DataSet")
            'create new data adapter
            Dim dbTable As New System.Data.DataTable(gInfo.ProductNameShort & "_DataTable")
            dbCommand = New System.Data.OleDb.OleDbCommand(sqlQuery, dbCon)
            dbCommand.CommandTimeout = dbQueryTimeout
            ' Attaches the current transaction. When dbTrans is Nothing, the command runs outside
            ' any transaction.
            dbCommand.Transaction = dbTrans
            dbReader = dbCommand.ExecuteReader()
            ' Providers report -1 here for a plain SELECT, so the row count loaded next takes over
            ' whenever it is larger.
            lAffectedRecords = dbReader.RecordsAffected
            dbTable.Load(dbReader)
            ' Example: a SELECT returning 12 rows reports -1, so the count becomes 12. An UPDATE
            ' touching 5 rows loads no rows and keeps 5.
            If dbTable.Rows.Count > lAffectedRecords Then lAffectedRecords = dbTable.Rows.Count
            'add table to dataset
            dbDataset.Tables.Add(dbTable)
            If lAffectedRecords < 0 Then lAffectedRecords = 0

            'stop timer
            tDuration = Now.Subtract(dStartTime)
            lLastTimeDuration = CInt(tDuration.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        Finally
            ' The global count is published in the Finally, so it is updated even when the query
            ' fails. In that case it holds whatever value was reached before the error.
            gLastAffectedRecordsCount = lAffectedRecords
            If dbReader IsNot Nothing Then
                dbReader.Close()
                dbReader = Nothing
            End If
            If dbCommand IsNot Nothing Then dbCommand.Dispose()
        End Try
        Return True
    End Function

    Public Function XMLoutput(XMLfile As String, bFormat As Boolean) As Boolean
        ' For this driver the method always fails: it sets the message and returns False without
        ' touching XMLfile.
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

    ''' <summary>
    ''' Parameters arrive as parallel arrays sharing one index. colType, colSize and colDirection
    ''' need as many entries as colName, and colValue and colVariable must reach every index that is
    ''' an input or an output.
    ''' </summary>
    Public Function RunStoredProcedure(colSPname As String,
                                       colName() As String, colType() As String, colSize() As String, colValue() As String,
                                       colDirection() As String, colVariable() As String) As Boolean
        Dim i As Integer
        Dim intDataType As System.Data.OleDb.OleDbType
        Dim dStartTime As Date
        Dim tDuration As TimeSpan
        Dim dbCommandSP As System.Data.OleDb.OleDbCommand = Nothing
        Try
            lLastTimeDuration = 0
            lAffectedRecords = 0
            'start timer
            dStartTime = Now
            dbCommandSP = New System.Data.OleDb.OleDbCommand(colSPname, dbCon)
            dbCommandSP.CommandType = Data.CommandType.StoredProcedure
            dbCommandSP.CommandTimeout = dbQueryTimeout
            dbCommandSP.Transaction = dbTrans
            'add parameters if any
            If colName.Length > 0 Then
                For i = 0 To colName.Length - 1
                    ' "Int" is mapped by hand to OleDbType.Integer. Any other type text must be an
                    ' exact OleDbType member name, or Enum.Parse throws and the call returns
                    ' False.
                    Select Case colType(i)
                        Case "Int"
                            intDataType = System.Data.OleDb.OleDbType.Integer
                        Case Else
                            intDataType = DirectCast([Enum].Parse(GetType(System.Data.OleDb.OleDbType), colType(i)), System.Data.OleDb.OleDbType)
                    End Select
                    dbCommandSP.Parameters.Add(colName(i), intDataType, Convert.ToInt32(colSize(i)))
                    ' Direction text must name a ParameterDirection member, such as "Input" or
                    ' "Output".
                    dbCommandSP.Parameters(colName(i)).Direction = DirectCast([Enum].Parse(GetType(ParameterDirection), colDirection(i)), ParameterDirection)
                    ' Values are assigned only when the direction is exactly "Input", and the type
                    ' text picks the conversion. For example, "Date" runs Convert.ToDateTime on
                    ' the value text.
                    If colDirection(i) = "Input" Then
                        LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, dbAutoLog)
                        Select Case colType(i)
                            Case "Char" : dbCommandSP.Parameters(colName(i)).Value = colValue(i)
                            Case "Date" : dbCommandSP.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
                            Case "Decimal" : dbCommandSP.Parameters(colName(i)).Value = Decimal.Parse(colValue(i))
                            Case "Double" : dbCommandSP.Parameters(colName(i)).Value = Double.Parse(colValue(i))
                            Case "Int" : dbCommandSP.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "Numeric" : dbCommandSP.Parameters(colName(i)).Value = Convert.ToDecimal(colValue(i))
                            Case "VarChar" : dbCommandSP.Parameters(colName(i)).Value = colValue(i)
                        End Select
                    End If
                Next
            End If
            lIsNonquery = True
            ' Marks the last call as a non-query. The affected count comes straight from
            ' ExecuteNonQuery.
            lAffectedRecords = dbCommandSP.ExecuteNonQuery()
            'stop timer
            tDuration = Now.Subtract(dStartTime)
            lLastTimeDuration = CInt(tDuration.TotalMilliseconds)
            'write output parameters in user variables if any
            For i = 0 To colDirection.Length - 1
                If colDirection(i) = "Output" Then
                    LogMessage("output parameter " & colName(i) & "=" & dbCommandSP.Parameters(colName(i)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)
                    SetUserVar(colVariable(i), CStr(If(IsDBNull(dbCommandSP.Parameters(colName(i)).Value), "", dbCommandSP.Parameters(colName(i)).Value)))
                End If
            Next
        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        Finally
            ' As in Query, the global count is updated on success and failure alike, and the
            ' command is always disposed.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dbCommandSP Is Nothing Then dbCommandSP.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Provider informational messages reach the log only while gDatabaseShowInfoMessage is set.
    ''' </summary>
    Private Sub dbCon_InfoMessage(sender As Object, e As OleDbInfoMessageEventArgs) Handles dbCon.InfoMessage
        'show info message
        If gDatabaseShowInfoMessage Then LogMessage(e.Message, LogMessageEnum.eNormal, dbAutoLog)
    End Sub

End Class
