Imports System.Data.OleDb
Imports System.Runtime.InteropServices

''' <summary>
''' Oracle connector over OLE DB with the OraOLEDB.Oracle provider, with optional operating-system
''' authentication.
''' </summary>
<ComVisible(False)> _
Class DatabaseORACLEoledb

    Private dbCon As OleDbConnection
    Private dbRead As OleDbDataReader
    Private dbTrans As OleDbTransaction
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lErrorMessage As String = ""
    Private lTrusted As Boolean = False
    Private lReadOpen As Boolean = False

    ''' <summary>
    ''' When True, Open sends neither Username nor Password.
    ''' </summary>
    Public WriteOnly Property TrustedConnection() As Boolean
        Set(ByVal Value As Boolean)
            lTrusted = Value
        End Set
    End Property

    Public ReadOnly Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' die Tabellen lesen (Table-Names from Schema)
    ''' </summary>
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' This needs a successful Open first; before that dbCon is Nothing and this throws.
            Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables)
        End Get
    End Property

    ''' <summary>
    ''' die Spalten aller Tabellen lesen (Return Column-Names from Schema)
    ''' </summary>
    Public ReadOnly Property SchemaColumns() As DataTable
        Get
            Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns)
        End Get
    End Property

    ''' <summary>
    ''' connection holen
    ''' </summary>
    Public ReadOnly Property Connection() As OleDbConnection
        Get
            Return dbCon
        End Get
    End Property
    ''' <summary>
    ''' dataSource (Data Source of the DB)
    ''' </summary>
    Public WriteOnly Property DataSource() As String
        Set(ByVal Value As String)
            lDataSource = Value
        End Set
    End Property

    ''' <summary>
    ''' username (Username for database, if required)
    ''' </summary>
    Public WriteOnly Property Username() As String
        Set(ByVal Value As String)
            lUsername = Value
        End Set
    End Property

    ''' <summary>
    ''' password (Password for database, if required)
    ''' </summary>
    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            lPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' isOpen (Is the connection open?)
    ''' </summary>
    Public ReadOnly Property isOpen() As Boolean
        Get
            Return lOpen
        End Get
    End Property

    ''' <summary>
    ''' connectionTimeout (Connection establishment timeout)
    ''' </summary>
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property

    ''' <summary>
    ''' queryTimeout (Maximum query time)
    ''' </summary>
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property

    ''' <summary>
    ''' connect to DB
    ''' </summary>
    Public Function Open() As Boolean
        Try
            lReadOpen = False
            ' Connection Timeout is in seconds. The remaining key/value pairs are appended to this
            ' same string.
            Dim strOpen As String = "Provider=OraOLEDB.Oracle;Connection Timeout=" & dbConnectTimeout.ToString & ";"
            strOpen &= "Data Source=" & lDataSource & ";"
            If lTrusted Then
                ' OSAuthent=1 asks the provider to log on with the operating-system account
                ' instead of a database user.
                strOpen &= "OSAuthent=1;"
            Else
                ' Added through the builder, which quotes a value that holds a ';' or a quote.
                Dim csb As New OleDbConnectionStringBuilder(strOpen)
                csb("User ID") = lUsername
                csb("Password") = lPassword
                strOpen = csb.ConnectionString
            End If
            ' Each call replaces dbCon, so the previous connection is closed first.
            Me.Close()
            dbCon = New OleDbConnection(strOpen)
            dbCon.Open()
        Catch ex As Exception
            lErrorMessage = ex.Message
            ' On failure lOpen is False, and the message stays until a later failure overwrites it.
            lOpen = False
            Return False
        End Try

        lOpen = True
        Return True
    End Function

    ''' <summary>
    ''' Close the reader and the connection
    ''' </summary>
    Public Sub Close()
        ' The reader is closed before its connection. Errors are swallowed and lOpen is cleared in
        ' Finally.
        Try
            If (Not dbRead Is Nothing) Then
                dbRead.Close()
                dbRead = Nothing
            End If
            If (Not dbCon Is Nothing) Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If (Not dbTrans Is Nothing) Then
                dbTrans.Dispose()
            End If
        Catch ex As Exception
            'ignore errors
        Finally
            lOpen = False
        End Try
    End Sub

    ''' <summary>
    ''' Query (SELECT)
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Try
            ' An OleDbConnection serves one open reader at a time, so the previous reader is
            ' closed before ExecuteReader.
            If Not (dbRead Is Nothing) Then
                If (Not dbRead.IsClosed()) Then
                    dbRead.Close()
                End If
            End If

            Dim myCmd As New System.Data.OleDb.OleDbCommand(sqlQuery, dbCon)
            ' CommandTimeout is in seconds, and 0 means no limit.
            myCmd.CommandTimeout = dbQueryTimeout
            If (lReadOpen) Then
                dbRead.Close()
            End If
            dbRead = myCmd.ExecuteReader()
            ' True only means the reader was created; rows are fetched through Read().
            lReadOpen = True

        Catch ex As Exception
            lErrorMessage = ex.Message
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' lesen
    ''' </summary>
    Public Function Read() As OleDbDataReader
        Return dbRead
    End Function


End Class
