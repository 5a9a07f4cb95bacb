' Wraps one OLE DB connection to SQL Server through the SQLOLEDB provider and runs SQL text on it.
' Statements led by insert, delete, update or alter go to ExecuteNonQuery, and everything else
' goes to ExecuteReader. Open assembles the connection string from server, database, timeout and
' security settings, and it must succeed before the schema properties or either query method is
' used. Query feeds one shared reader that Read returns and the next Query closes, while
' RedimQuery sizes numbered slots that QueryIndex fills and ReadIndex returns. Failures return
' False with the exception text kept in ErrorMessage.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

<System.Runtime.InteropServices.ComVisibleAttribute(False)> Friend Class DatabaseSQLSERVERxml

#Region "class Property"
  'Declare the connection
  Private dbCon As OleDbConnection
  Private dbRead As OleDbDataReader
  Private dbReadIndex() As OleDbDataReader
  ''' <summary>
  ''' Attached by QueryIndex only while lTransaction is True; Query never attaches it.
  ''' </summary>
  Private dbTrans As OleDbTransaction

  'Timeouts
  Private dbConnectTimeout As Integer = 30
  Private dbQueryTimeout As Integer = 300

  ''' <summary>
  ''' When True, Open requests integrated security and leaves Username and Password out of the
  ''' string.
  ''' </summary>
  Private dbUseLogonIdentity As Boolean = True 'Windows security
  Private dbPersistSecurityInfo As Boolean = False 'Windows security

  ' Class properties
  Private lOpen As Boolean = False
  Private lServer As String = ""
  Private lUsername As String = ""
  Private lPassword As String = ""
  Private lDatabase As String = ""
  ''' <summary>
  ''' Holds the last failure text and is not cleared by a later success.
  ''' </summary>
  Private lErrorMessage As String = ""

  Private lReadOpen As Boolean = False
  ''' <summary>
  ''' Open flags matching dbReadIndex slot for slot.
  ''' </summary>
  Private lReadOpen2() As Boolean
  Private lLastTimeDuration As Integer
  Private lTransaction As Boolean = False
  Private lAffectedRecords As Integer = 0
  Private lIsNonquery As Boolean
  Public ReadOnly Property ErrorMessage() As String
    Get
      Return lErrorMessage
    End Get
  End Property

  Public ReadOnly Property SchemaTables() As DataTable
    Get
      ' dbCon is Nothing until the first Open, so Open must be called first.
      Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables)
    End Get
  End Property

  Default Public ReadOnly Property SchemaColumns(ByVal sRestrictions As String()) As DataTable
    Get
      ' As the Default property it reads as db(restrictions); the array goes to GetSchema by
      ' position.
      Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns, sRestrictions)
    End Get
  End Property

  Public ReadOnly Property Connection() As OleDbConnection
    Get
      Return dbCon
    End Get
  End Property


  Public WriteOnly Property Server() As String
    Set(ByVal Value As String)
      lServer = Value
    End Set
  End Property

  Public WriteOnly Property Username() As String
    Set(ByVal Value As String)
      lUsername = Value
    End Set
  End Property

  Public WriteOnly Property Password() As String
    Set(ByVal Value As String)
      lPassword = Value
    End Set
  End Property

  Public WriteOnly Property Database() As String
    Set(ByVal Value As String)
      lDatabase = Value
    End Set
  End Property

  Public ReadOnly Property isOpen() As Boolean
    Get
      Return lOpen
    End Get
  End Property

  Public WriteOnly Property UseLogonIdentity() As Boolean
    Set(ByVal Value As Boolean)
      dbUseLogonIdentity = Value
    End Set
  End Property

  Public WriteOnly Property PersisSecurityInfo() As Boolean
    Set(ByVal Value As Boolean)
      dbPersistSecurityInfo = Value
    End Set
  End Property

  Public WriteOnly Property ConnectionTimeout() As Integer
    Set(ByVal Value As Integer)
      ' Written into the connection string as Connect Timeout, so it applies from the next Open.
      dbConnectTimeout = Value
    End Set
  End Property

  Public WriteOnly Property QueryTimeout() As Integer
    Set(ByVal Value As Integer)
      dbQueryTimeout = Value
    End Set
  End Property
#End Region

#Region "Open/close connection"
  Public Function Open() As Boolean
    Try
      'Connect to database
      lReadOpen = False

      ' With the defaults, Server "srv1" and Database "db", the string ends as
      ' "Provider=SQLOLEDB;Data Source=srv1;Initial Catalog=db;Connect Timeout=30;Persist Security
      ' Info=False;Integrated Security=SSPI;"; server and database go in unquoted.
      Dim sConnectionString As String = "Provider=SQLOLEDB;Data Source=" & _
                                        lServer & ";Initial Catalog=" & lDatabase & ";"

      sConnectionString = sConnectionString & "Connect Timeout=" & dbConnectTimeout.ToString() & ";"

      If dbPersistSecurityInfo Then
        sConnectionString = sConnectionString & "Persist Security Info=True;"
      Else
        sConnectionString = sConnectionString & "Persist Security Info=False;"
      End If

      If dbUseLogonIdentity Then
        'Windows security.
        sConnectionString = sConnectionString & "Integrated Security=SSPI;"
      Else
        'SQL security.
        ' Added through the builder, which quotes a value that holds a ';' or a quote.
        Dim csb As New OleDbConnectionStringBuilder(sConnectionString)
        ' Both keys are set even when empty, unlike the ODBC Open, which skips empty ones.
        csb("User ID") = lUsername
        csb("Password") = lPassword
        sConnectionString = csb.ConnectionString
      End If

      ' Closing first releases the previous connection and main reader before dbCon is replaced.
      Me.Close()
      dbCon = New OleDbConnection(sConnectionString)
      dbCon.Open()
    Catch ex As Exception
      lErrorMessage = ex.Message
      Return False
    End Try

    ' isOpen is set only after the connection opens. A failure once the old connection is closed leaves it False.
    lOpen = True
    Return True
  End Function

  Public Sub Close()
    Try
      If dbRead IsNot Nothing Then
        dbRead.Close()
        dbRead = Nothing
      End If
      If dbCon IsNot Nothing Then
        dbCon.Close()
        ' dbCon is disposed but not set to Nothing, so Connection returns the disposed object
        ' until Open replaces it.
        dbCon.Dispose()
      End If
    Catch ex As Exception
    Finally
      lOpen = False
    End Try

  End Sub
#End Region

#Region "Query and read"
  Public Function Query(ByVal sqlQuery As String) As Boolean
    Try
      'A query to the database
      Dim dbData As New OleDbCommand(sqlQuery, dbCon)
      dbData.CommandTimeout = dbQueryTimeout
      ' Only the shared reader is closed, so a caller still reading what Read returned loses it
      ' here.
      If lReadOpen Then dbRead.Close()
      ' Only leading spaces may precede the keyword, matched case-insensitively with no word
      ' boundary, so "  DELETE FROM t" runs as a nonquery while CREATE or a tab-led statement
      ' opens a reader.
      If Regex.IsMatch(sqlQuery, "^( *)(?i:insert|delete|update|alter)") Then
        ' Unlike QueryIndex, this path keeps no row count, nonquery flag or duration.
        dbData.ExecuteNonQuery()
        lReadOpen = False
      Else
        dbRead = dbData.ExecuteReader()
        lReadOpen = True
      End If

    Catch ex As Exception
      lErrorMessage = ex.Message
      Return False
    End Try

    Return True
  End Function

  Public Function Read() As OleDbDataReader
    ' Returns Nothing before the first reader query and after Close.
    Return dbRead
  End Function

  Public Sub RedimQuery(ByVal intMax As Integer)
    ' ReDim without Preserve makes intMax+1 fresh slots, so RedimQuery(2) allows indexes 0 to 2,
    ' each flagged closed.
    ReDim dbReadIndex(intMax)
    ReDim lReadOpen2(intMax)
  End Sub

  Public Function QueryIndex(ByVal sqlQuery As String, ByVal intIndex As Integer) As Boolean
    Try
      'A query to the database
      lLastTimeDuration = 0
      Dim nTime As DateTime = Now
      Dim dbData As New OleDbCommand(sqlQuery, dbCon)
      dbData.CommandTimeout = dbQueryTimeout
      If lTransaction Then
        dbData.Transaction = dbTrans
      End If
      ' Needs RedimQuery first and an index within its bound; otherwise this throws and the call
      ' returns False.
      If lReadOpen2(intIndex) Then dbReadIndex(intIndex).Close()
      If Regex.IsMatch(sqlQuery, "^( *)(?i:insert|delete|update|alter)") Then
        lIsNonquery = True
        lAffectedRecords = dbData.ExecuteNonQuery()
        lReadOpen2(intIndex) = False
      Else
        lIsNonquery = False
        ' Each slot keeps its own reader, so the other slots and the main reader stay open.
        dbReadIndex(intIndex) = dbData.ExecuteReader()
        lReadOpen2(intIndex) = True
      End If

      Dim ts As TimeSpan = Now.Subtract(nTime)
      ' The whole span in milliseconds, so 2 min 3.004 s gives 123004.
      lLastTimeDuration = CInt(ts.TotalMilliseconds)
    Catch ex As Exception
      lErrorMessage = ex.Message
      Return False
    End Try

    Return True
  End Function

  Public Function ReadIndex(ByVal intIndex As Integer) As OleDbDataReader
    Return dbReadIndex(intIndex)
  End Function

#End Region

End Class
