' Wraps one Oracle connection opened through the OLE DB msdaora provider, and keeps the
' connection, an optional transaction and the last result set as state shared by all its methods.
' Callers set DataSource, Username, Password and the timeouts before Open, which builds the
' connection string and times the connect. Query and RunStoredProcedure then run on that
' connection and attach the current transaction if BeginTransaction was called. They record the
' elapsed milliseconds and an affected-row count, and copy the count to a global. Most failures
' come back as False with the text in ErrorMessage, but BeginTransaction and CommitTransaction
' rethrow. Close disposes the connection, transaction and dataset and clears the open flag.
Imports quavinor.modCommonAll
Imports quavinor.modCommonDaemons

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class DatabaseORACLEmicrosoft

    ' variables
    Private WithEvents dbCon As OleDb.OleDbConnection
    ''' <summary>
    ''' Stays Nothing outside a transaction; every command gets this value, so Nothing means the
    ''' command runs without a transaction.
    ''' </summary>
    Private dbTrans As OleDb.OleDbTransaction
    ''' <summary>
    ''' Replaced by each Query call with a new dataset holding a single table, and returned by
    ''' ReadDataset.
    ''' </summary>
    Private dbDataset As DataSet
    ''' <summary>
    ''' Both timeouts are in seconds. The connect value goes into the connection string at Open, and
    ''' the query value onto each command.
    ''' </summary>
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    ''' <summary>
    ''' Open trusts this cached flag and returns early without checking the connection. Only isOpen,
    ''' Open and Close change it.
    ''' </summary>
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    ''' <summary>
    ''' Query sets this to False and RunStoredProcedure sets it to True, so it tells which kind of
    ''' call produced the current counts.
    ''' </summary>
    Private lIsNonquery As Boolean
    Private lLastTimeDuration As Integer
    ''' <summary>
    ''' Set by BeginTransaction and cleared by CommitTransaction and RollbackTransaction.
    ''' </summary>
    Private lTransaction As Boolean = False

    ' get last time duration value from last query in ms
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

    ' get affected records value
    Public ReadOnly Property AffectedRecords() As Integer
        Get
            Return lAffectedRecords
        End Get
    End Property

    ' return error message
    Public Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
        Set(ByVal value As String)
            lErrorMessage = value
        End Set
    End Property

    ' get table schema
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' get information about user tables
            Dim customizeRestrictions(3) As String
            ' restrict table to get only base tables (no system or views)
            customizeRestrictions(3) = "TABLE"
            ' The OLE DB Tables restrictions are catalog, schema, table name and table type, so
            ' index 3 filters on type. Entries left Nothing do not restrict. The connection must
            ' already be open.
            Return dbCon.GetSchema(OleDb.OleDbMetaDataCollectionNames.Tables, customizeRestrictions)
        End Get
    End Property

    ' get table columns schema
    ' [in] tablename to consider
    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            ' get all tables columns
            If tableName = "" Then
                Return dbCon.GetSchema(OleDb.OleDbMetaDataCollectionNames.Columns)
            End If

            ' get information about user columns
            Dim customizeRestrictions(3) As String
            ' restrict table to get only the wanted one
            customizeRestrictions(2) = tableName
            ' Index 2 of the Columns restrictions is the table name, so only columns of a table
            ' with exactly this name are returned.
            Return dbCon.GetSchema(OleDb.OleDbMetaDataCollectionNames.Columns, customizeRestrictions)
        End Get
    End Property

    ' get current connection pointer
    Public ReadOnly Property Connection() As OleDb.OleDbConnection
        Get
            Return dbCon
        End Get
    End Property

    ' set data source string
    Public WriteOnly Property DataSource() As String
        Set(ByVal value As String)
            lDataSource = value
        End Set
    End Property

    ' set username string
    Public WriteOnly Property Username() As String
        Set(ByVal value As String)
            lUsername = value
        End Set
    End Property

    ' set password string
    Public WriteOnly Property Password() As String
        Set(ByVal value As String)
            lPassword = value
        End Set
    End Property

    ' check status of a connection
    Public ReadOnly Property isOpen() As Boolean
        Get
            Try
                ' Reading State throws while dbCon is still Nothing, before the first Open. The
                ' catch turns that into False, and the result also refreshes the cached lOpen.
                If dbCon.State = ConnectionState.Open Then lOpen = True Else lOpen = False
            Catch ex As Exception
                lOpen = False
            End Try
            Return lOpen
        End Get
    End Property

    ' set connection timeout
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal value As Integer)
            dbConnectTimeout = value
        End Set
    End Property

    ' set querytimeout timeout
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal value As Integer)
            dbQueryTimeout = value
        End Set
    End Property

    Public Sub BeginTransaction()
        Try
            ' Needs an open connection. On failure dbTrans keeps its earlier value and the caller
            ' gets the exception.
            dbTrans = dbCon.BeginTransaction
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message

            ' set error values
            lTransaction = False

            Throw
        End Try
    End Sub

    Public Sub CommitTransaction()
        Try
            ' Throws if no transaction was begun, because dbTrans is then Nothing. The Finally
            ' clears the state either way, so a failed commit cannot be retried here.
            dbTrans.Commit()
        Catch ex As Exception
            lErrorMessage = ex.Message
            Throw
        Finally
            ' reset transaction flag
            lTransaction = False
            dbTrans = Nothing
        End Try
    End Sub

    Public Sub RollbackTransaction()
        Try
            ' Unlike a commit, a failed rollback is only recorded in lErrorMessage and never
            ' reaches the caller. The state is cleared in every case.
            dbTrans.Rollback()
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try

        ' reset transaction flag
        lTransaction = False
        dbTrans = Nothing
    End Sub

    Public Function Open() As Boolean
        Dim lDateTimeBegin As DateTime

        Try
            ' A second Open therefore keeps the existing connection even if the server has dropped
            ' it; isOpen reads the real state.
            If lOpen = True Then
                Return True
            End If

            lLastTimeDuration = 0

            ' start timer
            lDateTimeBegin = Now()

            Dim lSTMT As String
            lSTMT = "Provider=msdaora;"
            lSTMT &= "Connection Timeout=" & dbConnectTimeout.ToString & ";"
            lSTMT &= "Data Source=" & lDataSource & ";"
            ' Added through the builder, which quotes a value that holds a ';' or a quote.
            Dim csb As New OleDb.OleDbConnectionStringBuilder(lSTMT)
            csb("User ID") = lUsername
            csb("Password") = lPassword
            lSTMT = csb.ConnectionString

            ' Each Open makes a new connection object. Because dbCon is declared WithEvents,
            ' assigning it moves the InfoMessage handler to the new object.
            dbCon = New OleDb.OleDbConnection(lSTMT)
            dbCon.Open()
            ' A freshly opened connection has no transaction, so any earlier one is forgotten.
            dbTrans = Nothing

            ' stop timer
            Dim lDateTimeInterval As TimeSpan
            lDateTimeInterval = Now().Subtract(lDateTimeBegin)
            ' For example, 1 min 2.345 s gives 62345 ms.
            lLastTimeDuration = CInt(lDateTimeInterval.TotalMilliseconds)
        Catch ex As Exception
            ' lOpen stays False. dbCon may hold the connection object that failed to open, and
            ' Close will dispose it.
            lErrorMessage = "[Open] " & ex.Message

            Return False
        End Try
        lOpen = True
        Return True
    End Function

    Public Sub Close()
        Try
            ' dbCon is disposed but not set to Nothing, so isOpen afterwards reads the state of
            ' the disposed object.
            If Not dbCon Is Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If

            ' close transaction
            If Not dbTrans Is Nothing Then
                dbTrans.Dispose()
            End If
            If Not dbDataset Is Nothing Then
                dbDataset.Dispose()
            End If

            ' Errors during cleanup are swallowed. The Finally clears lOpen in every case, so the
            ' next Open builds a new connection.
            Exit Sub
        Catch ex As Exception
            Exit Sub
        Finally
            lOpen = False
        End Try
    End Sub

    Public Function Query(ByVal sqlQuery As String) As Boolean
        ' prepare datatable
        Dim OleDbCmd As OleDb.OleDbCommand = Nothing
        Dim OleDbReader As OleDb.OleDbDataReader = Nothing

        Dim lDateTimeBegin As DateTime
        lLastTimeDuration = 0
        lAffectedRecords = 0
        Try
            ' start timer
            lDateTimeBegin = Now()

            lIsNonquery = False

            ' The previous dataset is not disposed here, only replaced.
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")

            ' with or without a transaction
            Dim dtTable As DataTable = New DataTable(gInfo.ProductNameShort & "_DataTable")

            OleDbCmd = New OleDb.OleDbCommand(sqlQuery, dbCon)
            OleDbCmd.CommandTimeout = dbQueryTimeout
            OleDbCmd.Transaction = dbTrans
            OleDbReader = OleDbCmd.ExecuteReader()

            ' ADO.NET reports -1 for a SELECT and the row count for INSERT, UPDATE or DELETE.
            lAffectedRecords = OleDbReader.RecordsAffected

            dtTable.Load(OleDbReader)

            ' For example, a SELECT returning 5 rows reads -1 and then loads 5 rows; 5 > -1 gives
            ' 5. An UPDATE of 3 rows reads 3 and loads 0 rows, so the count stays 3.
            If dtTable.Rows.Count > lAffectedRecords Then
                lAffectedRecords = dtTable.Rows.Count
            End If

            ' add table to dataset
            dbDataset.Tables.Add(dtTable)

            If lAffectedRecords < 0 Then
                lAffectedRecords = 0
            End If

            ' stop timer
            Dim lDateTimeInterval As TimeSpan
            lDateTimeInterval = Now().Subtract(lDateTimeBegin)
            lLastTimeDuration = CInt(lDateTimeInterval.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message

            ' Returning from the catch still runs the Finally below, so the reader and the command
            ' are released on failure too.
            Return False
        Finally
            ' This runs on failure too, so the global then gets whatever lAffectedRecords still
            ' holds: 0 if the failure came before a count was set.
            gLastAffectedRecordsCount = lAffectedRecords

            If Not OleDbReader Is Nothing Then
                OleDbReader.Close()
                OleDbReader = Nothing
            End If

            If Not OleDbCmd Is Nothing Then
                OleDbCmd.Dispose()
            End If
        End Try
        Return True
    End Function

    Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean
        ' export data in XML format
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
    End Function

    ' return data in a dataset object
    Public Property ReadDataset() As DataSet
        Get
            Return dbDataset
        End Get
        Set(ByVal value As DataSet)
            dbDataset = value
        End Set
    End Property

    ''' <summary>
    ''' The name, type, size, value, direction and variable arrays are parallel, indexed by
    ''' parameter position, and each must be at least as long as colName. Direction texts must be
    ''' ParameterDirection member names and type texts OleDbType member names, except "Int".
    ''' Enum.Parse here is case-sensitive, so text such as "output" throws and the call returns
    ''' False.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        ' this function is used to run a stored procedure
        ' with or without output variable mapping

        Dim nI As Integer
        Dim lDateTimeBegin As DateTime
        lLastTimeDuration = 0
        lAffectedRecords = 0

        Dim sqlCommand As OleDb.OleDbCommand = Nothing
        Try
            ' start timer
            lDateTimeBegin = Now()

            sqlCommand = New OleDb.OleDbCommand(colSPname, dbCon)
            sqlCommand.CommandType = Data.CommandType.StoredProcedure
            sqlCommand.CommandTimeout = dbQueryTimeout
            sqlCommand.Transaction = dbTrans

            ' set parameters if any defined
            If colName.Length > 0 Then
                For nI = 0 To colName.Length - 1
                    ' if type is Int replace with Integer
                    Dim mytype As OleDb.OleDbType
                    ' For example, "Int" becomes OleDbType.Integer and "VarChar" becomes
                    ' OleDbType.VarChar. A name that is not an OleDbType member throws.
                    Select Case colType(nI)
                        Case "Int"
                            mytype = OleDb.OleDbType.Integer
                        Case Else
                            mytype = DirectCast([Enum].Parse(GetType(OleDb.OleDbType), colType(nI)), OleDb.OleDbType)
                    End Select

                    ' add parameter
                    sqlCommand.Parameters.Add(colName(nI), mytype, Convert.ToInt32(colSize(nI)))

                    ' set direction
                    sqlCommand.Parameters(colName(nI)).Direction = DirectCast([Enum].Parse(GetType(ParameterDirection), colDirection(nI)), ParameterDirection)

                    ' only set value for InputParameter
                    If colDirection(nI) = "Input" Then
                        LogMessage("add parameter " & colName(nI) & "=" & colValue(nI), LogMessageEnum.eNormal, dbAutoLog)

                        ' set value depending on coltype
                        Select Case colType(nI)
                            Case "Char"
                                sqlCommand.Parameters(colName(nI)).Value = colValue(nI)
                            Case "Date"
                                sqlCommand.Parameters(colName(nI)).Value = Convert.ToDateTime(colValue(nI))
                            Case "Decimal"
                                sqlCommand.Parameters(colName(nI)).Value = Decimal.Parse(colValue(nI))
                            Case "Double"
                                sqlCommand.Parameters(colName(nI)).Value = Double.Parse(colValue(nI))
                            Case "Int"
                                sqlCommand.Parameters(colName(nI)).Value = Convert.ToInt32(colValue(nI))
                            Case "Numeric"
                                sqlCommand.Parameters(colName(nI)).Value = Convert.ToDecimal(colValue(nI))
                            Case "VarChar"
                                sqlCommand.Parameters(colName(nI)).Value = colValue(nI)
                        End Select
                    End If
                Next
            End If

            lIsNonquery = True
            ' No result set is kept, so ReadDataset still returns whatever the last Query left.
            ' The count comes straight from ExecuteNonQuery.
            lAffectedRecords = sqlCommand.ExecuteNonQuery()

            ' stop timer
            Dim lDateTimeInterval As TimeSpan
            lDateTimeInterval = Now().Subtract(lDateTimeBegin)
            lLastTimeDuration = CInt(lDateTimeInterval.TotalMilliseconds)

            ' Only an exact "Output" is copied back. A DBNull value gives an empty text.
            For nI = 0 To colDirection.Length - 1
                If colDirection(nI) = "Output" Then
                    ' get parameter values
                    LogMessage("output parameter " & colName(nI) & "=" & sqlCommand.Parameters(colName(nI)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)

                    ' put value into variable
                    SetUserVar(colVariable(nI), CStr(If(IsDBNull(sqlCommand.Parameters(colName(nI)).Value), "", sqlCommand.Parameters(colName(nI)).Value)))
                End If
            Next nI
        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        Finally
            ' Runs on success and failure alike; after an early failure the global gets 0, the
            ' value set at the start of the call.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not sqlCommand Is Nothing Then sqlCommand.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The provider raises this event for informational messages on the connection. They are logged
    ''' only while the global gDatabaseShowInfoMessage flag is set.
    ''' </summary>
    Private Sub dbCon_InfoMessage(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbInfoMessageEventArgs) Handles dbCon.InfoMessage
        ' log messages
        If gDatabaseShowInfoMessage Then
            LogMessage(e.Message, LogMessageEnum.eNormal, dbAutoLog)
        End If
    End Sub

End Class
