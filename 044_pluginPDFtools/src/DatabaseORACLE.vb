Imports System.Runtime.InteropServices

''' <summary>
''' Oracle connector over ODP.NET. It holds two readers on one connection, so results from Query and
''' Query2 can be read side by side.
''' </summary>
<ComVisible(False)> _
Class DatabaseORACLE

    Private dbCon As Oracle.DataAccess.Client.OracleConnection
    Private dbRead As Oracle.DataAccess.Client.OracleDataReader
    Private dbRead2 As Oracle.DataAccess.Client.OracleDataReader
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lErrorMessage As String = ""
    Private lReadOpen As Boolean = False
    Private lReadOpen2 As Boolean = False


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
            Return dbCon.GetSchema("Tables")
        End Get
    End Property

    ''' <summary>
    ''' die Spalten lesen per Tabelle (Return Column-Names from Schema)
    ''' </summary>
    ''' <param name="tableName">leer = alle Tabellen</param>
    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            ' An empty tableName returns the columns of all tables.
            If tableName = "" Then
                Return dbCon.GetSchema("Columns")
            Else
                ' ODP.NET's Columns restrictions are owner, table and column, so the table name
                ' goes in the second slot; the Nothing slots do not filter.
                Return dbCon.GetSchema("Columns", New String() {Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    ''' <summary>
    ''' connection holen
    ''' </summary>
    Public ReadOnly Property Connection() As Oracle.DataAccess.Client.OracleConnection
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
    ''' connect a new DB connection
    ''' </summary>
    Public Function Open() As Boolean
        Try
            ' Both reader flags are reset because the new connection has no reader yet.
            lReadOpen = False
            lReadOpen2 = False
            ' Each call first closes the connection it replaces. Connection Timeout is in seconds.
            Me.Close()
            ' User and password go through the builder, which quotes a value that holds a ';'.
            Dim csb As New Oracle.DataAccess.Client.OracleConnectionStringBuilder("Data Source=" & lDataSource & ";Connection Timeout=" & dbConnectTimeout.ToString() & ";")
            csb("User ID") = lUsername
            csb("Password") = lPassword
            dbCon = New Oracle.DataAccess.Client.OracleConnection(csb.ConnectionString)
            dbCon.Open()
        Catch ex As Exception
            ' The "[Open] " prefix sets connection failures apart from query failures, which carry
            ' the bare message. Success never clears this text.
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

        lOpen = True
        Return True
    End Function

    ''' <summary>
    ''' Close the reader and the connection
    ''' </summary>
    Public Sub Close()

        Try
            If (Not dbRead Is Nothing) Then
                dbRead.Close()
                dbRead = Nothing
            End If
            If (Not dbCon Is Nothing) Then
                dbCon.Close()
                dbCon.Dispose()
            End If
        Catch ex As Exception
            ' Fehler ignorieren !
        Finally
            ' Errors are swallowed and lOpen is cleared in Finally, so isOpen reads False even if
            ' a close threw.
            lOpen = False
        End Try

    End Sub

    ''' <summary>
    ''' Query (SELECT)
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean

        Try
            ' Only the first reader is replaced here; a reader from Query2 stays open.
            If Not (dbRead Is Nothing) Then
                If (Not dbRead.IsClosed()) Then
                    dbRead.Close()
                End If
            End If

            Dim myCmd As New Oracle.DataAccess.Client.OracleCommand(sqlQuery, dbCon)
            ' CommandTimeout is in seconds, and 0 means no limit.
            myCmd.CommandTimeout = dbQueryTimeout
            If (lReadOpen) Then dbRead.Close()
            dbRead = myCmd.ExecuteReader()
            ' lReadOpen is set only after ExecuteReader succeeds, so a failed query leaves the
            ' flag as it was.
            lReadOpen = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' bei Query lesen
    ''' </summary>
    Public Function Read() As Oracle.DataAccess.Client.OracleDataReader
        Return dbRead
    End Function


    ''' <summary>
    ''' zweite Abfrage ausführen
    ''' </summary>
    Public Function Query2(ByVal sqlQuery As String) As Boolean

        Try
            ' Only the second reader is replaced, which leaves the Query reader open to read
            ' alongside it.
            If (Not dbRead2 Is Nothing) Then
                If (Not dbRead2.IsClosed()) Then
                    dbRead2.Close()
                End If
            End If

            Dim myCmd As New Oracle.DataAccess.Client.OracleCommand(sqlQuery, dbCon)
            myCmd.CommandTimeout = dbQueryTimeout
            If (lReadOpen2) Then
                dbRead2.Close()
            End If
            dbRead2 = myCmd.ExecuteReader()
            lReadOpen2 = True
        Catch ex As Exception
            ' This shares lErrorMessage with Query and Open, so the text reflects whichever call
            ' failed last.
            lErrorMessage = ex.Message
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' für 2. Query lesen
    ''' </summary>
    Public Function Read2() As Oracle.DataAccess.Client.OracleDataReader
        Return dbRead2
    End Function

End Class
