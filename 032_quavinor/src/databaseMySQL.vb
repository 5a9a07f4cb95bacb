' Wraps a MySQL connection behind a small driver interface of Open, Query, RunStoredProcedure,
' Close and transaction calls, whose outcome the caller reads afterwards from properties. Open
' builds its connection string from the server, credentials, database and timeouts stored earlier
' through write-only properties, so those must be set before Open. Query loads the reader's rows
' into a new DataSet exposed by ReadDataset, while RunStoredProcedure executes a procedure and
' copies its output parameters into user variables. Both record elapsed milliseconds, an
' affected-record count that is also copied to the global count, and an error message prefixed
' with the method name, and they signal failure by returning False rather than throwing.
Imports MySql.Data.MySqlClient

<System.Runtime.InteropServices.ComVisible(False)> _
Class DatabaseMYSQL
    'Inherits System.ComponentModel.Component

    Private dbCon As MySqlConnection
    ''' <summary>
    ''' Transaction handle set by BeginTransaction and cleared by Commit, Rollback and Open; Query
    ''' attaches it to each command it builds.
    ''' </summary>
    Private dbTrans As MySqlTransaction
    ''' <summary>
    ''' Holds the result of the latest Query; each call replaces it and Close disposes it.
    ''' </summary>
    Private dbDataset As DataSet
    ''' <summary>
    ''' Written into the connection string, so a change takes effect only at the next Open that
    ''' actually connects.
    ''' </summary>
    Private dbConnectTimeout As Integer = 30 'in seconds
    ''' <summary>
    ''' Used both as the connection's default command timeout at Open and as each Query command's
    ''' CommandTimeout, so a change after Open still reaches Query.
    ''' </summary>
    Private dbQueryTimeout As Integer = 300 'in seconds
    ''' <summary>
    ''' Set True only by a successful Open, which skips reconnecting while it is True; Close and
    ''' isOpen reset it.
    ''' </summary>
    Private lOpen As Boolean = False
    Private lServer As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    ''' <summary>
    ''' False after Query and True after RunStoredProcedure.
    ''' </summary>
    Private lIsNonquery As Boolean
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False

#Region "Public Properties"
ReadOnly Property LastDuration() As Integer
    Get
        LastDuration = lLastTimeDuration
    End Get
End Property

ReadOnly Property isNonQuery() As Boolean
    Get
        isNonQuery = lIsNonquery
    End Get
End Property

ReadOnly Property AffectedRecords() As Integer
    Get
        AffectedRecords = lAffectedRecords
    End Get
End Property

Property ErrorMessage() As String
    Get
        Return lErrorMessage
    End Get
    Set(value As String)
        lErrorMessage = value
    End Set
End Property

ReadOnly Property SchemaTables() As DataTable
    Get
        ' Needs the connection created by Open; dbCon is Nothing until then.
        Return dbCon.GetSchema("TABLES")
    End Get
End Property

''' <summary>
''' An empty name returns the columns of every table; otherwise the third restriction, the table
''' name, filters them while Nothing leaves the others open.
''' </summary>
ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
    Get
        If tableName = "" Then
            Return dbCon.GetSchema("COLUMNS")
        Else
            Return dbCon.GetSchema("COLUMNS", {Nothing, Nothing, tableName, Nothing})
        End If
    End Get
End Property

ReadOnly Property Connection() As MySqlConnection
    Get
        Connection = dbCon
    End Get
End Property

WriteOnly Property Server() As String
    Set(value As String)
        lServer = value
    End Set
End Property

WriteOnly Property Username() As String
    Set(value As String)
        lUsername = value
    End Set
End Property

WriteOnly Property Password() As String
    Set(value As String)
        lPassword = value
    End Set
End Property

WriteOnly Property Database() As String
    Set(value As String)
        lDatabase = value
    End Set
End Property

''' <summary>
''' Reads the real connection state rather than trusting the flag, and writes it back to lOpen, so
''' after a dropped connection the next Open reconnects. If dbCon is Nothing, reading State throws
''' and the catch reports False.
''' </summary>
ReadOnly Property isOpen() As Boolean
    Get
        Try
            If dbCon.State = ConnectionState.Open Then
                lOpen = True
            Else
                lOpen = False
            End If
        Catch ex As Exception
            lOpen = False
        End Try
        Return lOpen
    End Get
End Property

WriteOnly Property ConnectionTimeout() As Integer
    Set(value As Integer)
        Me.dbConnectTimeout = value
    End Set
End Property

WriteOnly Property QueryTimeout() As Integer
    Set(value As Integer)
        Me.dbQueryTimeout = value
    End Set
End Property
#End Region

Public Sub BeginTransaction()
    'this sub will initiate a new transaction
    Try
        ' On failure the message goes to ErrorMessage, the flag stays False and the error reaches the caller.
        dbTrans = dbCon.BeginTransaction
        lTransaction = True
    Catch ex As Exception
        lErrorMessage = ex.Message
        lTransaction = False
        Throw
    End Try
End Sub
Public Sub CommitTransaction()
    'this sub will commit the current transaction
    Try
        dbTrans.Commit()
    Catch ex As Exception
        lErrorMessage = ex.Message
        Throw
    Finally
        ' The flag is cleared even when Commit failed; the error also reaches the caller.
        lTransaction = False
        dbTrans = Nothing
    End Try
End Sub

''' <summary>
''' Unlike CommitTransaction, a failure here is only stored in ErrorMessage and not rethrown, and
''' the handle is cleared in every case.
''' </summary>
Public Sub RollbackTransaction()
    'this sub will rollback the current transaction
    Try
        dbTrans.Rollback()
    Catch ex As Exception
        lErrorMessage = ex.Message
    End Try
    lTransaction = False
    dbTrans = Nothing
End Sub

''' <summary>
''' When lOpen is already True, the whole body is skipped and True is returned without reconnecting,
''' leaving LastDuration as it was.
''' </summary>
Public Function Open() As Boolean
    Dim tNow As DateTime
    Dim dbPort As String
    Dim dbServer As String
    Dim tDuration As TimeSpan
    Try
        If lOpen = False Then
            lTransaction = False
            lLastTimeDuration = 0
            tNow = Now

            'get port
            dbPort = ""
            dbServer = lServer
            ' A server written as "dbhost:3307" yields server dbhost and port 3307; without a
            ' colon no port is added and the driver uses its default.
            If lServer.Contains(":") = True Then
                dbServer = lServer.Split(":"c)(0)
                dbPort = lServer.Split(":"c)(1)
            End If

            Dim mySettings As String
            mySettings = "server=" & dbServer & "; database=" & lDatabase
            ' With pooling off, each Open makes a new physical connection and Close really ends
            ' it.
            mySettings &= "; pooling=false; "
            If dbPort <> "" Then
                mySettings &= "port=" & dbPort & "; "
            End If
            ' Allowing zero datetimes lets rows holding MySQL zero dates be read instead of
            ' raising an error.
            mySettings &= "allow zero datetime=true; Connection Timeout=" & Me.dbConnectTimeout.ToString & "; default command timeout=" & Me.dbQueryTimeout.ToString
            ' User and password go through the builder, which quotes a value that holds a ';'.
            Dim csb As New MySqlConnectionStringBuilder(mySettings)
            csb.UserID = lUsername
            csb.Password = lPassword
            dbCon = New MySqlConnection(csb.ConnectionString)
            dbCon.Open()

            ' Drops any handle from an earlier connection so Query does not attach a stale
            ' transaction to the new one.
            dbTrans = Nothing

            'set duration
            tDuration = Now.Subtract(tNow)
            ' Elapsed milliseconds of the whole span, e.g. 1 min 2.5 s gives 62500.
            lLastTimeDuration = CInt(tDuration.TotalMilliseconds)
        End If
    Catch ex As Exception
        ' lOpen is not set on this path, so a later Open tries to connect again.
        lErrorMessage = "[Open] " & ex.Message 'return error
        Return False
    End Try

    lOpen = True
    Return True
End Function

''' <summary>
''' Errors from closing or disposing are swallowed, and the Finally always clears lOpen so the next
''' Open reconnects. dbCon keeps its closed object, so isOpen then reports False from its state.
''' </summary>
Public Sub Close()
    Try
        If Not dbCon Is Nothing Then
            dbCon.Close()
            dbCon.Dispose()
        End If
        If Not dbTrans Is Nothing Then dbTrans.Dispose()
        If Not dbDataset Is Nothing Then dbDataset.Dispose()
    Catch ex As Exception
        'ignore errors
    Finally
        lOpen = False
    End Try
End Sub

''' <summary>
''' Returns True with the rows in ReadDataset, or False with the reason in ErrorMessage.
''' </summary>
Public Function Query(ByVal sqlQuery As String) As Boolean
    Dim dbCMD As MySqlCommand = Nothing
    Dim dbRecordset As MySqlDataReader = Nothing
    Dim tNow As DateTime
    Try
        lLastTimeDuration = 0
        lAffectedRecords = 0
        tNow = Now

        lIsNonquery = False

        ' Replaced before the command runs, so after a failed call ReadDataset holds an empty
        ' DataSet instead of the previous result.
        dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")

        ' The command joins dbTrans, which is Nothing outside a transaction: Open, Commit and
        ' Rollback reset it.
        Dim theResultDataTable As New DataTable(gInfo.ProductNameShort & "_DataTable")

        dbCMD = New MySqlCommand(sqlQuery, dbCon)
        dbCMD.CommandTimeout = dbQueryTimeout
        dbCMD.Transaction = dbTrans
        dbRecordset = dbCMD.ExecuteReader

        ' Read before Load drains the reader. For a SELECT the reader reports -1, and the
        ' row-count check below replaces it, e.g. 5 rows give 5; an UPDATE touching 3 rows returns
        ' no rows and keeps 3.
        lAffectedRecords = dbRecordset.RecordsAffected
        theResultDataTable.Load(dbRecordset)

        If theResultDataTable.Rows.Count > lAffectedRecords Then lAffectedRecords = theResultDataTable.Rows.Count
        dbDataset.Tables.Add(theResultDataTable)

        If lAffectedRecords < 0 Then lAffectedRecords = 0

        'set duration
        Dim tDuration As TimeSpan = Now.Subtract(tNow)
        lLastTimeDuration = CInt(tDuration.TotalMilliseconds)
    Catch ex As Exception
        lErrorMessage = "[Query] " & ex.Message 'return error
        Return False
    Finally
        ' This runs on failure as well, so the global receives whatever lAffectedRecords holds
        ' here. That is zero if the error came before it was set.
        gLastAffectedRecordsCount = lAffectedRecords
        If Not dbRecordset Is Nothing Then
            dbRecordset.Close()
            dbRecordset = Nothing
        End If
        If Not dbCMD Is Nothing Then
            dbCMD.Dispose()
            dbCMD = Nothing
        End If
    End Try

    Return True
End Function

Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean
    'NOT SUPPORTED
    lErrorMessage = "XMLoutput function not supported by driver!"
    Return False
End Function

Public Property ReadDataset() As DataSet
    Get
        Return dbDataset
    End Get
    Set(value As DataSet)
        dbDataset = value
    End Set
End Property

''' <summary>
''' The array arguments are parallel, with index x describing one parameter, so each must be at
''' least as long as colName; the output loop walks colDirection by its own length.
''' </summary>
Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
    Dim tNow As DateTime

    Dim dbCMD As MySqlCommand = Nothing
    Try
        lLastTimeDuration = 0
        lAffectedRecords = 0
        tNow = Now
        '-----
        Dim dbTmptype As MySqlDbType
        dbCMD = New MySqlCommand(colSPname, dbCon)
        Dim x As Integer
        dbCMD.CommandType = Data.CommandType.StoredProcedure
        Dim tDuration As TimeSpan
        If colName.Length > 0 Then
            For x = 0 To colName.Length - 1
                ' The short names Int, Char and Numeric map to driver types here; any other name
                ' must match a MySqlDbType member exactly, such as VarChar, Date or Double, or
                ' Enum.Parse throws and the call returns False.
                If colType(x) = "Int" Then
                    dbTmptype = MySqlDbType.Int32
                ElseIf colType(x) = "Char" Then
                    dbTmptype = MySqlDbType.String
                ElseIf colType(x) = "Numeric" Then
                    dbTmptype = MySqlDbType.Decimal
                Else
                    dbTmptype = [Enum].Parse(GetType(MySqlDbType), colType(x))
                End If
                ' The size is a numeric string, e.g. "50"; a non-numeric one throws.
                dbCMD.Parameters.Add(colName(x), dbTmptype, Convert.ToInt32(colSize(x)))
                dbCMD.Parameters.Item(colName(x)).Direction = [Enum].Parse(GetType(ParameterDirection), colDirection(x))
                ' Only a direction of exactly "Input" receives a value; InputOutput and Output
                ' parameters are sent without one.
                If colDirection(x) = "Input" Then
                    LogMessage("add parameter " & colName(x) & "=" & colValue(x), LogMessageEnum.eNormal, dbAutoLog)
                    'Pick the matching .NET value using DBType
                    Select Case colType(x)
                        Case "Char"
                            dbCMD.Parameters(colName(x)).Value = colValue(x)
                        Case "Date"
                            dbCMD.Parameters(colName(x)).Value = Convert.ToDateTime(colValue(x))
                        Case "Decimal"
                            dbCMD.Parameters(colName(x)).Value = Decimal.Parse(colValue(x))
                        Case "Double"
                            dbCMD.Parameters(colName(x)).Value = [Double].Parse(colValue(x))
                        Case "Int"
                            dbCMD.Parameters(colName(x)).Value = Convert.ToInt32(colValue(x))
                        Case "Numeric"
                            'MySql:s number type will return a wrong value if first field has char values
                            'you have to use integer to work!!
                            dbCMD.Parameters(colName(x)).Value = Convert.ToInt32(colValue(x))
                        Case "VarChar"
                            dbCMD.Parameters(colName(x)).Value = colValue(x)
                        ' A type name not listed here, such as one passed straight through
                        ' Enum.Parse, leaves the parameter value unset.
                        Case Else
                            'not supported datatype!
                    End Select
                End If
            Next

        End If
        lIsNonquery = True
        ' Records the count the server reports for the procedure call.
        lAffectedRecords = dbCMD.ExecuteNonQuery
        'set duration
        tDuration = Now.Subtract(tNow)
        lLastTimeDuration = CInt(tDuration.TotalMilliseconds)

        ' Each Output parameter's value is stored in the user variable named at the same index of
        ' colVariable, with DBNull stored as an empty string.
        For x = 0 To colDirection.Length - 1
            If colDirection(x) = "Output" Then
                LogMessage("output parameter " & colName(x) & "=" & dbCMD.Parameters.Item(colName(x)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)
                SetUserVar(colVariable(x), CStr(If(IsDBNull(dbCMD.Parameters.Item(colName(x)).Value), "", dbCMD.Parameters.Item(colName(x)).Value)))
            End If
        Next
    Catch ex As Exception
        lErrorMessage = "[RunStoredProcedure] " & ex.Message 'return error
        Return False
    Finally
        ' Runs on failure too, so the global then receives zero or the count reached before the
        ' error.
        gLastAffectedRecordsCount = lAffectedRecords
        If Not dbCMD Is Nothing Then dbCMD.Dispose()
    End Try

    Return True
End Function

End Class
