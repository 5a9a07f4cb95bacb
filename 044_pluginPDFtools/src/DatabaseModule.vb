' Wraps four ADO.NET providers (ODBC, SQL Server, MySQL and OLE DB) in classes that share one
' pattern: callers set connection details through write-only properties, call Open to build a
' connection string and connect, then call Query to run SQL and Read to get the live data reader.
' No public method here reports failure by throwing; Open and the query methods catch the
' exception, keep its message in ErrorMessage and return False. Open calls Close before it creates
' the new connection, so reopening releases the earlier connection and reader. ODBC and SQL Server
' add a second reader slot through Query2 and Read2, and OLE DB can also load a whole result into
' a DataSet through QueryTable.
#Region "Imports"

Imports System.Data.Odbc
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

#End Region

''' <summary>
''' ODBC wrapper holding one connection and two independent reader slots. ComVisible(False) keeps
''' the class out of COM exposure even when the assembly is COM visible.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseODBC

#Region "Variables"

    Private dbCon As OdbcConnection
    Private dbRead As OdbcDataReader
    ''' <summary>
    ''' Second reader, filled only by Query2, so rows from Query can still be read while another
    ''' statement runs.
    ''' </summary>
    Private dbRead2 As OdbcDataReader
    Private dbTrans As OdbcTransaction

    ''' <summary>
    ''' Both timeouts are in seconds, as ADO.NET defines them. The connect timeout is read only by
    ''' Open and the query timeout by each new command, so a change takes effect on the next Open or
    ''' the next query.
    ''' </summary>
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300

    ''' <summary>
    ''' Set True only after dbCon.Open succeeds and cleared by Close. It records the last call made
    ''' here and does not follow the state of the server link.
    ''' </summary>
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""

    ''' <summary>
    ''' Marks that a Query reader exists, so a later Query closes it before replacing it. Open
    ''' resets both flags.
    ''' </summary>
    Private lReadOpen As Boolean = False
    Private lReadOpen2 As Boolean = False

#End Region

#Region "Properties"

    ' ************************************************************************************************
    ' ** Getters
    ' ************************************************************************************************

    ReadOnly Property ErrorMessage As String
        Get
            Return lErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' Not wrapped in Try, so if Open has not succeeded, the exception reaches the caller instead
    ''' of ErrorMessage.
    ''' </summary>
    ReadOnly Property SchemaTables As DataTable
        Get
            Return dbCon.GetSchema(OdbcMetaDataCollectionNames.Tables)
        End Get
    End Property

    ReadOnly Property SchemaColumns As DataTable
        Get
            Return dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns)
        End Get
    End Property

    ''' <summary>
    ''' Exposes the live connection for work the wrapper does not cover. Each Open replaces the
    ''' object, so a reference kept from before points to the old, disposed connection.
    ''' </summary>
    ReadOnly Property Connection As OdbcConnection
        Get
            Return dbCon
        End Get
    End Property

    ' ************************************************************************************************
    ' ** Setters
    ' ************************************************************************************************

    WriteOnly Property DataSource As String
        Set(value As String)
            lDataSource = value
        End Set
    End Property

    WriteOnly Property Username As String
        Set(value As String)
            lUsername = value
        End Set
    End Property

    WriteOnly Property Password As String
        Set(value As String)
            lPassword = value
        End Set
    End Property

    WriteOnly Property Database As String
        Set(value As String)
            lDatabase = value
        End Set
    End Property

    ' ************************************************************************************************
    ' ** Get-setters
    ' ************************************************************************************************

    ReadOnly Property isOpen As Boolean
        Get
            Return lOpen
        End Get
    End Property


    ''' <summary>
    ''' Applied to the connection in Open before it connects, so it limits the connect attempt
    ''' itself.
    ''' </summary>
    WriteOnly Property ConnectionTimeout As Integer
        Set(value As Integer)
            dbConnectTimeout = value
        End Set
    End Property

    ''' <summary>
    ''' Copied into each command created by Query and Query2.
    ''' </summary>
    WriteOnly Property QueryTimeout As Integer
        Set(value As Integer)
            dbQueryTimeout = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns True once connected. On failure it returns False with ErrorMessage set, and isOpen
    ''' stays False when the failure came after the Close call.
    ''' </summary>
    Public Function Open() As Boolean
        Try
            ' Cleared so neither reader slot is treated as open on the connection about to be
            ' created.
            lReadOpen = False
            lReadOpen2 = False

            ' Only the DSN is always written. User, password and database are added only when not
            ' empty, so omitted values fall back to whatever the DSN itself holds. User and password
            ' go through the builder, which braces one that holds a ';'.
            Dim csb As New OdbcConnectionStringBuilder("DSN=" & lDataSource & ";")

            If lUsername <> "" Then csb("UID") = lUsername
            If lPassword <> "" Then csb("PWD") = lPassword
            ' The builder's string ends without ';', so one is added before DATABASE is joined by
            ' plain concatenation. With DSN Sales, no user or password and database Stock, the
            ' string is the DSN entry followed by ";DATABASE=Stock;".
            Dim sConnectionString As String = csb.ConnectionString & ";"
            If lDatabase <> "" Then sConnectionString += "DATABASE=" & lDatabase & ";"

            ' Releases the previous reader, connection and transaction first. Close also clears
            ' lOpen, so a reopen that then fails reports isOpen False.
            Me.Close()
            dbCon = New OdbcConnection(sConnectionString)
            ' Must be set before dbCon.Open, because it governs how long that open waits.
            dbCon.ConnectionTimeout = dbConnectTimeout
            dbCon.Open()
        Catch ex As Exception
            lErrorMessage = ex.Message
            Return False
        End Try

        lOpen = True

        Return True

    End Function

    ''' <summary>
    ''' Closes the first reader, then the connection, then disposes the transaction. Errors are
    ''' swallowed so that Close can be called at any point, even before any Open.
    ''' </summary>
    Public Sub Close()

        Try
            ' The reader is closed before its connection and set to Nothing, so Read returns
            ' Nothing after Close.
            If dbRead IsNot Nothing Then
                dbRead.Close()
                dbRead = Nothing
            End If
            If dbCon IsNot Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If dbTrans IsNot Nothing Then
                dbTrans.Dispose()
            End If
        Catch ex As Exception
            ' We don' t want to show an error

        Finally
            ' Runs even when a close or dispose throws, so isOpen is False after every Close.
            lOpen = False
        End Try

    End Sub

    ''' <summary>
    ''' Closes the reader left by the previous Query, runs the new statement and keeps its reader
    ''' for Read. On failure dbRead still refers to the earlier, closed reader, so check the result
    ''' before calling Read.
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Try
            ' The earlier reader is closed before the new command runs, so its remaining rows are
            ' discarded and its results are gone after this call.
            If dbRead IsNot Nothing Then
                If Not dbRead.IsClosed Then dbRead.Close()
            End If
            Dim dbCmd As New OdbcCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout

            If lReadOpen Then dbRead.Close()

            ' ExecuteReader yields a forward-only reader positioned before the first row, so the
            ' caller must call Read on it to reach each row.
            dbRead = dbCmd.ExecuteReader
            lReadOpen = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Hands out the reader itself, not a copy of its rows. The next Query, Open or Close closes it
    ''' under the caller.
    ''' </summary>
    Public Function Read() As OdbcDataReader

        Return dbRead

    End Function

    ''' <summary>
    ''' Same steps as Query on the second slot, so a caller can walk the rows of Read while running
    ''' a per-row lookup through Query2 and Read2. Whether the driver allows both readers at once
    ''' depends on the ODBC driver.
    ''' </summary>
    Public Function Query2(ByVal sqlQuery As String) As Boolean
        Try
            If dbRead2 IsNot Nothing Then
                If Not dbRead2.IsClosed Then dbRead2.Close()
            End If
            Dim dbCmd As New OdbcCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout

            If lReadOpen2 Then dbRead2.Close()

            dbRead2 = dbCmd.ExecuteReader
            lReadOpen2 = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Nothing until Query2 first succeeds. Close leaves this slot untouched.
    ''' </summary>
    Public Function Read2() As OdbcDataReader

        Return dbRead2

    End Function

#End Region

End Class

''' <summary>
''' SQL Server wrapper. It matches the ODBC class but adds integrated or SQL login, a timed Open and
''' filtered column schema. Error messages carry the name of the failing method.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseSQLSERVER

#Region "Variables"

    Private dbCon As SqlConnection
    Private dbTrans As SqlTransaction
    Private dbRead As SqlDataReader
    Private dbRead2 As SqlDataReader
    ''' <summary>
    ''' Disposed in Close.
    ''' </summary>
    Private dbDataset As DataSet

    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    ''' <summary>
    ''' True writes Integrated Security=True and ignores Username and Password. False sends the
    ''' stored user and password as a SQL login.
    ''' </summary>
    Private dbUseLogonIdentity As Boolean = True
    ''' <summary>
    ''' Written as Persist Security Info. When False, SqlClient drops the password from the
    ''' connection's ConnectionString once the connection is open.
    ''' </summary>
    Private dbPersistSecurityInfo As Boolean = False

    Private lOpen As Boolean = False
    Private lServer As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    ''' <summary>
    ''' Milliseconds the last Open took. Open resets it to 0 at its start, so after a failed Open it
    ''' reads 0.
    ''' </summary>
    Private lLastTimeDuration As Integer

    Private lReadOpen As Boolean = False
    Private lReadOpen2 As Boolean = False

#End Region

#Region "Properties"

    ' ************************************************************************************************
    ' ** Getters
    ' ************************************************************************************************

    ReadOnly Property LastDuration As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property

    ReadOnly Property isNonQuery As Boolean
        Get
            Return False
        End Get
    End Property

    ReadOnly Property AffectedRecords As Integer
        Get
            Return lAffectedRecords
        End Get
    End Property

    ReadOnly Property ErrorMessage As String
        Get
            Return lErrorMessage
        End Get
    End Property

    ReadOnly Property SchemaTables As DataTable
        Get
            Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Tables)
        End Get
    End Property

    ''' <summary>
    ''' The restriction array follows the SqlClient Columns order of catalog, schema, table and
    ''' column, and Nothing leaves a position unfiltered. SchemaColumns("Orders") returns the
    ''' columns of every table named Orders in any schema, while an empty name returns all columns.
    ''' </summary>
    ReadOnly Property SchemaColumns(Optional tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns)
            Else
                Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    ReadOnly Property Connection As SqlConnection
        Get
            Return dbCon
        End Get
    End Property

    ' ************************************************************************************************
    ' ** Setters
    ' ************************************************************************************************

    WriteOnly Property Server As String
        Set(value As String)
            lServer = value
        End Set
    End Property

    WriteOnly Property Username As String
        Set(value As String)
            lUsername = value
        End Set
    End Property

    WriteOnly Property Password As String
        Set(value As String)
            lPassword = value
        End Set
    End Property

    WriteOnly Property Database As String
        Set(value As String)
            lDatabase = value
        End Set
    End Property

    ' ************************************************************************************************
    ' ** Get-setters
    ' ************************************************************************************************

    ReadOnly Property isOpen As Boolean
        Get
            Return lOpen
        End Get
    End Property

    ''' <summary>
    ''' Read only by Open, so set it before Open.
    ''' </summary>
    WriteOnly Property UseLogonIdentity As Boolean
        Set(value As Boolean)
            dbUseLogonIdentity = value
        End Set
    End Property

    WriteOnly Property PersisSecurityInfo As Boolean
        Set(value As Boolean)
            dbPersistSecurityInfo = value
        End Set
    End Property

    WriteOnly Property ConnectionTimeout As Integer
        Set(value As Integer)
            dbConnectTimeout = value
        End Set
    End Property

    WriteOnly Property QueryTimeout As Integer
        Set(value As Integer)
            dbQueryTimeout = value
        End Set
    End Property

    ' ************************************************************************************************
    ' ** End Declarations
    ' ************************************************************************************************

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Builds the connection string by hand, opens it and records the time taken. On failure it
    ''' returns False with "[Open] " ahead of the exception message.
    ''' </summary>
    Public Function Open() As Boolean
        Try
            lLastTimeDuration = 0
            Dim dbStartTime As Date = Now

            Dim sConnectionString As String

            ' SqlConnection.ConnectionTimeout cannot be assigned, so the timeout goes into the
            ' string. MultipleActiveResultSets=True lets the readers from Query and Query2 stay
            ' open together on one connection.
            sConnectionString = "Connection Timeout=" & dbConnectTimeout.ToString & ";" & _
                                "Data Source=" & lServer & ";" & _
                                "Initial Catalog=" & lDatabase & ";" & _
                                "MultipleActiveResultSets=True;"


            If dbPersistSecurityInfo Then
                sConnectionString += "Persist Security Info=True;"
            Else
                sConnectionString += "Persist Security Info=False;"
            End If

            ' With integrated security, Username and Password are never added to the string.
            If dbUseLogonIdentity Then
                sConnectionString += "Integrated Security=True;"
            Else
                ' Added through the builder, which quotes a value that holds a ';' or a quote.
                Dim csb As New SqlConnectionStringBuilder(sConnectionString)
                csb.UserID = lUsername
                csb.Password = lPassword
                sConnectionString = csb.ConnectionString
            End If

            ' Close runs after dbStartTime is taken, so LastDuration includes releasing the old
            ' connection as well as opening the new one.
            Me.Close()
            dbCon = New SqlConnection(sConnectionString)
            dbCon.Open()

            Dim dbDuration As TimeSpan = Now.Subtract(dbStartTime)
            ' Whole milliseconds of the span; an open taking 1 min 2.5 s gives 62500.
            lLastTimeDuration = CInt(dbDuration.TotalMilliseconds)

        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

        lOpen = True

        Return True

    End Function

    ''' <summary>
    ''' Same order as the ODBC Close, with the DataSet also disposed. Exceptions are swallowed and
    ''' lOpen is cleared in Finally.
    ''' </summary>
    Public Sub Close()

        Try
            If dbRead IsNot Nothing Then
                dbRead.Close()
                dbRead = Nothing
            End If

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
            ' We don' t want to show an error

        Finally
            lOpen = False
        End Try

    End Sub

    ''' <summary>
    ''' On failure ErrorMessage gets the "[Query] " prefix, and dbRead keeps the previous, closed
    ''' reader.
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Try
            If dbRead IsNot Nothing Then
                If Not dbRead.IsClosed Then dbRead.Close()
            End If
            Dim dbCmd As New SqlCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout

            If lReadOpen Then dbRead.Close()

            dbRead = dbCmd.ExecuteReader
            lReadOpen = True
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        End Try

        Return True

    End Function

    Public Function Read() As SqlDataReader

        Return dbRead

    End Function

    ''' <summary>
    ''' Relies on MultipleActiveResultSets in the connection string, so this reader can be open
    ''' while the one from Query is still being read.
    ''' </summary>
    Public Function Query2(ByVal sqlQuery As String) As Boolean
        Try
            If dbRead2 IsNot Nothing Then
                If Not dbRead2.IsClosed Then dbRead2.Close()
            End If
            Dim dbCmd As New SqlCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout

            If lReadOpen2 Then dbRead2.Close()

            dbRead2 = dbCmd.ExecuteReader
            lReadOpen2 = True
        Catch ex As Exception
            lErrorMessage = "[Query2] " & ex.Message
            Return False
        End Try

        Return True

    End Function

    Public Function Read2() As SqlDataReader

        Return dbRead2

    End Function

#End Region

End Class

''' <summary>
''' MySQL wrapper with a single reader slot. Open splits an optional port out of the server value
''' and sets pooling and timeouts in the connection string.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseMYSQL

#Region "Variables"

    Private dbCon As MySqlConnection
    Private dbTrans As MySqlTransaction
    ''' <summary>
    ''' Disposed in Close together with dbDataset.
    ''' </summary>
    Private dbAdapter As MySqlDataAdapter
    Private dbRead As MySqlDataReader
    Private dbDataset As DataSet

    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300

    Private lOpen As Boolean = False
    Private lServer As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""

    ''' <summary>
    ''' Only one flag, because this class keeps a single reader.
    ''' </summary>
    Private lReadOpen As Boolean = False

#End Region

#Region "Properties"

    ' ************************************************************************************************
    ' ** Getters
    ' ************************************************************************************************

    ReadOnly Property ErrorMessage As String
        Get
            Return lErrorMessage
        End Get
    End Property

    ReadOnly Property SchemaTables As DataTable
        Get
            ' Collection names are passed as plain strings to the MySQL provider's GetSchema.
            Return dbCon.GetSchema("TABLES")
        End Get
    End Property

    ReadOnly Property SchemaColumns(Optional tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                Return dbCon.GetSchema("COLUMNS")
            Else
                ' The third restriction is the table name. With a name such as Orders, only that
                ' table's columns come back.
                Return dbCon.GetSchema("COLUMNS", New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    ReadOnly Property Connection As MySqlConnection
        Get
            Return dbCon
        End Get
    End Property

    ' ************************************************************************************************
    ' ** Setters
    ' ************************************************************************************************

    WriteOnly Property Server As String
        Set(value As String)
            lServer = value
        End Set
    End Property

    WriteOnly Property Username As String
        Set(value As String)
            lUsername = value
        End Set
    End Property

    WriteOnly Property Password As String
        Set(value As String)
            lPassword = value
        End Set
    End Property

    WriteOnly Property Database As String
        Set(value As String)
            lDatabase = value
        End Set
    End Property

    ' ************************************************************************************************
    ' ** Get-setters
    ' ************************************************************************************************

    ReadOnly Property isOpen As Boolean
        Get
            Return lOpen
        End Get
    End Property

    WriteOnly Property ConnectionTimeout As Integer
        Set(value As Integer)
            dbConnectTimeout = value
        End Set
    End Property

    WriteOnly Property QueryTimeout As Integer
        Set(value As Integer)
            dbQueryTimeout = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns False with "[Open] " ahead of the message on failure. The connection only counts as
    ''' open after dbCon.Open returns.
    ''' </summary>
    Public Function Open() As Boolean
        Try
            lReadOpen = False

            Dim sPort As String = ""
            Dim sServer As String = lServer
            Dim sConnectionString As String

            ' A value such as "host:3307" gives server "host" and port "3307". Only the first two
            ' parts of the split are used, and without a colon no port key is written, so the
            ' provider's default port applies.
            If lServer.Contains(":") Then
                sServer = lServer.Split(New Char() {":"c})(0)
                sPort = lServer.Split(New Char() {":"c})(1)
            End If

            sConnectionString = "server=" & sServer & "; database=" & lDatabase & "; " & _
                "pooling=false; "
            If sPort <> "" Then sConnectionString += "port=" & sPort & "; "
            ' Allow zero datetime lets the provider return zero date values instead of failing to
            ' convert them. The default command timeout mirrors the per-command timeout that Query
            ' also sets.
            sConnectionString += "allow zero datetime=true; " & _
                "Connection Timeout=" & dbConnectTimeout.ToString & "; " & _
                "default command timeout=" & dbQueryTimeout.ToString
            ' User and password go through the builder, which quotes a value that holds a ';' or a
            ' quote.
            Dim csb As New MySqlConnectionStringBuilder(sConnectionString)
            ' UserID and Password are set even when empty, so blank credentials are sent as blank.
            csb.UserID = lUsername
            csb.Password = lPassword
            sConnectionString = csb.ConnectionString

            ' Releases the old reader, connection, transaction, DataSet and adapter before the new
            ' connection replaces them.
            Me.Close()
            dbCon = New MySqlConnection(sConnectionString)
            dbCon.Open()
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

        lOpen = True

        Return True

    End Function

    ''' <summary>
    ''' Besides the reader and connection, this Close also disposes the DataSet and adapter. Errors
    ''' are swallowed, and lOpen is cleared whatever happens.
    ''' </summary>
    Public Sub Close()

        Try
            If dbRead IsNot Nothing Then
                dbRead.Close()
                dbRead = Nothing
            End If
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
            If dbAdapter IsNot Nothing Then
                dbAdapter.Dispose()
            End If
        Catch ex As Exception
            ' We don' t want to show an error

        Finally
            lOpen = False
        End Try

    End Sub

    ''' <summary>
    ''' The MySQL provider allows only one open reader per connection, so the previous reader is
    ''' closed before the new command executes.
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Try
            If dbRead IsNot Nothing Then
                If Not dbRead.IsClosed Then dbRead.Close()
            End If
            Dim dbCmd As New MySqlCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout

            If lReadOpen Then dbRead.Close()

            dbRead = dbCmd.ExecuteReader
            lReadOpen = True
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Nothing before the first successful Query and after Close.
    ''' </summary>
    Public Function Read() As MySqlDataReader

        Return dbRead

    End Function

#End Region

End Class


''' <summary>
''' OLE DB wrapper taking a full connection string. Besides the streaming Query and Read, it can
''' load a whole result into memory through QueryTable and ReadDataset.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseOLEDB

#Region "Variables"

    Private dbCon As OleDbConnection
    Private dbTrans As OleDbTransaction
    Private dbRead As OleDbDataReader
    Private dbAdapter As OleDbDataAdapter
    Private dbDataset As DataSet

    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300

    Private lOpen As Boolean = False
    ''' <summary>
    ''' Holds the complete OLE DB connection string, provider included, and is passed unchanged to
    ''' the connection.
    ''' </summary>
    Private lDataSource As String = ""
    Private lErrorMessage As String = ""

    Private lReadOpen As Boolean = False

#End Region

#Region "Properties"

    ' ************************************************************************************************
    ' ** Getters
    ' ************************************************************************************************

    ReadOnly Property ErrorMessage As String
        Get
            Return lErrorMessage
        End Get
    End Property

    ReadOnly Property SchemaTables As DataTable
        Get
            ' OLE DB Tables restrictions are catalog, schema, table name and table type. "TABLE"
            ' in the fourth position limits the result to table entries of that type.
            Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, "TABLE"})
        End Get
    End Property

    ReadOnly Property SchemaColumns(Optional tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns)
            Else
                ' The Columns restrictions are catalog, schema, table and column, so the name
                ' filters on the table.
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    ReadOnly Property Connection As OleDbConnection
        Get
            Return dbCon
        End Get
    End Property

    ' ************************************************************************************************
    ' ** Setters
    ' ************************************************************************************************

    WriteOnly Property DataSource As String
        Set(value As String)
            lDataSource = value
        End Set
    End Property

    ' ************************************************************************************************
    ' ** Get-setters
    ' ************************************************************************************************

    ReadOnly Property isOpen As Boolean
        Get
            Return lOpen
        End Get
    End Property

    WriteOnly Property ConnectionTimeout As Integer
        Set(value As Integer)
            dbConnectTimeout = value
        End Set
    End Property

    WriteOnly Property QueryTimeout As Integer
        Set(value As Integer)
            dbQueryTimeout = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Opens the stored string directly, with no parsing or extra keys. On failure it returns False
    ''' with "[Open] " ahead of the message.
    ''' </summary>
    Public Function Open() As Boolean
        Try
            lReadOpen = False

            Me.Close()
            dbCon = New OleDbConnection(lDataSource)
            dbCon.Open()
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

        lOpen = True

        Return True

    End Function

    ''' <summary>
    ''' Closes the reader, then the connection, then disposes the transaction. The DataSet and
    ''' adapter from QueryTable are left as they are.
    ''' </summary>
    Public Sub Close()

        Try
            If dbRead IsNot Nothing Then
                dbRead.Close()
                dbRead = Nothing
            End If
            If dbCon IsNot Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If dbTrans IsNot Nothing Then
                dbTrans.Dispose()
            End If
        Catch ex As Exception
            ' We don' t want to show an error

        Finally
            lOpen = False
        End Try

    End Sub

    ''' <summary>
    ''' Works like the other wrappers' Query. On failure ErrorMessage gets the "[Query] " prefix and
    ''' dbRead keeps the earlier, closed reader.
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Try
            If dbRead IsNot Nothing Then
                If Not dbRead.IsClosed Then dbRead.Close()
            End If
            Dim dbCmd As New OleDbCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout

            If lReadOpen Then dbRead.Close()

            dbRead = dbCmd.ExecuteReader
            lReadOpen = True
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        End Try

        Return True

    End Function

    Public Function Read() As OleDbDataReader

        Return dbRead

    End Function

    ''' <summary>
    ''' Loads every row of the result into a new DataSet in memory instead of streaming it. Each
    ''' call replaces the adapter and DataSet, so ReadDataset always gives the result of the latest
    ''' call.
    ''' </summary>
    Public Function QueryTable(ByVal sqlQuery As String) As Boolean
        Try
            dbAdapter = New OleDbDataAdapter
            dbAdapter.SelectCommand = New OleDbCommand(sqlQuery, dbCon)
            dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout
            ' The select joins dbTrans when one is set. When it is Nothing, the command runs
            ' without a transaction.
            dbAdapter.SelectCommand.Transaction = dbTrans
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")
            ' Fill reads all result sets to the end and closes its own reader, so it does not take
            ' over the Query reader slot.
            dbAdapter.Fill(dbDataset)
            ' Fill names its first table "Table", and here it is renamed. A statement that returns
            ' no result set leaves Tables empty, which the count check guards against.
            If dbDataset.Tables.Count > 0 Then dbDataset.Tables(0).TableName = gInfo.ProductNameShort & "_DataTable"
        Catch ex As Exception
            lErrorMessage = "[QueryTable] " & ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Nothing before the first QueryTable. After a QueryTable whose Fill threw, it holds the new,
    ''' empty or partly filled DataSet.
    ''' </summary>
    Public Function ReadDataset() As DataSet

        Return dbDataset

    End Function

#End Region

End Class
