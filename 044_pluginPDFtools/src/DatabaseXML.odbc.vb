' Wraps one ODBC connection reached through a DSN and runs SQL text on it. Each statement goes to
' ExecuteNonQuery or ExecuteReader depending on its leading keyword. Open builds the connection
' string and must succeed before the schema properties, Query or QueryIndex are used, and Close
' releases the main reader and the connection. Query keeps one shared reader that Read hands out
' and the next Query closes, while RedimQuery sizes numbered slots that QueryIndex fills and
' ReadIndex returns, so several readers can be held at once. Calls that fail return False and
' leave the exception text in ErrorMessage.
Imports System.Data
Imports System.Data.Odbc
Imports System.Text.RegularExpressions

<System.Runtime.InteropServices.ComVisibleAttribute(False)> Friend Class DatabaseODBCxml

#Region "class Property"
  'Declare the connection
  Private dbCon As Odbc.OdbcConnection
  Private dbRead As Odbc.OdbcDataReader
  ''' <summary>
  ''' Slot readers for QueryIndex and ReadIndex, sized by RedimQuery and paired index for index with
  ''' lReadOpen2.
  ''' </summary>
  Private dbReadIndex() As Odbc.OdbcDataReader
  ''' <summary>
  ''' Attached to a command only while lTransaction is True.
  ''' </summary>
  Private dbTrans As Odbc.OdbcTransaction

  'Timeouts
  Private dbConnectTimeout As Integer = 30
  ''' <summary>
  ''' In seconds, copied to CommandTimeout of every command that Query and QueryIndex build.
  ''' </summary>
  Private dbQueryTimeout As Integer = 300

  ' Class properties
  Private lOpen As Boolean = False
  Private lDataSource As String = ""
  Private lUsername As String = ""
  Private lPassword As String = ""
  Private lDatabase As String = ""
  ''' <summary>
  ''' Holds the last failure text; a later success does not clear it, so read it only after a call
  ''' returned False.
  ''' </summary>
  Private lErrorMessage As String = ""
  Private lAffectedRecords As Integer = 0
  ''' <summary>
  ''' Set by the latest Query or QueryIndex: True when the statement went to ExecuteNonQuery.
  ''' </summary>
  Private lIsNonquery As Boolean
  Private lLastTimeDuration As Integer
  Private lTransaction As Boolean = False
  ''' <summary>
  ''' True while dbRead is a reader Query opened; Query checks it to decide whether to close dbRead
  ''' first.
  ''' </summary>
  Private lReadOpen As Boolean = False
  Private lReadOpen2() As Boolean

  Public ReadOnly Property LastDuration() As Integer
    Get
      Return lLastTimeDuration
    End Get
  End Property

  Public ReadOnly Property isNonQuery() As Boolean
    Get
      Return lIsNonquery
    End Get
  End Property

  Public ReadOnly Property AffectedRecords() As Integer
    Get
      ' Written only on the nonquery path, so after a SELECT it still shows the count from the
      ' last insert, delete, update or alter.
      Return lAffectedRecords
    End Get
  End Property

  Public ReadOnly Property ErrorMessage() As String
    Get
      Return lErrorMessage
    End Get
  End Property

  Public ReadOnly Property SchemaTables() As DataTable
    Get
      ' dbCon is Nothing until the first Open, so Open must be called first.
      Return dbCon.GetSchema(OdbcMetaDataCollectionNames.Tables)
    End Get
  End Property

  Default Public ReadOnly Property SchemaColumns(ByVal sRestrictions As String()) As DataTable
    Get
      ' As the Default property it reads as db(restrictions); the array goes to GetSchema by
      ' position, and a Nothing entry leaves that position unfiltered.
      Return dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns, sRestrictions)
    End Get
  End Property

  Public ReadOnly Property Connection() As OdbcConnection
    Get
      Return dbCon
    End Get
  End Property

  Public WriteOnly Property DataSource() As String
    Set(ByVal Value As String)
      lDataSource = Value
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

  Public WriteOnly Property ConnectionTimeout() As Integer
    Set(ByVal Value As Integer)
      ' Applied to the connection object inside Open, so a change takes effect at the next Open.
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
  ''' <summary>
  ''' Builds a DSN connection string and adds UID, PWD and DATABASE only when they are non-empty.
  ''' isOpen becomes True only after the connection opens, and a failure leaves it False.
  ''' </summary>
  Public Function Open() As Boolean
    Try
      'Connect to database
      lReadOpen = False
      lLastTimeDuration = 0
      Dim nTime As DateTime = Now
      Dim sConnectionString As String

      ' User and password go through the builder, which braces one that holds a ';'.
      Dim csb As New Odbc.OdbcConnectionStringBuilder("DSN=" & lDataSource & ";")

      If lUsername <> "" Then
        csb("UID") = lUsername
      End If
      If lPassword <> "" Then
        csb("PWD") = lPassword
      End If
      sConnectionString = csb.ConnectionString & ";"
      If lDatabase <> "" Then
        ' Appended as plain text after the builder output, so this value goes in unquoted.
        sConnectionString = sConnectionString & "DATABASE=" & lDatabase & ";"
      End If

      ' Closing first releases the previous connection and main reader before dbCon is replaced.
      Me.Close()
      dbCon = New Odbc.OdbcConnection(sConnectionString)
      dbCon.ConnectionTimeout = dbConnectTimeout
      dbCon.Open()
      Dim ts As TimeSpan = Now.Subtract(nTime)
      ' The whole span in milliseconds, so 1 min 2.5 s gives 62500.
      lLastTimeDuration = CInt(ts.TotalMilliseconds)
    Catch ex As Exception
      lErrorMessage = ex.Message
      Return False
    End Try

    lOpen = True
    Return True
  End Function

  Public Sub Close()
    ' Errors while closing are swallowed so that isOpen is still cleared in Finally.
    Try
      If dbRead IsNot Nothing Then
        dbRead.Close()
        dbRead = Nothing
      End If
      If dbCon IsNot Nothing Then
        ' dbCon is disposed but not set to Nothing, so Connection returns the disposed object
        ' until Open replaces it.
        dbCon.Close()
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
      lLastTimeDuration = 0
      Dim nTime As DateTime = Now
      Dim dbData As New Odbc.OdbcCommand(sqlQuery, dbCon)
      dbData.CommandTimeout = dbQueryTimeout
      If lTransaction Then
        dbData.Transaction = dbTrans
      End If
      ' Only the shared reader is closed here, so a caller still reading what Read returned loses
      ' it once Query runs again.
      If lReadOpen Then dbRead.Close()
      ' Only leading spaces may precede the keyword, matched case-insensitively with no word
      ' boundary. For example, "  Update t set x=1" goes to ExecuteNonQuery, while SELECT, CREATE
      ' or a statement led by a tab goes to ExecuteReader.
      If Regex.IsMatch(sqlQuery, "^( *)(?i:insert|delete|update|alter)") Then
        lIsNonquery = True
        lAffectedRecords = dbData.ExecuteNonQuery()
        lReadOpen = False
      Else
        lIsNonquery = False
        dbRead = dbData.ExecuteReader()
        lReadOpen = True
      End If

      Dim ts As TimeSpan = Now.Subtract(nTime)
      lLastTimeDuration = CInt(ts.TotalMilliseconds)
    Catch ex As Exception
      ' LastDuration stays 0 on failure because it was reset at the start.
      lErrorMessage = ex.Message
      Return False
    End Try

    Return True
  End Function

  Public Function Read() As Odbc.OdbcDataReader
    ' Returns Nothing before the first reader query and after Close; after a nonquery it returns
    ' the earlier, already closed reader.
    Return dbRead
  End Function

  Public Sub RedimQuery(ByVal intMax As Integer)
    ' ReDim without Preserve makes intMax+1 fresh slots, indexes 0 to intMax, so RedimQuery(3)
    ' allows slots 0 to 3, and every flag starts False.
    ReDim dbReadIndex(intMax)
    ReDim lReadOpen2(intMax)
  End Sub

  Public Function QueryIndex(ByVal sqlQuery As String, ByVal intIndex As Integer) As Boolean
    Try
      'A query to the database
      lLastTimeDuration = 0
      Dim nTime As DateTime = Now
      Dim dbData As New Odbc.OdbcCommand(sqlQuery, dbCon)
      dbData.CommandTimeout = dbQueryTimeout
      If lTransaction Then
        dbData.Transaction = dbTrans
      End If
      ' Needs RedimQuery first and an index within its bound; otherwise this access throws and the
      ' call returns False with the message.
      If lReadOpen2(intIndex) Then dbReadIndex(intIndex).Close()
      If Regex.IsMatch(sqlQuery, "^( *)(?i:insert|delete|update|alter)") Then
        lIsNonquery = True
        lAffectedRecords = dbData.ExecuteNonQuery()
        lReadOpen2(intIndex) = False
      Else
        lIsNonquery = False
        ' Each slot has its own reader, so the other slots and the main reader stay open.
        dbReadIndex(intIndex) = dbData.ExecuteReader()
        lReadOpen2(intIndex) = True
      End If

      Dim ts As TimeSpan = Now.Subtract(nTime)
      lLastTimeDuration = CInt(ts.TotalMilliseconds)
    Catch ex As Exception
      lErrorMessage = ex.Message
      Return False
    End Try

    Return True
  End Function

  Public Function ReadIndex(ByVal intIndex As Integer) As Odbc.OdbcDataReader
    Return dbReadIndex(intIndex)
  End Function

#End Region

End Class
