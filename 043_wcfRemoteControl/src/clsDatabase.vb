' Presents several database connection objects through a single class and picks which one to use
' from the dbDriver field on every property get, set and method call. Schema lookups, error text,
' timing, the working DataSet and queries are passed to the connection that matches dbDriver. A
' driver value that matches no case gets empty tables, an empty string, zero or False.
' QueryRecordset runs a query through DsCommand against the selected connection's ReadDataset and
' stores the row count in AffectedRecords. A separate cursor (intCurrentRecord checked against
' intNumrec) gives record-by-record stepping, and Close shuts down the selected connection and
' then clears and disposes rsTable1. Set dbDriver before any other call, because each connection
' object keeps its own state.
Imports www.serviciipeweb.ro.iafblog.ExportDLL
Imports System.Data
Imports QueryADataset
Class clsDatabase
    ''' <summary>
    ''' Selects which of the nine connection fields each member uses. With an unhandled value, the
    ''' getters return empty defaults and the ReadDataset setter, QueryRecordset's dispatch and
    ''' Close do nothing for a connection.
    ''' </summary>
    Public dbDriver As DatabaseDriver
    Public strHandle As String
    Public strDescription As String
    ''' <summary>
    ''' All nine connections are created with the instance, but only the one named by dbDriver is
    ''' used. Switching dbDriver later moves to an object with its own dataset and error message,
    ''' and nothing carries over.
    ''' </summary>
    Public dbCONtext As New DatabaseTEXT ' SPECIFIC
    Public dbCONoraclems As New DatabaseORACLEmicrosoft ' SPECIFIC
    Public dbCONoracleoledb As New DatabaseORACLEoledb ' SPECIFIC
    Public dbCONoracle As New DatabaseORACLE ' SPECIFIC
    Public dbCONodbc As New DatabaseODBC ' GENERIC
    Public dbCONsqlserver As New DatabaseSQLSERVER ' SPECIFIC
    Public dbCONmysql As New DatabaseMYSQL ' SPECIFIC
    Public dbCONxml As New DatabaseXML ' SPECIFIC
    Public dbCONoledb As New DatabaseOLEDB ' GENERIC
    Public intConnectionTimeout As Integer = 30
    Public intQueryTimeout As Integer = 300
    ''' <summary>
    ''' Starts as Nothing and is not filled by QueryRecordset. ExportTo writes this table and Close
    ''' clears and disposes it, so a caller must assign it before either call.
    ''' </summary>
    Public rsTable1 As DataTable = Nothing
    ''' <summary>
    ''' The record count that isEOF compares the cursor against. No method of this class assigns it.
    ''' </summary>
    Public intNumrec As Long
    Public intNumrec2 As Long
    ''' <summary>
    ''' Zero-based cursor moved by MoveFirst, MoveNext and MoveTo. None of them check bounds, so
    ''' isEOF is the only test of whether the position is valid.
    ''' </summary>
    Public intCurrentRecord As Long = 0
    Public isNonQuery As Boolean
    ''' <summary>
    ''' Holds the row count of the last QueryRecordset that got past the query. If the query throws,
    ''' the value from the previous call is left in place.
    ''' </summary>
    Public AffectedRecords As Integer = 0
    ''''''''''''''''''''''''
    ' PROPERTIES
    ''''''''''''''''''''''''
    Public ReadOnly Property SchemaTables As Data.DataTable
        Get
            ' Passes the call to the selected connection. For an unhandled driver it returns a new
            ' empty table named "_empty" instead of Nothing, so callers can read its Rows without
            ' a null check.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    Return dbCONTEXT.SchemaTables
                Case DatabaseDriver.dbOracleMS
                    Return dbCONoraclems.SchemaTables
                Case DatabaseDriver.dbOracleOLEDB
                    Return dbCONoracleoledb.SchemaTables
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.SchemaTables
                Case DatabaseDriver.dbODBC
                    Return dbCONodbc.SchemaTables
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.SchemaTables
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.SchemaTables
                Case DatabaseDriver.dbXML
                    Return dbCONxml.SchemaTables
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.SchemaTables
                Case Else
                    Return New DataTable("_empty")
            End Select
        End Get
    End Property
    ''' <summary>
    ''' As the default property, an instance can be indexed by table name: db("Orders") returns the
    ''' column schema of Orders from the selected connection, or an empty "_empty" table for an
    ''' unhandled driver.
    ''' </summary>
    Default Public ReadOnly Property SchemaColumns(ByVal strTable As String) As Data.DataTable
        Get
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    Return dbCONtext.SchemaColumns(strTable)
                Case DatabaseDriver.dbOracleMS
                    Return dbCONoraclems.SchemaColumns(strTable)
                Case DatabaseDriver.dbOracleOLEDB
                    Return dbCONoracleoledb.SchemaColumns(strTable)
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.SchemaColumns(strTable)
                Case DatabaseDriver.dbODBC
                    Return dbCONodbc.SchemaColumns(strTable)
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.SchemaColumns(strTable)
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.SchemaColumns(strTable)
                Case DatabaseDriver.dbXML
                    Return dbCONxml.SchemaColumns(strTable)
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.SchemaColumns(strTable)
                Case Else
                    Return New DataTable("_empty")
            End Select
        End Get
    End Property
    Public ReadOnly Property ErrorMessage As String
        Get
            ' Returns "" for an unhandled driver. That is also the value QueryRecordset writes
            ' before each query, so empty text means no error has been recorded since the last
            ' QueryRecordset.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    Return dbCONTEXT.ErrorMessage
                Case DatabaseDriver.dbOracleMS
                    Return dbCONoraclems.ErrorMessage
                Case DatabaseDriver.dbOracleOLEDB
                    Return dbCONoracleoledb.ErrorMessage
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.ErrorMessage
                Case DatabaseDriver.dbODBC
                    Return dbCONodbc.ErrorMessage
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.ErrorMessage
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.ErrorMessage
                Case DatabaseDriver.dbXML
                    Return dbCONxml.ErrorMessage
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.ErrorMessage
                Case Else
                    Return ""
            End Select
        End Get
    End Property
    Public ReadOnly Property LastDuration As Integer
        Get
            ' Reads the last duration as measured by the selected connection, in that connection's
            ' own units, and returns 0 when no case matches.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    Return dbCONtext.LastDuration
                Case DatabaseDriver.dbOracleMS
                    Return dbCONoraclems.LastDuration
                Case DatabaseDriver.dbOracleOLEDB
                    Return dbCONoracleoledb.LastDuration
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.LastDuration
                Case DatabaseDriver.dbODBC
                    Return dbCONodbc.LastDuration
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.LastDuration
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.LastDuration
                Case DatabaseDriver.dbXML
                    Return dbCONxml.LastDuration
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.LastDuration
                Case Else
                    Return 0
            End Select
        End Get
    End Property
    Public Property ReadDataset As DataSet
        Get
            ' The getter returns the selected connection's DataSet, which QueryRecordset queries.
            ' For an unhandled driver it builds a new empty DataSet on each read.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    Return dbCONtext.ReadDataset
                Case DatabaseDriver.dbOracleMS
                    Return dbCONoraclems.ReadDataset
                Case DatabaseDriver.dbOracleOLEDB
                    Return dbCONoracleoledb.ReadDataset
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.ReadDataset
                Case DatabaseDriver.dbODBC
                    Return dbCONodbc.ReadDataset
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.ReadDataset
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.ReadDataset
                Case DatabaseDriver.dbXML
                    Return dbCONxml.ReadDataset
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.ReadDataset
                Case Else
                    Return New DataSet
            End Select
        End Get
        Set(value As DataSet)
            ' The setter has no Case Else, so with an unhandled driver the assignment is silently
            ' dropped. Reading the property back then gives a fresh empty DataSet, not the one
            ' that was assigned.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    dbCONtext.ReadDataset = value
                Case DatabaseDriver.dbOracleMS
                    dbCONoraclems.ReadDataset = value
                Case DatabaseDriver.dbOracleOLEDB
                    dbCONoracleoledb.ReadDataset = value
                Case DatabaseDriver.dbOracle
                    dbCONoracle.ReadDataset = value
                Case DatabaseDriver.dbODBC
                    dbCONodbc.ReadDataset = value
                Case DatabaseDriver.dbSQLserver
                    dbCONsqlserver.ReadDataset = value
                Case DatabaseDriver.dbMYSQL
                    dbCONmysql.ReadDataset = value
                Case DatabaseDriver.dbXML
                    dbCONxml.ReadDataset = value
                Case DatabaseDriver.dbOLEDB
                    dbCONoledb.ReadDataset = value
            End Select
        End Set
    End Property
    ''''''''''''''''''''''''
    ' FUNCTIONS
    ''''''''''''''''''''''''
    Public Function Query(strQuery As String) As Boolean
        ' The result comes directly from the connection. For an unhandled driver, False is
        ' returned while ErrorMessage stays "", which is how that case can be told apart from a
        ' failed query.
        Select Case dbDriver
            Case DatabaseDriver.dbText
                Return dbCONtext.Query(strQuery)
            Case DatabaseDriver.dbOracleMS
                Return dbCONoraclems.Query(strQuery)
            Case DatabaseDriver.dbOracleOLEDB
                Return dbCONoracleoledb.Query(strQuery)
            Case DatabaseDriver.dbOracle
                Return dbCONoracle.Query(strQuery)
            Case DatabaseDriver.dbODBC
                Return dbCONodbc.Query(strQuery)
            Case DatabaseDriver.dbSQLserver
                Return dbCONsqlserver.Query(strQuery)
            Case DatabaseDriver.dbMYSQL
                Return dbCONmysql.Query(strQuery)
            Case DatabaseDriver.dbXML
                Return dbCONxml.Query(strQuery)
            Case DatabaseDriver.dbOLEDB
                Return dbCONoledb.Query(strQuery)
            Case Else
                Return False
        End Select
    End Function
    Public Sub MoveNext()
        ' Has no upper limit. Stepping past the last record is what makes isEOF become true.
        intCurrentRecord += 1
    End Sub
    Public Sub MoveFirst()
        intCurrentRecord = 0
    End Sub
    Public Sub MoveTo(ByVal intRecnum As Integer)
        ' Accepts any value, including negative values and values beyond intNumrec.
        intCurrentRecord = intRecnum
    End Sub
    Public Function isEOF() As Boolean
        ' With intNumrec = 3, positions 0, 1 and 2 give 1, 2 and 3, none greater than 3, so the
        ' result is False; position 3 gives 4 > 3, so it is True. With intNumrec = 0 it is True at
        ' position 0.
        If (intCurrentRecord + 1) > intNumrec Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub ExportTo(oFormat As ExportToFormat, strOutputfile As String)
        ' Exports rsTable1, not the table returned by QueryRecordset. A caller who wants to export
        ' a query result must first store it in rsTable1.
        CollectionRenderProperties.ExportTo(rsTable1, oFormat, strOutputfile)
    End Sub
    Public Function QueryRecordset(ByVal sqlQuery As String) As DataTable
        ' Clears the selected connection's error text first, so that ErrorMessage after this call
        ' reports only a failure of this query.
        Select Case dbDriver
            Case DatabaseDriver.dbText
                dbCONtext.ErrorMessage = ""
            Case DatabaseDriver.dbOracleMS
                dbCONoraclems.ErrorMessage = ""
            Case DatabaseDriver.dbOracleOLEDB
                dbCONoracleoledb.ErrorMessage = ""
            Case DatabaseDriver.dbOracle
                dbCONoracle.ErrorMessage = ""
            Case DatabaseDriver.dbODBC
                dbCONodbc.ErrorMessage = ""
            Case DatabaseDriver.dbSQLserver
                dbCONsqlserver.ErrorMessage = ""
            Case DatabaseDriver.dbMYSQL
                dbCONmysql.ErrorMessage = ""
            Case DatabaseDriver.dbXML
                dbCONxml.ErrorMessage = ""
            Case DatabaseDriver.dbOLEDB
                dbCONoledb.ErrorMessage = ""
        End Select
        ' If dbDriver matches no case below, this empty "recordset" table is returned as it is and
        ' AffectedRecords becomes 0.
        Dim mSet As New DataTable("recordset")
        Try
            ' Runs the SQL through DsCommand.ExecuteToTable and passes the selected connection's
            ' ReadDataset as the data to query. That DataSet must therefore already be loaded, for
            ' example through Query.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONTEXT.ReadDataset)
                Case DatabaseDriver.dbOracleMS
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONoraclems.ReadDataset)
                Case DatabaseDriver.dbOracleOLEDB
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONoracleoledb.ReadDataset)
                Case DatabaseDriver.dbOracle
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONoracle.ReadDataset)
                Case DatabaseDriver.dbODBC
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONodbc.ReadDataset)
                Case DatabaseDriver.dbSQLserver
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONsqlserver.ReadDataset)
                Case DatabaseDriver.dbMYSQL
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONmysql.ReadDataset)
                Case DatabaseDriver.dbXML
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONxml.ReadDataset)
                Case DatabaseDriver.dbOLEDB
                    mSet = DsCommand.ExecuteToTable(sqlQuery, dbCONoledb.ReadDataset)
            End Select
            ' Allows for ExecuteToTable returning Nothing. In that case the count is 0, but mSet
            ' stays Nothing and is returned as Nothing.
            If mSet IsNot Nothing Then
                AffectedRecords = mSet.Rows.Count
            Else
                AffectedRecords = 0
            End If
            ' A successful table query marks the instance as not a non-query.
            isNonQuery = False
            If AffectedRecords < 0 Then
                AffectedRecords = 0
            End If
            ' Logged only on success. A failed query records its message in ErrorMessage but
            ' writes no log entry here.
            LogMessage(" • records affected by query: " & AffectedRecords.ToString, LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            ' Stores the exception text on the selected connection, where the ErrorMessage
            ' property reads it back.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    dbCONtext.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOracleMS
                    dbCONoraclems.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOracleOLEDB
                    dbCONoracleoledb.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOracle
                    dbCONoracle.ErrorMessage = ex.Message
                Case DatabaseDriver.dbODBC
                    dbCONodbc.ErrorMessage = ex.Message
                Case DatabaseDriver.dbSQLserver
                    dbCONsqlserver.ErrorMessage = ex.Message
                Case DatabaseDriver.dbMYSQL
                    dbCONmysql.ErrorMessage = ex.Message
                Case DatabaseDriver.dbXML
                    dbCONxml.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOLEDB
                    dbCONoledb.ErrorMessage = ex.Message
            End Select
            ' On failure a new empty table named "empty" is returned instead of throwing. To
            ' detect a failure, check ErrorMessage, because a successful query can also return
            ' zero rows.
            mSet = New DataTable("empty")
        End Try
        Return mSet
    End Function
    Public Sub Close()
        ' Closes only the connection selected by dbDriver. Any exception from Close is swallowed
        ' so that the rsTable1 cleanup below still runs.
        Try
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    ' Every connection field is created with New, so this check only matters if a
                    ' caller has set the public field to Nothing.
                    If dbCONTEXT IsNot Nothing Then
                        dbCONTEXT.Close()
                    End If
                Case DatabaseDriver.dbOracleMS
                    If dbCONoraclems IsNot Nothing Then
                        dbCONoraclems.Close()
                    End If
                Case DatabaseDriver.dbOracleOLEDB
                    If dbCONoracleoledb IsNot Nothing Then
                        dbCONoracleoledb.Close()
                    End If
                Case DatabaseDriver.dbOracle
                    If dbCONoracle IsNot Nothing Then
                        dbCONoracle.Close()
                    End If
                Case DatabaseDriver.dbODBC
                    If dbCONodbc IsNot Nothing Then
                        dbCONodbc.Close()
                    End If
                Case DatabaseDriver.dbSQLserver
                    If dbCONsqlserver IsNot Nothing Then
                        dbCONsqlserver.Close()
                    End If
                Case DatabaseDriver.dbMYSQL
                    If dbCONmysql IsNot Nothing Then
                        dbCONmysql.Close()
                    End If
                Case DatabaseDriver.dbXML
                    If dbCONxml IsNot Nothing Then
                        dbCONxml.Close()
                    End If
                Case DatabaseDriver.dbOLEDB
                    If dbCONoledb IsNot Nothing Then
                        dbCONoledb.Close()
                    End If
            End Select
        Catch ex As Exception
            'ignore
        End Try
        ' Empties and disposes the table, but the field still refers to the disposed object.
        ' Assign a new table to rsTable1 before calling ExportTo or Close again.
        If rsTable1 IsNot Nothing Then
            rsTable1.Clear()
            rsTable1.Dispose()
        End If
    End Sub
End Class
