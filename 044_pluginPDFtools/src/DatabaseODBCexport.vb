' Wraps one ODBC connection for export code. The caller sets DataSource and, if needed, Username,
' Password, Database and the timeouts, calls Open, then runs each row-returning statement with
' Query and reads the rows through the OdbcDataReader from Read. The connection, the current
' reader and the command that produced it are fields shared by Open, Query and Close, so only one
' result set is live at a time, and each new Query or Open releases the previous one. Errors do
' not reach the caller as exceptions; the method returns False and the text is left in
' ErrorMessage.
Imports System.Data.Odbc

<System.Runtime.InteropServices.ComVisible(False)>
Class DatabaseODBCexport
    'This class provides methods and properties to connect and query an ODBC data source
    'using the ODBC interfaces.

    'Member variables
    Private dbCon As OdbcConnection
    Private dbRead As OdbcDataReader
    Private dbTrans As OdbcTransaction
    ''' <summary>
    ''' Command behind dbRead. It stays alive while its reader is being read and is disposed only
    ''' when the next Query replaces it or Close runs.
    ''' </summary>
    Private dbQueryCmd As OdbcCommand
    '
    Private dbConnectTimeout As Integer = 30
    ''' <summary>
    ''' Both timeouts are in seconds. dbConnectTimeout is applied to the connection before it opens,
    ''' and dbQueryTimeout to every command that Query creates.
    ''' </summary>
    Private dbQueryTimeout As Integer = 300
    '
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    ''' <summary>
    ''' Reset to 0 at the start of Open and Query and set only when they succeed, so it reads 0
    ''' after a failed call.
    ''' </summary>
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False
    ''' <summary>
    ''' Set once Query has produced a reader, so that the next Query closes that reader before
    ''' executing.
    ''' </summary>
    Private lReadOpen As Boolean = False
    Private lInteractive As Boolean = False
    '
    Public ReadOnly Property LastDuration() As Integer
        Get
            LastDuration = lLastTimeDuration
        End Get
    End Property
    '-----------------------------------------
    Public ReadOnly Property isNonQuery() As Boolean
        Get
            isNonQuery = lIsNonquery
        End Get
    End Property
    '-----------------------------------------
    '   Affected records (for NON-QUERY)
    '-----------------------------------------
    Public ReadOnly Property AffectedRecords() As Integer
        Get
            AffectedRecords = lAffectedRecords
        End Get
    End Property
    '-----------------------------------------
    '   Last error message
    '-----------------------------------------
    Public ReadOnly Property ErrorMessage() As String
        Get
            ErrorMessage = lErrorMessage
        End Get
    End Property
    '-----------------------------------------
    '   Schema indexes
    '-----------------------------------------
    Public ReadOnly Property SchemaIndexes(ByVal sRestrictions() As String) As DataTable
        Get
            ' The schema properties call GetSchema straight on dbCon, so they need a connection
            ' opened by a successful Open. The restriction array for indexes is passed to the
            ' driver unchanged.
            Return (Me.dbCon.GetSchema(OdbcMetaDataCollectionNames.Indexes, sRestrictions))
        End Get
    End Property
    '-----------------------------------------
    '   Schema tables
    '-----------------------------------------
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            Return (Me.dbCon.GetSchema(OdbcMetaDataCollectionNames.Tables))
        End Get
    End Property
    '-----------------------------------------
    '   Schema columns
    '-----------------------------------------
    Public ReadOnly Property SchemaColumns() As DataTable
        Get
            Return (Me.dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns))
        End Get
    End Property
    '-----------------------------------------
    '  Database Command
    '-----------------------------------------
    Public ReadOnly Property Connection() As OdbcConnection
        Get
            Connection = Me.dbCon
        End Get
    End Property
    '-----------------------------------------
    '  DataSource
    '-----------------------------------------
    Public WriteOnly Property DataSource() As String
        Set(ByVal Value As String)
            lDataSource = Value
        End Set
    End Property
    '-----------------------------------------
    '  Username
    '-----------------------------------------
    Public WriteOnly Property Username() As String
        Set(ByVal Value As String)
            lUsername = Value
        End Set
    End Property
    '-----------------------------------------
    '  Password
    '-----------------------------------------
    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            lPassword = Value
        End Set
    End Property
    '-----------------------------------------
    '  Database
    '-----------------------------------------
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            lDatabase = Value
        End Set
    End Property
    '-----------------------------------------
    '  isOpen
    '-----------------------------------------
    Public ReadOnly Property isOpen() As Boolean
        Get
            isOpen = lOpen
        End Get
    End Property
    '-----------------------------------------
    '  Connection Timeout
    '-----------------------------------------
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property
    '-----------------------------------------
    '  Query Timeout
    '-----------------------------------------
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property
    '-----------------------------------------
    '  open
    '-----------------------------------------
    Public Function Open() As Boolean

        ' Open always tears down the previous connection first. It returns True and sets isOpen
        ' only when the new connection has opened; any exception makes it return False.
        Dim lStartTime As DateTime
        '
        ' ***********************
        ' Open database connection
        ' ***********************
        Try
            ' Init
            lReadOpen = False
            ' Record start time
            lLastTimeDuration = 0
            lStartTime = Now
            ' Open connection
            ' User and password go through the builder, which braces one that holds a ';'.
            Dim csb As New OdbcConnectionStringBuilder("DSN=" & lDataSource & ";")
            ' An empty Username or Password leaves the UID or PWD key out of the string entirely
            ' rather than sending an empty value.
            If lUsername <> "" Then
                csb("UID") = lUsername
            End If
            If lPassword <> "" Then
                csb("PWD") = lPassword
            End If
            ' The builder's string has no trailing separator, so a ';' is appended before
            ' DATABASE, which is concatenated as raw text outside the builder.
            Dim conStr As String = csb.ConnectionString & ";"
            If lDatabase <> "" Then
                conStr = conStr & "DATABASE=" & lDatabase & ";"
            End If
            ' Close runs only after the string is built. It releases any open reader, its command
            ' and the old connection, and leaves lOpen False until the new Open succeeds.
            Me.Close()
            dbCon = New OdbcConnection(conStr)
            dbCon.ConnectionTimeout = dbConnectTimeout
            dbCon.Open()
            ' Record stop time
            Dim lelapsed As TimeSpan = Now.Subtract(lStartTime)
            ' Elapsed milliseconds of the whole span. Example: 1 min 2.5 s gives 62500.
            lLastTimeDuration = CInt(lelapsed.TotalMilliseconds)
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = ex.Message
            ' Open returns False and ErrorMessage holds the exception text. lOpen is set to False.
            lOpen = False
            Open = False
            '
            ' ------------------------
            ' Return to caller
            Exit Function
            '
        End Try
        '
        ' ------------------------
        ' Finalize
        '
        lOpen = True
        Open = True
    End Function
    '-----------------------------------------
    '  Close
    '-----------------------------------------
    Public Sub Close()
        '
        ' ************************
        ' close Database Connection
        ' ************************
        Try
            ' Close reader
            If dbRead Is Nothing <> True Then
                ' Reader, then command, then connection are released in that order, and each step
                ' is skipped when its field is Nothing.
                dbRead.Close()
                dbRead = Nothing
            End If
            If dbQueryCmd IsNot Nothing Then
                dbQueryCmd.Dispose()
                dbQueryCmd = Nothing
            End If
            '
            ' Close database
            If dbCon Is Nothing <> True Then
                dbCon.Close()
                dbCon.Dispose()
            End If
        Catch ex As Exception
        Finally
            ' An exception while closing is swallowed and not copied to ErrorMessage, but the
            ' Finally still marks the object as closed.
            lOpen = False
        End Try
        '
    End Sub
    '-----------------------------------------
    '-----------------------------------------
    '  Query
    '-----------------------------------------
    Public Function Query(ByVal sqlQuery As String) As Boolean
        ' Query builds a command on dbCon, swaps it and its reader in for the previous pair and
        ' returns True. On any error it returns False with ErrorMessage set.
        Dim dbCmd As OdbcCommand = Nothing
        Dim lStartTime As DateTime
        '
        ' ******************************
        ' Open Database Query connection
        ' ******************************
        '
        Try
            ' Init
            ' Record start time
            lLastTimeDuration = 0
            lStartTime = Now
            ' Open query
            dbCmd = New OdbcCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout
            If lTransaction = True Then
                dbCmd.Transaction = dbTrans
            End If
            ' An ADO.NET connection allows only one open data reader, so the earlier result set is
            ' closed before the new command executes.
            If lReadOpen = True Then
                dbRead.Close()
            End If
            If dbQueryCmd IsNot Nothing Then
                dbQueryCmd.Dispose()
            End If
            ' From here the object owns the new command, so the next Query or Close frees it
            ' rather than this method.
            dbQueryCmd = dbCmd
            lIsNonquery = False
            dbRead = dbCmd.ExecuteReader
            lReadOpen = True
            ' Record stop time
            Dim lelapsed As TimeSpan = Now.Subtract(lStartTime)
            lLastTimeDuration = CInt(lelapsed.TotalMilliseconds)
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = ex.Message
            ' A command is disposed here only if it never became dbQueryCmd. Example: if
            ' ExecuteReader throws, dbCmd is already dbQueryCmd and is left for the next Query or
            ' Close; if closing the old reader throws, the fresh command is disposed at once.
            If dbCmd IsNot Nothing AndAlso dbCmd IsNot dbQueryCmd Then
                dbCmd.Dispose()
            End If
            Query = False
            Exit Function '
            '
        End Try
        Query = True
        '
    End Function
    '-----------------------------------------
    '  Read
    '-----------------------------------------
    Public Function Read() As OdbcDataReader
        ' Returns the reader of the last Query without advancing it. It is Nothing before the
        ' first successful Query and after Close, and can be an already closed reader if the
        ' latest Query failed.
        Read = dbRead
    End Function
    '-----------------------------------------
End Class
