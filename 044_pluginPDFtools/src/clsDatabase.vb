' Wraps a set of database connection classes behind one object: dbDriver picks the wrapper, and
' every member forwards to that wrapper through a Select Case on the enum. All wrappers are built
' when the object is created, but only the selected one is opened, queried, inspected or closed.
' The usual order is to set dbDriver, configure the chosen wrapper through its public field, read
' Open, run Query and then Close. The record-cursor members keep no link to the wrappers; they
' only move intCurrentRecord and compare it with intNumrec.
Imports System.Runtime.InteropServices
Imports pluginPDFtools.modDatabaseObjectsPlugins.DatabaseDriver

<ComVisible(False)> _
Class clsDatabase

    ''' <summary>
    ''' Decides which wrapper each member forwards to. Changing it while a connection is open leaves
    ''' the old wrapper open, because Close only reaches the wrapper that dbDriver names at that
    ''' moment.
    ''' </summary>
    Public dbDriver As DatabaseDriver
    ''' <summary>
    ''' Every wrapper is created eagerly with New, so each field is non-null from construction on.
    ''' Callers set DataSource, Username, Password and the timeouts on the matching field directly,
    ''' since this class has no setters that forward them.
    ''' </summary>
    Public dbCONoraclems As New DatabaseORACLEmicrosoft
    Public dbCONoracleoledb As New DatabaseORACLE
    Public dbCONoracle As New DatabaseORACLEoledb
    Public dbCONodbc As New DatabaseODBC
    Public dbCONsqlserver As New DatabaseSQLSERVER
    Public dbCONmysql As New DatabaseMYSQL
    Public dbCONxml As New DatabaseXML
    Public dbCONoledb As New DatabaseOLEDB
    Public dbCONexportODBC As New DatabaseODBCexport
    Public dbCONexportSQLserver As New DatabaseSQLSERVERexport
    Public dbCONOdbcXML As New DatabaseODBCxml
    Public dbCONSqlserverXML As New DatabaseSQLSERVERxml


    Public strHandle As String = ""
    Public strDescription As String = ""
    ''' <summary>
    ''' No member of this class hands these two values to a wrapper. A timeout only takes effect
    ''' when it is set on the chosen wrapper's own ConnectionTimeout or QueryTimeout.
    ''' </summary>
    Public intConnectionTimeout As Integer = 30
    Public intQueryTimeout As Integer = 300
    Public rsTable1 As DataTable
    Public rsTable2 As DataTable
    ''' <summary>
    ''' Row count used by isEOF as the upper bound for intCurrentRecord; nothing in this class
    ''' assigns it.
    ''' </summary>
    Public intNumrec As Long
    Public intNumrec2 As Long
    ''' <summary>
    ''' Zero-based position of the current row; 0 means the first row.
    ''' </summary>
    Public intCurrentRecord As Long = 0

    ''' <summary>
    ''' Closes only the wrapper selected by dbDriver. A driver value with no case here does nothing
    ''' at all.
    ''' </summary>
    Public Sub Close()
        Select Case dbDriver
            Case DatabaseDriver.dbmsOracle
                dbCONoraclems.Close()
            Case DatabaseDriver.dbOracleODP
                dbCONoledb.Close()
            Case DatabaseDriver.dbOracle
                dbCONoracle.Close()
            Case DatabaseDriver.dbOdbc
                dbCONodbc.Close()
            Case DatabaseDriver.dbSQLserver
                dbCONsqlserver.Close()
            Case DatabaseDriver.dbMYSQL
                dbCONmysql.Close()
            Case DatabaseDriver.dbXML
                dbCONxml.Close()
            Case DatabaseDriver.dbOLEDB
                dbCONoledb.Close()
            Case DatabaseDriver.dbExportODBC
                dbCONexportODBC.Close()
            Case DatabaseDriver.dbExportSQLSERVER
                dbCONexportSQLserver.Close()
            Case DatabaseDriver.dbSQLSERVERxml
                dbCONSqlserverXML.Close()
            Case DatabaseDriver.dbODBCxml
                dbCONOdbcXML.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Verarbeitet ein Abfrage (SELECT)
    ''' </summary>
    Public Function Query(ByVal strQuery As String) As Boolean

        ' Returns the wrapper's own success flag. On failure the reason is read through
        ' ErrorMessage, which forwards to the same wrapper.
        Select Case dbDriver
            Case DatabaseDriver.dbmsOracle
                Return dbCONoraclems.Query(strQuery)
            Case DatabaseDriver.dbOracleODP
                Return dbCONoledb.Query(strQuery)
            Case DatabaseDriver.dbOracle
                Return dbCONoracle.Query(strQuery)
            Case DatabaseDriver.dbOdbc
                Return dbCONodbc.Query(strQuery)
            Case DatabaseDriver.dbExportODBC
                Return dbCONexportODBC.Query(strQuery)
            Case DatabaseDriver.dbSQLserver
                Return dbCONsqlserver.Query(strQuery)
            Case DatabaseDriver.dbExportSQLSERVER
                Return dbCONexportSQLserver.Query(strQuery)
            Case DatabaseDriver.dbMYSQL
                Return dbCONmysql.Query(strQuery)
            Case DatabaseDriver.dbXML
                Return dbCONxml.Query(strQuery)
            Case DatabaseDriver.dbOLEDB
                Return dbCONoledb.Query(strQuery)
            Case DatabaseDriver.dbSQLSERVERxml
                Return dbCONSqlserverXML.Query(strQuery)
        End Select

        ' Reached when dbDriver has no case above. No query runs and no error message is set, so
        ' ErrorMessage still shows whatever that wrapper last stored.
        Return False

    End Function

    ''' <summary>
    ''' Verarbeitet eine 2. Abfrage (SELECT)
    ''' </summary>
    Public Function Query2(ByVal strQuery As String) As Boolean

        ' A second, independent result set is forwarded for only three drivers. Every other driver
        ' gets False and runs no query.
        Select Case dbDriver
            Case DatabaseDriver.dbOdbc
                Return dbCONodbc.Query2(strQuery)
            Case DatabaseDriver.dbSQLserver
                Return dbCONsqlserver.Query2(strQuery)
            Case DatabaseDriver.dbOracleODP
                Return dbCONoracleoledb.Query2(strQuery)
        End Select

        Return False

    End Function

    ''' <summary>
    ''' Liefert die Liste aller Tabellen der Schema
    ''' </summary>
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' When dbDriver matches no case, an empty DataTable comes back instead of an
            ' exception, so the caller cannot tell an unknown driver from a schema with no tables.
            Select Case dbDriver
                Case DatabaseDriver.dbmsOracle
                    Return dbCONoraclems.SchemaTables
                Case DatabaseDriver.dbOracleODP
                    Return dbCONoledb.SchemaTables
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.SchemaTables
                Case DatabaseDriver.dbOdbc
                    Return dbCONodbc.SchemaTables
                Case DatabaseDriver.dbExportODBC
                    Return dbCONexportODBC.SchemaTables
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.SchemaTables
                Case DatabaseDriver.dbExportSQLSERVER
                    Return dbCONexportSQLserver.SchemaTables
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.SchemaTables
                Case DatabaseDriver.dbXML
                    Return dbCONxml.SchemaTables
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.SchemaTables
                Case DatabaseDriver.dbSQLSERVERxml
                    Return dbCONSqlserverXML.SchemaTables
                Case DatabaseDriver.dbODBCxml
                    Return dbCONOdbcXML.SchemaTables
                Case Else
                    Return New DataTable
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Liefert, je nach Tabelle, die Columns
    ''' Für ODBCxml und SQLSERVERxml gemäß sRestrictions
    ''' </summary>
    Public ReadOnly Property SchemaColumns(
            Optional ByVal sRestrictions As String() = Nothing,
            Optional ByVal strTable As String = "") As DataTable
        Get
            ' sRestrictions is used only by the two xml drivers, and strTable only by dbOracleODP,
            ' dbSQLserver, dbMYSQL, dbXML and dbOLEDB. The remaining drivers ignore both arguments
            ' and return the columns of every table.
            Select Case dbDriver
                Case DatabaseDriver.dbmsOracle
                    Return dbCONoraclems.SchemaColumns
                Case DatabaseDriver.dbOracleODP
                    Return dbCONoledb.SchemaColumns(strTable)
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.SchemaColumns
                Case DatabaseDriver.dbOdbc
                    Return dbCONodbc.SchemaColumns
                Case DatabaseDriver.dbExportODBC
                    Return dbCONexportODBC.SchemaColumns
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.SchemaColumns(strTable)
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.SchemaColumns(strTable)
                Case DatabaseDriver.dbXML
                    Return dbCONxml.SchemaColumns(strTable)
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.SchemaColumns(strTable)
                Case DatabaseDriver.dbODBCxml
                    Return dbCONOdbcXML.SchemaColumns(sRestrictions)
                Case DatabaseDriver.dbSQLSERVERxml
                    Return dbCONSqlserverXML.SchemaColumns(sRestrictions)
                Case Else
                    Return New DataTable
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Gibt Aufschluss ob Db.connection Offen ist
    ''' </summary>
    Public ReadOnly Property isOpen() As Boolean
        Get
            ' Returns the wrapper's stored flag rather than asking the server. The Oracle wrappers
            ' shown set that flag only in Open and clear it in Close.
            Select Case dbDriver
                Case DatabaseDriver.dbmsOracle
                    Return dbCONoraclems.isOpen
                Case DatabaseDriver.dbOracleODP
                    Return dbCONoledb.isOpen
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.isOpen
                Case DatabaseDriver.dbOdbc
                    Return dbCONodbc.isOpen
                Case DatabaseDriver.dbExportODBC
                    Return dbCONexportODBC.isOpen
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.isOpen
                Case DatabaseDriver.dbExportSQLSERVER
                    Return dbCONexportSQLserver.isOpen
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.isOpen
                Case DatabaseDriver.dbXML
                    Return dbCONxml.isOpen
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.isOpen
                Case DatabaseDriver.dbSQLSERVERxml
                    Return dbCONSqlserverXML.isOpen
                Case DatabaseDriver.dbODBCxml
                    Return dbCONOdbcXML.isOpen
            End Select

            Return False

        End Get
    End Property

    ''' <summary>
    ''' Öffnet die Datenbank Connection, liefert True bei Erfolg
    ''' </summary>
    Public ReadOnly Property Open() As Boolean
        Get
            ' Reading this property opens a connection, so every read (including one from a
            ' debugger watch) reconnects. The Oracle wrappers shown close their previous
            ' connection before opening a new one. A driver with no case gets False.
            Select Case dbDriver
                Case DatabaseDriver.dbmsOracle
                    Return dbCONoraclems.Open()
                Case DatabaseDriver.dbOracleODP
                    Return dbCONoledb.Open()
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.Open()
                Case DatabaseDriver.dbOdbc
                    Return dbCONodbc.Open()
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.Open()
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.Open()
                Case DatabaseDriver.dbXML
                    Return dbCONxml.Open(False)
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.Open()
                Case DatabaseDriver.dbExportODBC
                    Return dbCONexportODBC.Open()
                Case DatabaseDriver.dbExportSQLSERVER
                    Return dbCONexportSQLserver.Open()
                Case DatabaseDriver.dbSQLSERVERxml
                    Return dbCONSqlserverXML.Open()
                Case DatabaseDriver.dbODBCxml
                    Return dbCONOdbcXML.Open()
            End Select

            Return False

        End Get
    End Property


    ''' <summary>
    ''' lädt den Inhalt als Dataset
    ''' </summary>
    Public ReadOnly Property ReadDataset() As DataSet
        Get
            ' Only three drivers return data here, and dbOracleODP and dbOLEDB both read from
            ' dbCONoledb. Every other driver gets a new, empty DataSet.
            Select Case dbDriver
                Case DatabaseDriver.dbOracleODP
                    Return dbCONoledb.ReadDataset
                Case DatabaseDriver.dbXML
                    Return dbCONxml.ReadDataset
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.ReadDataset
                Case Else
                    Return New DataSet
            End Select
        End Get
    End Property

    Public ReadOnly Property ErrorMessage() As String
        Get
            ' The Case Else text is the only message this class produces itself; every other
            ' message comes from the selected wrapper.
            Select Case dbDriver
                Case DatabaseDriver.dbmsOracle
                    Return dbCONoraclems.ErrorMessage
                Case DatabaseDriver.dbOracleODP
                    Return dbCONoledb.ErrorMessage
                Case DatabaseDriver.dbOracle
                    Return dbCONoracle.ErrorMessage
                Case DatabaseDriver.dbOdbc
                    Return dbCONodbc.ErrorMessage
                Case DatabaseDriver.dbExportODBC
                    Return dbCONexportODBC.ErrorMessage
                Case DatabaseDriver.dbSQLserver
                    Return dbCONsqlserver.ErrorMessage
                Case DatabaseDriver.dbExportSQLSERVER
                    Return dbCONexportSQLserver.ErrorMessage
                Case DatabaseDriver.dbMYSQL
                    Return dbCONmysql.ErrorMessage
                Case DatabaseDriver.dbXML
                    Return dbCONxml.ErrorMessage
                Case DatabaseDriver.dbOLEDB
                    Return dbCONoledb.ErrorMessage
                Case DatabaseDriver.dbSQLSERVERxml
                    Return dbCONSqlserverXML.ErrorMessage
                Case DatabaseDriver.dbODBCxml
                    Return dbCONOdbcXML.ErrorMessage
                Case Else
                    Return "ERROR: Database-driver not set!"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' zum nächsten Datensatz der Datatable wechseln
    ''' </summary>
    Public Sub MoveNext()
        ' No upper bound is checked here; isEOF is the only guard against stepping past intNumrec.
        intCurrentRecord += 1
    End Sub

    ''' <summary>
    ''' die resultierende Datatable an den Beginn zurücksetzen (1. Zeile)
    ''' </summary>
    Public Sub MoveFirst()
        intCurrentRecord = 0
    End Sub

    ''' <summary>
    ''' Datatable auf bestimmten Datensatzposition setzen
    ''' </summary>
    Public Sub MoveTo(ByVal intRecnum As Integer)
        ' Takes any Integer, including a negative one, and widens it to the Long field without a
        ' range check.
        intCurrentRecord = intRecnum
    End Sub

    ''' <summary>
    ''' Statusabfrage, ob EOF für die Datatable
    ''' </summary>
    Public Function isEOF() As Boolean
        ' Because positions are zero-based, with intNumrec = 3 positions 0, 1 and 2 give False and
        ' position 3 gives True (3 + 1 > 3). With intNumrec = 0 it is True at position 0.
        If (intCurrentRecord + 1) > intNumrec Then Return True
        Return False
    End Function

End Class
