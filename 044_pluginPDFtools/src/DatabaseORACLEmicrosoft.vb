Imports System.Data.OleDb
Imports System.Runtime.InteropServices

''' <summary>
''' Oracle connector over OLE DB with the msdaora provider, holding one connection and one reader at
''' a time.
''' </summary>
<ComVisible(False)> _
Class DatabaseORACLEmicrosoft

    Private dbCon As OleDbConnection
    Private dbRead As OleDbDataReader
    Private dbTrans As OleDbTransaction
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    Private lOpen As Boolean = False
    ''' <summary>
    ''' Credentials and timeouts take effect only at the next Open, because they are read only when
    ''' the connection string is built.
    ''' </summary>
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lErrorMessage As String = ""
    Private lReadOpen As Boolean = False

    Public ReadOnly Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' die Tabellen
    ''' </summary>
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' This needs a successful Open first; before that dbCon is Nothing and this throws.
            Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables)
        End Get
    End Property

    ''' <summary>
    ''' die Spalten jeder Tabelle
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
            ' Each call first closes the connection it replaces. Connection Timeout is in seconds.
            Me.Close()
            ' User and password go through the builder, which quotes a value that holds a ';' or a
            ' quote.
            Dim csb As New OleDbConnectionStringBuilder("Provider=msdaora;Data Source=" & lDataSource & ";Connection Timeout=" & dbConnectTimeout.ToString & ";")
            csb("User ID") = lUsername
            csb("Password") = lPassword
            dbCon = New OleDbConnection(csb.ConnectionString)
            dbCon.Open()
        Catch ex As Exception
            lErrorMessage = ex.Message
            ' On failure lOpen is False. The message stays in ErrorMessage until a
            ' later failure overwrites it; success never clears it.
            Return False
        End Try

        lOpen = True
        Return True
    End Function


    ''' <summary>
    ''' Close the reader and the connection
    ''' </summary>
    Public Sub Close()
        ' The reader is closed before the connection it reads from. Errors are swallowed and lOpen
        ' is cleared in Finally, so isOpen reads False even if a close threw.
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
    ''' Query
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
