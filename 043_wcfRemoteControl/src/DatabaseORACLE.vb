' Wraps an Oracle connection made through the Oracle data provider and runs queries and stored
' procedures on it. Failures return False and leave their text in ErrorMessage instead of
' throwing. A caller sets DataSource, Username, Password and the timeouts, then calls Open. Query
' fills a DataSet that is read back through ReadDataset, while RunStoredProcedure executes a
' procedure and hands each output parameter to SetUserVar. BeginTransaction stores a transaction
' in dbTrans, which Query attaches to every command it builds, and each run records its elapsed
' milliseconds for LastDuration.
Imports Oracle.DataAccess
Imports Oracle.DataAccess.Client
Imports System.ComponentModel

<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseORACLE

  '#####################################################################################
  'ADO.NET objects

  Private WithEvents dbCon As Oracle.DataAccess.Client.OracleConnection
  ''' <summary>
  ''' Set by BeginTransaction and assigned to each Query command; until then it is Nothing, so
  ''' commands run outside any transaction.
  ''' </summary>
  Private dbTrans As OracleTransaction

  ''' <summary>
  ''' These hold the adapter and DataSet of the last Query, so the rows stay readable through
  ''' ReadDataset until the next Query or Close replaces or disposes them.
  ''' </summary>
  Private dbAdapter As Oracle.DataAccess.Client.OracleDataAdapter
  Private dbDataset As System.Data.DataSet

  ''' <summary>
  ''' Both values are in seconds: the connect value goes into the connection string at Open, and the
  ''' query value goes onto each command's CommandTimeout.
  ''' </summary>
  Private dbConnectTimeout As Integer = 30
  Private dbQueryTimeout As Integer = 300

  '#####################################################################################
  'properties
  Private lOpen As Boolean = False
  Private lDataSource As String = ""
  Private lUsername As String = ""
  Private lPassword As String = ""
  Private lErrorMessage As String = ""
  Private lAffectedRecords As Integer = 0
  Private lIsNonquery As Boolean

  Private lLastTimeDuration As Integer
  ''' <summary>
  ''' Written only by the transaction methods. BeginTransaction returns it, and Commit and Rollback
  ''' clear it whether or not they succeed.
  ''' </summary>
  Private lTransaction As Boolean = False

  '#####################################################################################
  'properties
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
      Return lAffectedRecords
    End Get
  End Property
  Public Property ErrorMessage() As String
    Get
      Return lErrorMessage
    End Get
    Set(ByVal Value As String)
      lErrorMessage = Value
    End Set
  End Property

  ''' <summary>
  ''' Reads provider metadata over the live connection. There is no Try here, so calling it before
  ''' Open, while dbCon is Nothing, throws to the caller instead of setting ErrorMessage.
  ''' </summary>
  Public ReadOnly Property SchemaTables() As System.Data.DataTable
    Get
      Return dbCon.GetSchema("Tables")
    End Get
  End Property
  Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As System.Data.DataTable
    Get
      If tableName = "" Then
        Return dbCon.GetSchema("Columns")
      Else
        ' A non-empty name goes into the third restriction slot; the Nothing slots leave those
        ' parts unfiltered.
        Return dbCon.GetSchema("Columns", {Nothing, Nothing, tableName, Nothing})
      End If
    End Get
  End Property

  Public ReadOnly Property Connection() As Oracle.DataAccess.Client.OracleConnection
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
  Public ReadOnly Property isOpen() As Boolean
    Get
      Return lOpen
    End Get
  End Property
  Public WriteOnly Property ConnectionTimeout() As Integer
    Set(ByVal Value As Integer)
      dbConnectTimeout = Value
    End Set
  End Property
  Public WriteOnly Property QueryTimeout() As Integer
    Set(ByVal Value As Integer)
      dbQueryTimeout = Value
    End Set
  End Property

  ''' <summary>
  ''' On failure the message is kept, False is returned and dbTrans keeps whatever it held before.
  ''' </summary>
  Public Function BeginTransaction() As Boolean
    Try
      dbTrans = dbCon.BeginTransaction()
      lTransaction = True
    Catch ex As Exception
      lErrorMessage = ex.Message
      lTransaction = False
    End Try
    Return lTransaction
  End Function
  ''' <summary>
  ''' Returns True only when Commit succeeds. If Commit throws, the function value is never
  ''' assigned, so it returns the default False.
  ''' </summary>
  Public Function CommitTransaction() As Boolean
    Try
      dbTrans.Commit()
      CommitTransaction = True
    Catch ex As Exception
      lErrorMessage = ex.Message
    End Try
    lTransaction = False
  End Function
  ''' <summary>
  ''' Any exception from Rollback, including the one raised when no transaction was begun, is stored
  ''' in ErrorMessage and not raised.
  ''' </summary>
  Public Sub RollbackTransaction()
    Try
      dbTrans.Rollback()
    Catch ex As Exception
      lErrorMessage = ex.Message
    End Try
    lTransaction = False
  End Sub

  '#####################################################################################
  'functions
  Public Function Open() As Boolean
    Dim lDtStart As DateTime

    Try
      lLastTimeDuration = 0
      lDtStart = Now()

      ' The flag is cleared before reconnecting and set True only after dbCon.Open succeeds, so a
      ' failed Open leaves isOpen False. Any earlier connection is disposed first.
      lOpen = False
      If dbCon IsNot Nothing Then dbCon.Dispose()

      ' There is no operating system logon here, so Username and Password are always sent.
      ' User and password go through the builder, which quotes a value that holds a ';'.
      Dim csb As New OracleConnectionStringBuilder("Data Source=" & lDataSource & ";Connection Timeout=" & dbConnectTimeout.ToString & ";")
      csb("User ID") = lUsername
      csb("Password") = lPassword
      dbCon = New OracleConnection(csb.ConnectionString)
      dbCon.Open()

      Dim dt As TimeSpan = Now().Subtract(lDtStart)
      ' The whole span is counted; a run of 1 min 2.5 s gives 62500.
      lLastTimeDuration = CInt(dt.TotalMilliseconds)
    Catch ex As Exception
      lErrorMessage = "[Open] " & ex.Message
      Return False
    End Try

    lOpen = True

    Return True
  End Function
  Public Sub Close()
    ' On Error Resume Next lets every step run even when a field is Nothing, as in Close before
    ' any Query, so isOpen always ends False.
    On Error Resume Next

    dbTrans.Dispose()
    dbAdapter.Dispose()
    dbDataset.Dispose()

    dbCon.Close()
    dbCon.Dispose()

    lOpen = False
  End Sub

  Public Function Query(ByVal sqlQuery As String) As Boolean
    Dim lDtStart As DateTime

    Try
      'Running query
      lLastTimeDuration = 0
      lDtStart = Now()

      ' A new adapter and a new DataSet are made on each call, replacing the previous result.
      dbAdapter = New Oracle.DataAccess.Client.OracleDataAdapter()
      lIsNonquery = False

      dbAdapter.SelectCommand = New Oracle.DataAccess.Client.OracleCommand(sqlQuery, dbCon)
      dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout
      dbAdapter.SelectCommand.Transaction = dbTrans

      dbDataset = New System.Data.DataSet()
      dbAdapter.Fill(dbDataset)
      ' A statement with no result set, such as an UPDATE, leaves the DataSet with no tables. An
      ' empty table named Query is then added so that Tables(0) exists after any successful call,
      ' and the count is 0.
      If dbDataset.Tables.Count > 0 Then
        lAffectedRecords = dbDataset.Tables(0).Rows.Count
      Else
        lAffectedRecords = 0
        dbDataset.Tables.Add(New System.Data.DataTable("Query"))
      End If
      If lAffectedRecords < 0 Then
        lAffectedRecords = 0
      End If

      Dim dt As TimeSpan = Now().Subtract(lDtStart)
      lLastTimeDuration = CInt(dt.TotalMilliseconds)
    Catch ex As Exception
      lErrorMessage = "[Query] " & ex.Message
      Return False
    End Try

    'Query ended
    Return True
  End Function
  Public Function XMLoutput(ByVal XMLfile As String) As Boolean
    lErrorMessage = "XMLoutput function not supported by driver!"
    Return False
  End Function
  Public Property ReadDataset() As Data.DataSet
    Set(ByVal Value As Data.DataSet)
      dbDataset = Value
    End Set
    Get
      ReadDataset = dbDataset
    End Get
  End Property

  ''' <summary>
  ''' The six arrays are parallel by index and should have equal lengths: colName sets how many
  ''' parameters are added, and the output loop runs over colDirection. Types and directions must be
  ''' exact enum member names, with "Int" taken as Int32; an unknown name makes Enum.Parse throw,
  ''' and the call returns False.
  ''' </summary>
  Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
    Dim i As Integer
    Dim paramType As Oracle.DataAccess.Client.OracleDbType
    Dim lCmd As Oracle.DataAccess.Client.OracleCommand = Nothing

    Dim lDtStart As DateTime

    Try
      'Running query
      lLastTimeDuration = 0
      lDtStart = Now()

      lCmd = New Oracle.DataAccess.Client.OracleCommand(colSPname, dbCon)
      lCmd.CommandType = CommandType.StoredProcedure
      lCmd.CommandTimeout = dbQueryTimeout
      If colName.Length > 0 Then
        For i = 0 To colName.Length - 1
          Select Case colType(i)
            Case "Int"
              paramType = OracleDbType.Int32
            Case Else
              paramType = [Enum].Parse(GetType(Oracle.DataAccess.Client.OracleDbType), colType(i))
          End Select
          lCmd.Parameters.Add(colName(i), paramType, Convert.ToInt32(colSize(i)))
          lCmd.Parameters(colName(i)).Direction = [Enum].Parse(GetType(System.Data.ParameterDirection), colDirection(i))
          ' A value is set only when the direction is exactly "Input", so InputOutput parameters
          ' are added without one.
          If colDirection(i) = "Input" Then
            LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, gAutoLog)

            ' Types not listed here get no value. "Numeric" is converted as a 32-bit integer,
            ' so text like "1.5" throws.
            Select Case colType(i)
              Case "Char"
                lCmd.Parameters(colName(i)).Value = colValue(i)
              ' Date, Decimal and Double text is read using the current culture's formats.
              Case "Date"
                lCmd.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
              Case "Decimal"
                lCmd.Parameters(colName(i)).Value = CDec(colValue(i))
              Case "Double"
                lCmd.Parameters(colName(i)).Value = CDbl(colValue(i))
              Case "Int"
                lCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
              Case "Numeric"
                lCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
              Case "VarChar", "Varchar2"
                lCmd.Parameters(colName(i)).Value = colValue(i)
            End Select
          End If
        Next i
      End If


      lIsNonquery = True
      ' The count from ExecuteNonQuery is stored as given, without the zero floor that Query
      ' applies.
      lAffectedRecords = lCmd.ExecuteNonQuery


      Dim dt As TimeSpan = Now().Subtract(lDtStart)
      lLastTimeDuration = CInt(dt.TotalMilliseconds)

      'get output parameters
      For i = 0 To colDirection.Length - 1
        ' Output values are read only after execution, and each one's string form goes to the user
        ' variable at the same index; for example, colVariable(2) receives the value of
        ' colName(2).
        If colDirection(i) = "Output" Then
          LogMessage("output parameter " & colName(i) & "=" & lCmd.Parameters(colName(i)).Value.ToString, LogMessageEnum.eNormal, gAutoLog)
          SetUserVar(colVariable(i), Convert.ToString(lCmd.Parameters(colName(i)).Value))
        End If
      Next i

    Catch ex As Exception
      lErrorMessage = "[RunStoredProcedure] " & ex.Message
      Return False
    Finally
      ' This runs on both success and failure, so the command is released even when a conversion
      ' or the execution throws.
      If lCmd IsNot Nothing Then lCmd.Dispose()
    End Try

    'Query ended
    Return True
  End Function
  ''' <summary>
  ''' Informational messages the server raises on the connection are logged only while
  ''' gDatabaseShowInfoMessage is set.
  ''' </summary>
  Private Sub dbCon_InfoMessage(ByVal sender As Object, ByVal eventArgs As OracleInfoMessageEventArgs) Handles dbCon.InfoMessage
    If gDatabaseShowInfoMessage Then
      LogMessage(eventArgs.Message, LogMessageEnum.eNormal, gAutoLog)
    End If
  End Sub
End Class
