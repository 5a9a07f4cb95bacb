' Wraps one OLE DB connection to a SQL Server database through the SQLOLEDB provider. The caller
' sets Server, Database, the logon options and the timeouts, calls Open, then runs row-returning
' statements with Query and reads them through the OleDbDataReader from Read. The connection and
' the single current reader are fields shared by Open, Query and Close: each Query closes the
' previous reader, and Open calls Close before it connects. Errors are caught and reported as a
' False result, with the text in ErrorMessage.
Imports System.Data.OleDb

<System.Runtime.InteropServices.ComVisible(False)>
Class DatabaseSQLSERVERexport
    'This class provides methods and properties to connect and query a Microsoft SQLSERVER database
    'using the OLE interfaces.

    'Member variables
    Private dbCon As OleDbConnection
    Private dbRead As OleDbDataReader
    Private dbTrans As OleDbTransaction
    '
    Private dbConnectTimeout As Integer = 30
    ''' <summary>
    ''' Seconds. dbConnectTimeout goes into the connection string, and dbQueryTimeout onto each
    ''' command's CommandTimeout.
    ''' </summary>
    Private dbQueryTimeout As Integer = 300
    ''' <summary>
    ''' True by default, so Open uses Windows integrated security and ignores Username and Password
    ''' until this is set to False.
    ''' </summary>
    Private dbUseLogonIdentity As Boolean = True
    ''' <summary>
    ''' Chooses the Persist Security Info value in the connection string. With False the provider
    ''' does not return the password as part of the connection string once the connection is open.
    ''' </summary>
    Private dbPersistSecurityInfo As Boolean = False
    '
    Private lOpen As Boolean = False
    Private lServer As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""
    ''' <summary>
    ''' Set after a reader is created and reset by Open. Query checks it to close the earlier reader
    ''' before executing again.
    ''' </summary>
    Private lReadOpen As Boolean = False
    Private lInteractive As Boolean = False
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
            ' Schema queries run directly on dbCon and need a connection opened by Open. The index
            ' restrictions go to the provider unchanged.
            Return (Me.dbCon.GetSchema(OleDbMetaDataCollectionNames.Indexes, sRestrictions))
        End Get
    End Property
    '-----------------------------------------
    '   Schema tables
    '-----------------------------------------
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            Return (Me.dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables))
        End Get
    End Property
    '-----------------------------------------
    '   Schema columns
    '-----------------------------------------
    Public ReadOnly Property SchemaColumns() As DataTable
        Get
            Return (Me.dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns))
        End Get
    End Property
    '-----------------------------------------
    '  Database Command
    '-----------------------------------------
    Public ReadOnly Property Connection() As OleDbConnection
        Get
            Connection = Me.dbCon
        End Get
    End Property
    '-----------------------------------------
    '  Server
    '-----------------------------------------
    Public WriteOnly Property Server() As String
        Set(ByVal Value As String)
            lServer = Value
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
    '  Use Current logon identity
    '-----------------------------------------
    Public WriteOnly Property UseLogonIdentity() As Boolean
        Set(ByVal Value As Boolean)
            dbUseLogonIdentity = Value
        End Set
    End Property
    '-----------------------------------------
    '  Persist Security Info
    '-----------------------------------------
    Public WriteOnly Property PersisSecurityInfo() As Boolean
        Set(ByVal Value As Boolean)
            dbPersistSecurityInfo = Value
        End Set
    End Property
    '-----------------------------------------
    '  ConnectionTimeout
    '-----------------------------------------
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property
    '-----------------------------------------
    '  QueryTimeout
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

        ' Open builds the whole OLE DB string, closes any earlier connection and opens a new one.
        ' It returns True and sets isOpen only on success, and unlike the ODBC class it records no
        ' duration.
        Dim sqlStr As String
        '
        ' ***********************
        ' Open database connection
        ' ***********************
        Try
            ' Init
            lReadOpen = False
            ' Open connection
            sqlStr = "Provider=SQLOLEDB;Data Source=" & lServer & ";Initial Catalog=" & lDatabase & ";"
            ' OleDbConnection has no writable connect timeout, so the value travels in the string.
            ' Example: the default 30 adds Connect Timeout=30; to it.
            sqlStr = sqlStr & "Connect Timeout=" & dbConnectTimeout.ToString & ";"
            If dbPersistSecurityInfo = True Then
                sqlStr = sqlStr & "Persist Security Info=True;"
            Else
                sqlStr = sqlStr & "Persist Security Info=False;"
            End If
            ' Either SSPI or a user ID and password is written into the string, never both.
            If dbUseLogonIdentity = True Then
                ' Open using Windows integrated security
                sqlStr = sqlStr & "Integrated Security=SSPI;"
            Else
                ' Open using simple user id and password
                ' Added through the builder, which quotes a value that holds a ';' or a quote.
                Dim csb As New OleDbConnectionStringBuilder(sqlStr)
                ' The builder is seeded with the string built so far, and its ConnectionString
                ' then replaces sqlStr, so the earlier keys are kept alongside the credentials.
                csb("User ID") = lUsername
                csb("Password") = lPassword
                sqlStr = csb.ConnectionString
            End If
            ' Release any earlier connection and its reader before opening a new one
            Me.Close()
            dbCon = New OleDbConnection(sqlStr)
            ' If Open fails, lOpen is False and ErrorMessage holds the provider's
            ' message.
            dbCon.Open()
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = ex.Message
            ' The exception is not rethrown; the False result and ErrorMessage are the only signs
            ' of failure.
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
                ' Reader first, then connection. Fields that are Nothing are skipped, so Close can
                ' run before any Open.
                dbRead.Close()
                dbRead = Nothing
            End If
            '
            ' Close database
            If dbCon Is Nothing <> True Then
                dbCon.Close()
                dbCon.Dispose()
            End If
        Catch ex As Exception
        Finally
            ' Errors while closing are swallowed without touching ErrorMessage, and lOpen still
            ' ends up False.
            lOpen = False
        End Try
        '
    End Sub
    '-----------------------------------------
    '-----------------------------------------
    '  Query
    '-----------------------------------------
    Public Function Query(ByVal sqlQuery As String) As Boolean
        ' Query runs a row-returning statement on dbCon and keeps only its reader. The command
        ' object is not stored, and no transaction or timing is applied.
        Dim dbCmd As OleDbCommand
        '
        ' ******************************
        ' Open Database Query connection
        ' ******************************
        '
        Try
            ' Open query
            dbCmd = New OleDbCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout
            ' A connection can carry only one open reader, so the previous one is closed before
            ' executing.
            If lReadOpen = True Then
                dbRead.Close()
            End If
            ' If ExecuteReader throws, dbRead still refers to the earlier reader, which may
            ' already be closed, so Read is only meaningful after a True result.
            dbRead = dbCmd.ExecuteReader
            lReadOpen = True
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = ex.Message
            Query = False
            '
            ' ------------------------
            ' Return to caller
            Exit Function '
            '
        End Try
        '
        ' ------------------------
        ' Finalize
        '
        Query = True
        '
    End Function
    '-----------------------------------------
    '  Read
    '-----------------------------------------
    Public Function Read() As OleDbDataReader
        ' Returns the current reader without advancing it. It is Nothing before the first
        ' successful Query and after Close.
        Read = dbRead
    End Function
    '-----------------------------------------
End Class
