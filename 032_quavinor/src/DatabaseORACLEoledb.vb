' Wraps an OLE DB connection through the OraOLEDB provider so that the rest of the program can
' connect, query and call stored procedures while getting results, timings and errors back as
' state rather than exceptions. Callers set DataSource, credentials or TrustedConnection, and the
' timeouts, then call Open, which builds the connection string and opens dbCon. Query and
' RunStoredProcedure run commands on dbCon, attach whatever transaction BeginTransaction started,
' and record elapsed milliseconds, an affected-record count and, on failure, ErrorMessage. Query
' leaves its rows in a fresh DataSet read through ReadDataset. Both copy their count to
' gLastAffectedRecordsCount. The lOpen flag gates Open; Close clears it and isOpen refreshes it.
Imports System.Data.OleDb

<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseORACLEoledb
    'access this database connection through dbCon
    Dim WithEvents dbCon As OleDbConnection
    ''' <summary>
    ''' Set by BeginTransaction and cleared by Commit, Rollback and Open; Query and
    ''' RunStoredProcedure attach it to every command, so while it is set they run inside the
    ''' transaction.
    ''' </summary>
    Private dbTrans As OleDbTransaction
    ''' <summary>
    ''' Replaced on every Query call, so ReadDataset only ever shows the result of the latest query.
    ''' </summary>
    Private dbDataset As DataSet

    ''' <summary>
    ''' Seconds; read only when Open builds the connection string, so a change takes effect on the
    ''' next Open.
    ''' </summary>
    Dim dbConnectTimeout As Integer = 30
    ''' <summary>
    ''' Seconds; copied onto each command as it is created in Query and RunStoredProcedure.
    ''' </summary>
    Dim dbQueryTimeout As Integer = 300

    ''' <summary>
    ''' Cached state. Open skips all work while it is True, so it must be cleared by Close, or
    ''' refreshed through isOpen, before reconnecting.
    ''' </summary>
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    Private lTrusted As Boolean = False
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False

    ReadOnly Property LastDuration() As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property

    WriteOnly Property TrustedConnection() As Boolean
        Set(value As Boolean)
            lTrusted = value
        End Set
    End Property

    ReadOnly Property isNonQuery() As Boolean
        Get
            Return lIsNonquery
        End Get
    End Property

    ReadOnly Property AffectedRecords() As Integer
        Get
            Return lAffectedRecords
        End Get
    End Property

    Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
        Set(ByVal value As String)
            lErrorMessage = value
        End Set
    End Property

    ReadOnly Property SchemaTables() As DataTable
        Get
            ' The four restrictions are catalog, schema, table name and table type; only the type
            ' is fixed, to "TABLE", so every table in every schema is listed. Needs an open dbCon.
            Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, "TABLE"})
        End Get
    End Property

    ReadOnly Property SchemaColumns(Optional tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                ' Retrieve list of columns across all tables
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns)
            Else
                ' Retrieve the list of columns for the given table
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    ReadOnly Property Connection() As OleDbConnection
        Get
            Return dbCon
        End Get
    End Property

    WriteOnly Property DataSource() As String
        Set(ByVal value As String)
            lDataSource = value
        End Set
    End Property

    WriteOnly Property Username() As String
        Set(ByVal value As String)
            lUsername = value
        End Set
    End Property

    WriteOnly Property Password() As String
        Set(ByVal value As String)
            lPassword = value
        End Set
    End Property

    ReadOnly Property isOpen() As Boolean
        Get
            ' Any failure, including dbCon still being Nothing before the first Open, counts as
            ' closed.
            Try
                If dbCon.State = ConnectionState.Open Then
                    ' Writing lOpen here resyncs the flag with the live state, so a dropped
                    ' connection lets the next Open reconnect.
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
        Set(value As Integer)
            dbConnectTimeout = value
        End Set
    End Property

    WriteOnly Property QueryTimeout() As Integer
        Set(value As Integer)
            dbQueryTimeout = value
        End Set
    End Property

    Sub BeginTransaction()
        Try
            ' Needs an open connection; the error is recorded in ErrorMessage and also rethrown to
            ' the caller.
            dbTrans = dbCon.BeginTransaction()
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
            Throw
        End Try
    End Sub

    Sub CommitTransaction()
        Try
            ' If Commit fails, dbTrans and lTransaction are cleared all the same. The error
            ' reaches the caller.
            dbTrans.Commit()
        Catch ex As Exception
            lErrorMessage = ex.Message
            Throw
        Finally
            lTransaction = False
            dbTrans = Nothing
        End Try
    End Sub

    Sub RollbackTransaction()
        Try
            ' If Rollback fails, dbTrans and lTransaction are cleared all the same.
            dbTrans.Rollback()
        Catch ex As Exception
            ' Unlike CommitTransaction, a rollback error is only recorded in ErrorMessage and not
            ' passed to the caller.
            lErrorMessage = ex.Message
        End Try
        lTransaction = False
        dbTrans = Nothing
    End Sub

    Public Function Open() As Boolean
        Dim timeStart As Date
        Dim connectionString As String
        Dim timeDone As TimeSpan
        Try
            ' When already open, nothing is rebuilt and the function still returns True.
            If lOpen = False Then
                lLastTimeDuration = 0
                timeStart = Now
                ' Built from the stored fields at call time, so DataSource, credentials and
                ' ConnectionTimeout must be set before Open.
                connectionString = "Provider=OraOLEDB.Oracle;Connection Timeout=" + dbConnectTimeout.ToString() + ";"
                connectionString += "Data Source=" + lDataSource + ";"
                If lTrusted = True Then
                    ' OS authentication: the stored username and password are left out.
                    connectionString += "OSAuthent=1;"
                Else
                    ' Added through the builder, which quotes a value that holds a ';' or a quote.
                    Dim csb As New OleDbConnectionStringBuilder(connectionString)
                    csb("User ID") = lUsername
                    csb("Password") = lPassword
                    connectionString = csb.ConnectionString
                End If
                dbCon = New OleDbConnection(connectionString)
                dbCon.Open()
                ' Drops any transaction left from an earlier connection so it is not attached to
                ' commands on this one.
                dbTrans = Nothing
                timeDone = Now.Subtract(timeStart)
                ' Example: 1 min 2.5 s gives 62500 ms.
                lLastTimeDuration = CInt(timeDone.TotalMilliseconds)
            End If
        Catch ex As Exception
            ' On failure lOpen keeps its value and LastDuration stays 0.
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

        lOpen = True
        Return True
    End Function

    Public Sub Close()
        Try
            ' dbCon is closed before the transaction object is disposed, and errors here are
            ' swallowed so that lOpen is always cleared.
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
        Dim oCommand As OleDbCommand = Nothing
        Dim oReader As OleDbDataReader = Nothing
        Dim timeStart As Date
        Dim timeDone As TimeSpan
        Try
            lLastTimeDuration = 0
            lAffectedRecords = 0
            timeStart = Now
            lIsNonquery = False
            ' Created before execution, so a query that fails after this point leaves an empty
            ' DataSet in ReadDataset.
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")
            ' A reader fills one named table. The command is tied to dbTrans, which is
            ' Nothing outside a transaction.
            Dim oDatatable As New DataTable(gInfo.ProductNameShort & "_DataTable")
            oCommand = New OleDbCommand(sqlQuery, dbCon)
            oCommand.CommandTimeout = dbQueryTimeout
            oCommand.Transaction = dbTrans
            oReader = oCommand.ExecuteReader()
            ' Read before Load consumes the reader. A row-returning statement usually reports -1
            ' here.
            lAffectedRecords = oReader.RecordsAffected
            oDatatable.Load(oReader)
            ' Example: a SELECT of 5 rows gives -1 then 5; an UPDATE of 3 rows gives 3 and 0 rows,
            ' so 3 stays.
            If oDatatable.Rows.Count > lAffectedRecords Then lAffectedRecords = oDatatable.Rows.Count
            dbDataset.Tables.Add(oDatatable)
            ' Covers a statement that reports -1 and returns no rows, so the count is never
            ' negative.
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            timeDone = Now.Subtract(timeStart)
            lLastTimeDuration = CInt(timeDone.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        Finally
            ' Runs on failure too, so the global gets the count set before the error, 0 at the
            ' least.
            gLastAffectedRecordsCount = lAffectedRecords
            If oReader IsNot Nothing Then
                oReader.Close()
                oReader = Nothing
            End If
            If oCommand IsNot Nothing Then oCommand.Dispose()
        End Try
        Return True
    End Function

    Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean
        ' Never supported here: always returns False with this message.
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
    ''' Parameters come as parallel arrays matched by index. colName sets how many are added;
    ''' colDirection sets how many are checked for output, so the other arrays must be at least that
    ''' long.
    ''' </summary>
    Function RunStoredProcedure(ByVal colSPname As String, _
                                ByVal colName() As String, _
                                ByVal colType() As String, _
                                ByVal colSize() As String, _
                                ByVal colValue() As String, _
                                ByVal colDirection() As String, _
                                ByVal colVariable() As String) As Boolean
        Dim index As Integer
        Dim sType As String
        Dim oType As OleDbType
        Dim timeStart As Date
        Dim timeDone As TimeSpan
        Dim oCommand As OleDbCommand = Nothing
        Try
            lLastTimeDuration = 0
            lAffectedRecords = 0
            timeStart = Now
            oCommand = New OleDbCommand(colSPname, dbCon)
            oCommand.CommandType = Data.CommandType.StoredProcedure
            oCommand.CommandTimeout = dbQueryTimeout
            oCommand.Transaction = dbTrans
            If colName.Length > 0 Then
                For index = 0 To colName.Length - 1
                    sType = colType(index)
                    ' OleDbType has no member named "Int", so this name is mapped by hand; every
                    ' other name must match an OleDbType member exactly, or Enum.Parse throws and
                    ' the call returns False.
                    If sType = "Int" Then
                        oType = OleDbType.Integer
                    Else
                        oType = CType([Enum].Parse(GetType(OleDbType), colType(index)), OleDbType)
                    End If
                    oCommand.Parameters.Add(colName(index), oType, Convert.ToInt32(colSize(index)))
                    ' The direction is parsed by name, such as "Input", "Output" or "InputOutput".
                    oCommand.Parameters(colName(index)).Direction = CType([Enum].Parse(GetType(ParameterDirection), colDirection(index)), ParameterDirection)
                    ' Only the exact text "Input" gets a value, so an "InputOutput" parameter is
                    ' sent without one.
                    If colDirection(index) = "Input" Then ' set values only for input parameters
                        LogMessage("add parameter " & colName(index) & "=" & colValue(index), LogMessageEnum.eNormal, dbAutoLog)
                        ' A type name not listed below, such as "BigInt", is added without a
                        ' value.
                        Select Case colType(index)
                            Case "Char"
                                oCommand.Parameters(colName(index)).Value = colValue(index)
                            Case "Date"
                                oCommand.Parameters(colName(index)).Value = Convert.ToDateTime(colValue(index))
                            Case "Decimal"
                                oCommand.Parameters(colName(index)).Value = Decimal.Parse(colValue(index))
                            Case "Double"
                                oCommand.Parameters(colName(index)).Value = Double.Parse(colValue(index))
                            Case "Int"
                                oCommand.Parameters(colName(index)).Value = Convert.ToInt32(colValue(index))
                            Case "Numeric"
                                oCommand.Parameters(colName(index)).Value = Convert.ToDecimal(colValue(index))
                            Case "VarChar"
                                oCommand.Parameters(colName(index)).Value = colValue(index)
                        End Select
                    End If
                Next
            End If
            ' Marks the last call as a non-query for isNonQuery; Query resets it to False.
            lIsNonquery = True
            ' Not clamped as in Query, so a -1 from the provider passes through to AffectedRecords
            ' and gLastAffectedRecordsCount.
            lAffectedRecords = oCommand.ExecuteNonQuery()
            timeDone = Now.Subtract(timeStart)
            lLastTimeDuration = CInt(timeDone.TotalMilliseconds)
            For index = 0 To colDirection.Length - 1
                If colDirection(index) = "Output" Then
                    LogMessage("output parameter " & _
                               colName(index) & "=" & _
                               oCommand.Parameters(colName(index)).Value.ToString(), _
                               LogMessageEnum.eNormal, dbAutoLog)
                    ' A DBNull output value is stored as an empty string in the user variable
                    ' named at the same index of colVariable.
                    SetUserVar(colVariable(index), CStr(If(IsDBNull(oCommand.Parameters(colName(index)).Value), "", oCommand.Parameters(colName(index)).Value)))
                End If
            Next
        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        Finally
            gLastAffectedRecordsCount = lAffectedRecords
            If Not oCommand Is Nothing Then oCommand.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Wired through the WithEvents field, so it follows whichever connection Open last assigned to
    ''' dbCon.
    ''' </summary>
    Private Sub dbCon_InfoMessage(sender As Object, e As OleDbInfoMessageEventArgs) Handles dbCon.InfoMessage
        If gDatabaseShowInfoMessage = True Then
            LogMessage(e.Message, LogMessageEnum.eNormal, dbAutoLog)
        End If
    End Sub
End Class
