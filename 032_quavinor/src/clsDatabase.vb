' Wraps one database backend at a time behind a single interface: it holds a field for each
' supported connection type and sends every call to the field chosen by dbDriver. Callers must set
' dbDriver and assign the matching dbCON field before calling anything, because each method reads
' that one field and nothing else. QueryRecordset runs SQL over the DataSet that the active
' backend exposes through ReadDataset. It records the row count in AffectedRecords and stores any
' error text on the backend, where the ErrorMessage property reads it back. The Move methods and
' isEOF only shift a counter measured against intNumrec, and rsTable1 is the table that ExportTo
' writes out and Close disposes. When no backend matches, the methods return False, an empty
' table, zero or a fixed error text instead of calling anything.
Imports QueryADataSet
Imports www.serviciipeweb.ro.iafblog.ExportDLL

Imports System.Runtime.InteropServices
''' <summary>
''' ComVisible(False) hides this class from COM clients even if the assembly itself is exposed to
''' COM.
''' </summary>
<ComVisible(False)>
Class clsDatabase
    'database connections drivers
    '--------------------------------------------------------
    'database driver(dbText...)
    Public dbDriver As DatabaseDriver = DatabaseDriver.dbNotConfigured
    'database registered name
    Public strHandle As String
    'database description
    Public strDescription As String
    'text database object reference
    Public dbCONtext As DatabaseTEXT
    'oracle database object reference
    Public dbCONoracleMS As DatabaseORACLEmicrosoft
    ''' <summary>
    ''' Three Oracle fields exist side by side; dbDriver values dbOracleMS, dbOracleOLEDB and
    ''' dbOracle each pick their own field, so only the one matching dbDriver needs to be assigned.
    ''' </summary>
    Public dbCONoracleOLEDB As DatabaseORACLEoledb
    Public dbCONoracle As DatabaseORACLE
    'odbc database object reference
    Public dbCONodbc As DatabaseODBC
    'sqlserver database object reference
    Public dbCONsqlserver As DatabaseSQLSERVER
    'mysql database object reference
    Public dbCONmysql As DatabaseMYSQL
    'xml filesystem object reference
    Public dbCONxml As DatabaseXML
    'oledb database object reference
    Public dbCONoledb As DatabaseOLEDB
    'recordset object reference
    Public dbCONrecordset As clsRecordset
    'end of database connections object
    'common database object variables
    '--------------------------------------------------------
    'database common variables
    'db - database connection timeout
    Public intConnectionTimeout As Int32 = 30
    'db - database query timeout
    Public intQueryTimeout As Int32 = 300
    'Table1 content stored into a datatable
    Public rsTable1 As DataTable = Nothing
    '-------------------------------------------------------------------
    'Recordset management variables
    Public intNumrec As Long        'total number of records
    Public intNumrec2 As Long
    ''' <summary>
    ''' Zero-based index into the intNumrec records, so valid positions run from 0 to intNumrec - 1;
    ''' MoveLast and isEOF both rely on this base.
    ''' </summary>
    Public intCurrentRecord As Long = 0    'current record
    'database non-query flag
    Public isNonQuery As Boolean
    'datatable number of rows
    Public AffectedRecords As Int32 = 0


    ''' <summary>
    ''' Only bumps the counter, with no upper bound; callers check isEOF afterwards, e.g. with
    ''' intNumrec 3 a move from 2 gives 3, and isEOF then reports True.
    ''' </summary>
    Public Sub MoveNext()
        'technique not available
        intCurrentRecord += 1
    End Sub

    ''' <summary>
    ''' Resets to index 0; it does not check that intNumrec is non-zero, so isEOF is what tells an
    ''' empty set apart.
    ''' </summary>
    Public Sub MoveFirst()
        'technique not available
        intCurrentRecord = 0
    End Sub

    ''' <summary>
    ''' Sets the position directly with no range check, so any Integer, negative or past the end, is
    ''' accepted and only isEOF judges it; the Integer argument widens into the Long field.
    ''' </summary>
    Public Sub MoveTo(intRecnum As Integer)
        'technique not available
        intCurrentRecord = intRecnum
    End Sub

    ''' <summary>
    ''' Uses the zero-based last index; with intNumrec 5 this gives 4, and with intNumrec 0 it gives
    ''' -1, for which isEOF returns False because -1 + 1 is not greater than 0.
    ''' </summary>
    Public Sub MoveLast()
        'technique not available
        intCurrentRecord = intNumrec - 1
    End Sub

    ''' <summary>
    ''' True once the position is at or beyond intNumrec, i.e. past the last zero-based record; with
    ''' intNumrec 5, positions 0 to 4 give False and 5 gives True.
    ''' </summary>
    Public Function isEOF() As Boolean
        'technique not available
        If intCurrentRecord + 1 > intNumrec Then
            isEOF = True
        Else
            isEOF = False
        End If
    End Function

    Public Sub ExportTo(oFormat As ExportToFormat, strOutputfile As String)
        ' Passes rsTable1 as it stands; nothing in this class assigns that field, so a caller must
        ' fill it before exporting, and after Close it refers to a disposed table.
        CollectionRenderProperties.ExportTo(rsTable1, oFormat, strOutputfile)
    End Sub

    ''' <summary>
    ''' Runs the query without sending it through the backend's own Query method, and never throws
    ''' on a query failure: success and failure both return a DataTable, and only ErrorMessage tells
    ''' them apart.
    ''' </summary>
    Public Function QueryRecordset(sqlQuery As String) As DataTable
        'all purpose query method
        Select Case dbDriver
            ' Clears the active backend's error text first, so that an error left by an earlier
            ' call is not read back through ErrorMessage after this query succeeds.
            Case DatabaseDriver.dbText
                dbCONtext.ErrorMessage = ""
            Case DatabaseDriver.dbOracleMS
                dbCONoracleMS.ErrorMessage = ""
            Case DatabaseDriver.dbOracleOLEDB
                dbCONoracleOLEDB.ErrorMessage = ""
            Case DatabaseDriver.dbOracle
                dbCONoracle.ErrorMessage = ""
            Case DatabaseDriver.dbOdbc
                dbCONodbc.ErrorMessage = ""
            Case DatabaseDriver.dbSQLserver
                dbCONsqlserver.ErrorMessage = ""
            Case DatabaseDriver.dbMYSQL
                dbCONmysql.ErrorMessage = ""
            Case DatabaseDriver.dbXML
                dbCONxml.ErrorMessage = ""
            Case DatabaseDriver.dbOLEDB
                dbCONoledb.ErrorMessage = ""
            Case DatabaseDriver.dbRecordset
                dbCONrecordset.ErrorMessage = ""
        End Select
        'this datatable will store the results!!!
        Dim oResults As DataTable = New DataTable()
        ' With dbNotConfigured none of the cases below match, so oResults stays the empty table
        ' created above and AffectedRecords becomes 0.
        Try
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    ' The backend's ReadDataset is handed to DsCommand.ExecuteToTable, so the SQL
                    ' is evaluated against that DataSet's tables; what the query can see depends
                    ' on what was loaded into ReadDataset first.
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONtext.ReadDataset)
                Case DatabaseDriver.dbOracleMS
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONoracleMS.ReadDataset)
                Case DatabaseDriver.dbOracleOLEDB
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONoracleOLEDB.ReadDataset)
                Case DatabaseDriver.dbOracle
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONoracle.ReadDataset)
                Case DatabaseDriver.dbOdbc
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONodbc.ReadDataset)
                Case DatabaseDriver.dbSQLserver
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONsqlserver.ReadDataset)
                Case DatabaseDriver.dbMYSQL
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONmysql.ReadDataset)
                Case DatabaseDriver.dbXML
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONxml.ReadDataset)
                Case DatabaseDriver.dbOLEDB
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONoledb.ReadDataset)
                Case DatabaseDriver.dbRecordset
                    oResults = DsCommand.ExecuteToTable(sqlQuery, dbCONrecordset.ReadDataset)
            End Select
            ' Guards against a Nothing result from ExecuteToTable, so the row count read never
            ' touches a missing table.
            If oResults IsNot Nothing Then
                AffectedRecords = oResults.Rows.Count
            Else
                AffectedRecords = 0
            End If
            ' A result table came back, so this call is marked as a query; this is this class's
            ' own flag, which is separate from the backend flag read by DatabaseIsNonQuery.
            isNonQuery = False
            ' Keeps AffectedRecords non-negative whichever branch above set it.
            If AffectedRecords < 0 Then AffectedRecords = 0
        Catch ex As Exception
            ' The exception is turned into error text on the active backend rather than rethrown;
            ' ErrorMessage reads that same field, which is the only trace of the failure.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    dbCONtext.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOracleMS
                    dbCONoracleMS.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOracleOLEDB
                    dbCONoracleOLEDB.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOracle
                    dbCONoracle.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOdbc
                    dbCONodbc.ErrorMessage = ex.Message
                Case DatabaseDriver.dbSQLserver
                    dbCONsqlserver.ErrorMessage = ex.Message
                Case DatabaseDriver.dbMYSQL
                    dbCONmysql.ErrorMessage = ex.Message
                Case DatabaseDriver.dbXML
                    dbCONxml.ErrorMessage = ex.Message
                Case DatabaseDriver.dbOLEDB
                    dbCONoledb.ErrorMessage = ex.Message
                Case DatabaseDriver.dbRecordset
                    dbCONrecordset.ErrorMessage = ex.Message
            End Select
            ' Replaces whatever oResults held with a fresh empty table, so callers receive a
            ' non-null table with no rows on failure; AffectedRecords keeps its value from before
            ' this call.
            oResults = New DataTable()
        End Try
        Return oResults
    End Function

    ''' <summary>
    ''' Closes only the backend chosen by dbDriver, then disposes rsTable1; the other dbCON fields
    ''' are left as they are.
    ''' </summary>
    Public Sub Close()
        ' Any exception from a backend Close or from the Dispose is caught and dropped, so Close
        ' does not throw from these calls even on an unconfigured or failed connection.
        Try
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    ' Unlike the other forwarding methods, Close checks the field for Nothing, so
                    ' it can be called when dbDriver is set but the connection object was never
                    ' created.
                    If dbCONtext IsNot Nothing Then
                        dbCONtext.Close()
                    End If
                Case DatabaseDriver.dbOracleMS
                    If dbCONoracleMS IsNot Nothing Then
                        dbCONoracleMS.Close()
                    End If
                Case DatabaseDriver.dbOracleOLEDB
                    If dbCONoracleOLEDB IsNot Nothing Then
                        dbCONoracleOLEDB.Close()
                    End If
                Case DatabaseDriver.dbOracle
                    If dbCONoracle IsNot Nothing Then
                        dbCONoracle.Close()
                    End If
                Case DatabaseDriver.dbOdbc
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
                Case DatabaseDriver.dbRecordset
                    If dbCONrecordset IsNot Nothing Then
                        dbCONrecordset.Close()
                    End If
            End Select
            'this connection if not closed stores the resultset into a datatable
            '-------------------------------------------------------------------
            If rsTable1 IsNot Nothing Then
                ' Dispose leaves the field pointing at the disposed table; assign a new DataTable
                ' before ExportTo is used again.
                rsTable1.Dispose()
            End If
            '--------------------------------------------------------------------
        Catch ex As Exception
            'possible ways to reach this point: connection was not properly configured
            'or the connection to a remote server was not successful
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the backend's own Query method; its effect on query flags and row counts is read
    ''' through DatabaseIsNonQuery and DatabaseAffectedRecords, not through the fields that
    ''' QueryRecordset sets.
    ''' </summary>
    Public Function Query(ByVal strQuery As String) As Boolean
        Select Case dbDriver
            Case DatabaseDriver.dbText
                Return dbCONtext.Query(strQuery)
            Case DatabaseDriver.dbOracleMS
                Return dbCONoracleMS.Query(strQuery)
            Case DatabaseDriver.dbOracleOLEDB
                Return dbCONoracleOLEDB.Query(strQuery)
            Case DatabaseDriver.dbOracle
                Return dbCONoracle.Query(strQuery)
            Case DatabaseDriver.dbOdbc
                Return dbCONodbc.Query(strQuery)
            Case DatabaseDriver.dbSQLserver
                Return dbCONsqlserver.Query(strQuery)
            Case DatabaseDriver.dbMYSQL
                Return dbCONmysql.Query(strQuery)
            Case DatabaseDriver.dbXML
                Return dbCONxml.Query(strQuery)
            Case DatabaseDriver.dbOLEDB
                Return dbCONoledb.Query(strQuery)
            ' dbRecordset and dbNotConfigured both land here and return False without calling
            ' anything.
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' No Nothing check is made, so the dbCON field matching dbDriver must be assigned first or the
    ''' call raises a NullReferenceException; dbRecordset returns False here.
    ''' </summary>
    Public Function Open() As Boolean
        Select Case dbDriver
            Case DatabaseDriver.dbText
                Return dbCONtext.Open
            Case DatabaseDriver.dbOracleMS
                Return dbCONoracleMS.Open
            Case DatabaseDriver.dbOracleOLEDB
                Return dbCONoracleOLEDB.Open
            Case DatabaseDriver.dbOracle
                Return dbCONoracle.Open
            Case DatabaseDriver.dbOdbc
                Return dbCONodbc.Open
            Case DatabaseDriver.dbSQLserver
                Return dbCONsqlserver.Open
            Case DatabaseDriver.dbMYSQL
                Return dbCONmysql.Open
            Case DatabaseDriver.dbXML
                Return dbCONxml.Open
            Case DatabaseDriver.dbOLEDB
                Return dbCONoledb.Open
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Writes the backend's data to an XML file; the Encoding argument is accepted for every driver
    ''' but forwarded only to the SQL Server backend.
    ''' </summary>
    Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean, Encoding As String) As Boolean
        Select Case dbDriver
            Case DatabaseDriver.dbText
                Return dbCONtext.XMLoutput(XMLfile, bFormat)
            Case DatabaseDriver.dbOracleMS
                Return dbCONoracleMS.XMLoutput(XMLfile, bFormat)
            Case DatabaseDriver.dbOracleOLEDB
                Return dbCONoracleOLEDB.XMLoutput(XMLfile, bFormat)
            Case DatabaseDriver.dbOracle
                Return dbCONoracle.XMLoutput(XMLfile, bFormat)
            Case DatabaseDriver.dbOdbc
                Return dbCONodbc.XMLoutput(XMLfile, bFormat)
            Case DatabaseDriver.dbSQLserver
                ' Only this backend receives the Encoding value; the others are called with the
                ' file name and the formatting flag alone.
                Return dbCONsqlserver.XMLoutput(XMLfile, bFormat, Encoding)
            Case DatabaseDriver.dbMYSQL
                Return dbCONmysql.XMLoutput(XMLfile, bFormat)
            Case DatabaseDriver.dbXML
                Return dbCONxml.XMLoutput(XMLfile, bFormat)
            Case DatabaseDriver.dbOLEDB
                Return dbCONoledb.XMLoutput(XMLfile, bFormat)
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Only the SQL Server backend produces JSON; every other driver, including dbNotConfigured,
    ''' returns False without writing a file.
    ''' </summary>
    Public Function JSONoutput(ByVal JSONfile As String, Encoding As String) As Boolean
        Select Case dbDriver
            Case DatabaseDriver.dbSQLserver
                Return dbCONsqlserver.JSONoutput(JSONfile, Encoding)
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The procedure name and the seven parallel string arrays pass through unchanged; how they are
    ''' matched up and checked is left to the backend's own RunStoredProcedure.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        Select Case dbDriver
            Case DatabaseDriver.dbText
                Return dbCONtext.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbOracleMS
                Return dbCONoracleMS.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbOracleOLEDB
                Return dbCONoracleOLEDB.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbOracle
                Return dbCONoracle.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbOdbc
                Return dbCONodbc.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbSQLserver
                Return dbCONsqlserver.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbMYSQL
                Return dbCONmysql.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbXML
                Return dbCONxml.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case DatabaseDriver.dbOLEDB
                Return dbCONoledb.RunStoredProcedure(colSPname, colName, colType, colSize, colValue, colDirection, colVariable)
            Case Else
                Return False
        End Select
    End Function

    'public script variables
    Public Property ReadDataset() As DataSet
        'return object variable
        Get
            ' Reads the DataSet held by the active backend; this is the same object QueryRecordset
            ' queries, so what it returns is what SQL run there can see.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    ReadDataset = dbCONtext.ReadDataset
                Case DatabaseDriver.dbOracleMS
                    ReadDataset = dbCONoracleMS.ReadDataset
                Case DatabaseDriver.dbOracleOLEDB
                    ReadDataset = dbCONoracleOLEDB.ReadDataset
                Case DatabaseDriver.dbOracle
                    ReadDataset = dbCONoracle.ReadDataset
                Case DatabaseDriver.dbOdbc
                    ReadDataset = dbCONodbc.ReadDataset
                Case DatabaseDriver.dbSQLserver
                    ReadDataset = dbCONsqlserver.ReadDataset
                Case DatabaseDriver.dbMYSQL
                    ReadDataset = dbCONmysql.ReadDataset
                Case DatabaseDriver.dbXML
                    ReadDataset = dbCONxml.ReadDataset
                Case DatabaseDriver.dbOLEDB
                    ReadDataset = dbCONoledb.ReadDataset
                Case DatabaseDriver.dbRecordset
                    ReadDataset = dbCONrecordset.ReadDataset
                Case Else
                    ' A new empty DataSet is built on each read, so changes to it are not kept
                    ' between calls.
                    ReadDataset = New DataSet() 'dbNotConfigured
            End Select
        End Get
        'assign variable value
        Set(value As DataSet)
            ' Replaces the active backend's DataSet, which changes what later QueryRecordset calls
            ' query against; with dbNotConfigured the value is silently dropped.
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    dbCONtext.ReadDataset = value
                Case DatabaseDriver.dbOracleMS
                    dbCONoracleMS.ReadDataset = value
                Case DatabaseDriver.dbOracleOLEDB
                    dbCONoracleOLEDB.ReadDataset = value
                Case DatabaseDriver.dbOracle
                    dbCONoracle.ReadDataset = value
                Case DatabaseDriver.dbOdbc
                    dbCONodbc.ReadDataset = value
                Case DatabaseDriver.dbSQLserver
                    dbCONsqlserver.ReadDataset = value
                Case DatabaseDriver.dbMYSQL
                    dbCONmysql.ReadDataset = value
                Case DatabaseDriver.dbXML
                    dbCONxml.ReadDataset = value
                Case DatabaseDriver.dbOLEDB
                    dbCONoledb.ReadDataset = value
                Case DatabaseDriver.dbRecordset
                    dbCONrecordset.ReadDataset = value
                Case Else

            End Select
        End Set
    End Property

    ''' <summary>
    ''' The transaction lives in the backend object, so Begin and the matching Commit or Rollback
    ''' must run with the same dbDriver; changing dbDriver in between sends the second call to a
    ''' different object.
    ''' </summary>
    Public Sub BeginTransaction()
        'actions
        Select Case dbDriver
            Case DatabaseDriver.dbText
                dbCONtext.BeginTransaction()
            Case DatabaseDriver.dbOracleMS
                dbCONoracleMS.BeginTransaction()
            Case DatabaseDriver.dbOracleOLEDB
                dbCONoracleOLEDB.BeginTransaction()
            Case DatabaseDriver.dbOracle
                dbCONoracle.BeginTransaction()
            Case DatabaseDriver.dbOdbc
                dbCONodbc.BeginTransaction()
            Case DatabaseDriver.dbSQLserver
                dbCONsqlserver.BeginTransaction()
            Case DatabaseDriver.dbMYSQL
                dbCONmysql.BeginTransaction()
            Case DatabaseDriver.dbXML
                dbCONxml.BeginTransaction()
            Case DatabaseDriver.dbOLEDB
                dbCONoledb.BeginTransaction()
            ' dbRecordset and dbNotConfigured fall here, so starting a transaction is a no-op for
            ' them.
            Case Else
                ' nothing 
        End Select
    End Sub

    ''' <summary>
    ''' Commits on the backend chosen by dbDriver at call time; dbRecordset and dbNotConfigured do
    ''' nothing.
    ''' </summary>
    Public Sub CommitTransaction()
        'actions
        Select Case dbDriver
            Case DatabaseDriver.dbText
                dbCONtext.CommitTransaction()
            Case DatabaseDriver.dbOracleMS
                dbCONoracleMS.CommitTransaction()
            Case DatabaseDriver.dbOracleOLEDB
                dbCONoracleOLEDB.CommitTransaction()
            Case DatabaseDriver.dbOracle
                dbCONoracle.CommitTransaction()
            Case DatabaseDriver.dbOdbc
                dbCONodbc.CommitTransaction()
            Case DatabaseDriver.dbSQLserver
                dbCONsqlserver.CommitTransaction()
            Case DatabaseDriver.dbMYSQL
                dbCONmysql.CommitTransaction()
            Case DatabaseDriver.dbXML
                dbCONxml.CommitTransaction()
            Case DatabaseDriver.dbOLEDB
                dbCONoledb.CommitTransaction()
            Case Else
                ' nothing 
        End Select
    End Sub

    ''' <summary>
    ''' Rolls back on the backend chosen by dbDriver at call time; dbRecordset and dbNotConfigured
    ''' do nothing.
    ''' </summary>
    Public Sub RollbackTransaction()
        'actions
        Select Case dbDriver
            Case DatabaseDriver.dbText
                dbCONtext.RollbackTransaction()
            Case DatabaseDriver.dbOracleMS
                dbCONoracleMS.RollbackTransaction()
            Case DatabaseDriver.dbOracleOLEDB
                dbCONoracleOLEDB.RollbackTransaction()
            Case DatabaseDriver.dbOracle
                dbCONoracle.RollbackTransaction()
            Case DatabaseDriver.dbOdbc
                dbCONodbc.RollbackTransaction()
            Case DatabaseDriver.dbSQLserver
                dbCONsqlserver.RollbackTransaction()
            Case DatabaseDriver.dbMYSQL
                dbCONmysql.RollbackTransaction()
            Case DatabaseDriver.dbXML
                dbCONxml.RollbackTransaction()
            Case DatabaseDriver.dbOLEDB
                dbCONoledb.RollbackTransaction()
            Case Else
                ' nothing 
        End Select
    End Sub

    ''' <summary>
    ''' Only the text backend provides Read; every other driver gets a new empty table named "empty"
    ''' with no columns or rows.
    ''' </summary>
    Public Function Read() As DataTable
        'actions
        Select Case dbDriver
            Case DatabaseDriver.dbText
                Return dbCONtext.Read()
            Case Else
                Return New DataTable("empty")
        End Select
    End Function

    ''' <summary>
    ''' Returns the active backend's table list; dbRecordset is not handled and, like
    ''' dbNotConfigured, gets an empty table named "empty".
    ''' </summary>
    Public ReadOnly Property SchemaTables() As DataTable
        'return object variable
        Get
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    SchemaTables = dbCONtext.SchemaTables
                Case DatabaseDriver.dbOracleMS
                    SchemaTables = dbCONoracleMS.SchemaTables
                Case DatabaseDriver.dbOracleOLEDB
                    SchemaTables = dbCONoracleOLEDB.SchemaTables
                Case DatabaseDriver.dbOracle
                    SchemaTables = dbCONoracle.SchemaTables
                Case DatabaseDriver.dbOdbc
                    SchemaTables = dbCONodbc.SchemaTables
                Case DatabaseDriver.dbSQLserver
                    SchemaTables = dbCONsqlserver.SchemaTables
                Case DatabaseDriver.dbMYSQL
                    SchemaTables = dbCONmysql.SchemaTables
                Case DatabaseDriver.dbXML
                    SchemaTables = dbCONxml.SchemaTables
                Case DatabaseDriver.dbOLEDB
                    SchemaTables = dbCONoledb.SchemaTables
                Case Else
                    SchemaTables = New DataTable("empty") 'dbNotConfigured
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The optional table name is forwarded as given, including the default empty string, and the
    ''' backend decides what an empty name returns; dbRecordset gets the empty table.
    ''' </summary>
    Public ReadOnly Property SchemaColumns(Optional strTable As String = "") As DataTable
        'return object variable
        Get
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    SchemaColumns = dbCONtext.SchemaColumns(strTable)
                Case DatabaseDriver.dbOracleMS
                    SchemaColumns = dbCONoracleMS.SchemaColumns(strTable)
                Case DatabaseDriver.dbOracleOLEDB
                    SchemaColumns = dbCONoracleOLEDB.SchemaColumns(strTable)
                Case DatabaseDriver.dbOracle
                    SchemaColumns = dbCONoracle.SchemaColumns(strTable)
                Case DatabaseDriver.dbOdbc
                    SchemaColumns = dbCONodbc.SchemaColumns(strTable)
                Case DatabaseDriver.dbSQLserver
                    SchemaColumns = dbCONsqlserver.SchemaColumns(strTable)
                Case DatabaseDriver.dbMYSQL
                    SchemaColumns = dbCONmysql.SchemaColumns(strTable)
                Case DatabaseDriver.dbXML
                    SchemaColumns = dbCONxml.SchemaColumns(strTable)
                Case DatabaseDriver.dbOLEDB
                    SchemaColumns = dbCONoledb.SchemaColumns(strTable)
                Case Else
                    SchemaColumns = New DataTable("empty") 'dbNotConfigured
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Reads the text that QueryRecordset clears and fills, so after an empty QueryRecordset result
    ''' a non-empty value here means the query failed.
    ''' </summary>
    Public ReadOnly Property ErrorMessage() As String
        Get
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    ErrorMessage = dbCONtext.ErrorMessage
                Case DatabaseDriver.dbOracleMS
                    ErrorMessage = dbCONoracleMS.ErrorMessage
                Case DatabaseDriver.dbOracleOLEDB
                    ErrorMessage = dbCONoracleOLEDB.ErrorMessage
                Case DatabaseDriver.dbOracle
                    ErrorMessage = dbCONoracle.ErrorMessage
                Case DatabaseDriver.dbOdbc
                    ErrorMessage = dbCONodbc.ErrorMessage
                Case DatabaseDriver.dbSQLserver
                    ErrorMessage = dbCONsqlserver.ErrorMessage
                Case DatabaseDriver.dbMYSQL
                    ErrorMessage = dbCONmysql.ErrorMessage
                Case DatabaseDriver.dbXML
                    ErrorMessage = dbCONxml.ErrorMessage
                Case DatabaseDriver.dbOLEDB
                    ErrorMessage = dbCONoledb.ErrorMessage
                Case DatabaseDriver.dbRecordset
                    ErrorMessage = dbCONrecordset.ErrorMessage
                Case Else
                    ' With no backend configured there is no object to ask, so a fixed text is
                    ' returned.
                    ErrorMessage = "Unknown Database Error!" 'dbNotConfigured
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Reports the active backend's own state; with dbNotConfigured it is False, so a False here
    ''' can also mean no driver was chosen.
    ''' </summary>
    Public ReadOnly Property isOpen() As Boolean
        Get
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    isOpen = dbCONtext.isOpen
                Case DatabaseDriver.dbOracleMS
                    isOpen = dbCONoracleMS.isOpen
                Case DatabaseDriver.dbOracleOLEDB
                    isOpen = dbCONoracleOLEDB.isOpen
                Case DatabaseDriver.dbOracle
                    isOpen = dbCONoracle.isOpen
                Case DatabaseDriver.dbOdbc
                    isOpen = dbCONodbc.isOpen
                Case DatabaseDriver.dbSQLserver
                    isOpen = dbCONsqlserver.isOpen
                Case DatabaseDriver.dbMYSQL
                    isOpen = dbCONmysql.isOpen
                Case DatabaseDriver.dbXML
                    isOpen = dbCONxml.isOpen
                Case DatabaseDriver.dbOLEDB
                    isOpen = dbCONoledb.isOpen
                Case DatabaseDriver.dbRecordset
                    isOpen = dbCONrecordset.isOpen
                Case Else
                    isOpen = False    'dbNotConfigured
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Reads the backend's flag, which Query and the other backend calls maintain; it is
    ''' independent of this class's isNonQuery field, and dbRecordset returns False here.
    ''' </summary>
    Public ReadOnly Property DatabaseIsNonQuery() As Boolean
        Get
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    DatabaseIsNonQuery = dbCONtext.isNonQuery
                Case DatabaseDriver.dbOracleMS
                    DatabaseIsNonQuery = dbCONoracleMS.isNonQuery
                Case DatabaseDriver.dbOracleOLEDB
                    DatabaseIsNonQuery = dbCONoracleOLEDB.isNonQuery
                Case DatabaseDriver.dbOracle
                    DatabaseIsNonQuery = dbCONoracle.isNonQuery
                Case DatabaseDriver.dbOdbc
                    DatabaseIsNonQuery = dbCONodbc.isNonQuery
                Case DatabaseDriver.dbSQLserver
                    DatabaseIsNonQuery = dbCONsqlserver.isNonQuery
                Case DatabaseDriver.dbMYSQL
                    DatabaseIsNonQuery = dbCONmysql.isNonQuery
                Case DatabaseDriver.dbXML
                    DatabaseIsNonQuery = dbCONxml.isNonQuery
                Case DatabaseDriver.dbOLEDB
                    DatabaseIsNonQuery = dbCONoledb.isNonQuery
                Case Else
                    DatabaseIsNonQuery = False    'dbNotConfigured
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Reads the backend's count from its own operations, while the AffectedRecords field holds the
    ''' row count of the last QueryRecordset; dbRecordset and dbNotConfigured return 0.
    ''' </summary>
    Public ReadOnly Property DatabaseAffectedRecords() As Int32
        Get
            Select Case dbDriver
                Case DatabaseDriver.dbText
                    DatabaseAffectedRecords = dbCONtext.AffectedRecords
                Case DatabaseDriver.dbOracleMS
                    DatabaseAffectedRecords = dbCONoracleMS.AffectedRecords
                Case DatabaseDriver.dbOracleOLEDB
                    DatabaseAffectedRecords = dbCONoracleOLEDB.AffectedRecords
                Case DatabaseDriver.dbOracle
                    DatabaseAffectedRecords = dbCONoracle.AffectedRecords
                Case DatabaseDriver.dbOdbc
                    DatabaseAffectedRecords = dbCONodbc.AffectedRecords
                Case DatabaseDriver.dbSQLserver
                    DatabaseAffectedRecords = dbCONsqlserver.AffectedRecords
                Case DatabaseDriver.dbMYSQL
                    DatabaseAffectedRecords = dbCONmysql.AffectedRecords
                Case DatabaseDriver.dbXML
                    DatabaseAffectedRecords = dbCONxml.AffectedRecords
                Case DatabaseDriver.dbOLEDB
                    DatabaseAffectedRecords = dbCONoledb.AffectedRecords
                Case Else
                    DatabaseAffectedRecords = 0
            End Select
        End Get
    End Property

End Class
