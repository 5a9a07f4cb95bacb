' Wraps a MySQL connection behind a small driver-style surface. Connection settings are collected
' through write-only properties, and Open builds a connection string from them and opens the
' connection. Query or RunStoredProcedure then run commands on it. Query fills a DataSet that
' callers read back through ReadDataset, while AffectedRecords, isNonQuery, LastDuration and
' ErrorMessage report on the latest call. Open must succeed before any other call, and a
' transaction started with BeginTransaction is attached to later Query commands. Failures are
' caught, stored in ErrorMessage and signalled by a False result rather than an exception.
Imports MySql.Data.MySqlClient
Imports MySql.Data

<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class DatabaseMYSQL
    Private dbCon As MySqlConnection
    Private dbTrans As MySqlTransaction
    Private dbAdapter As MySqlDataAdapter
    Private dbDataset As DataSet
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    Private lOpen As Boolean = False
    Private lServer As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    ''' <summary>
    ''' Set only when a call fails, and no successful call clears it, so it may still hold an older
    ''' error; Open, Query and RunStoredProcedure prefix it with their name in brackets.
    ''' </summary>
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    ''' <summary>
    ''' Milliseconds taken by the last Open, Query or RunStoredProcedure; each resets it to 0 first,
    ''' so a call that fails before finishing leaves 0.
    ''' </summary>
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False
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
    ''' Reads the table list from the connector's schema collections, so the connection must already
    ''' be open.
    ''' </summary>
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            Return dbCon.GetSchema("TABLES")
        End Get
    End Property
    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                Return dbCon.GetSchema("COLUMNS")
            Else
                ' The restriction array is positional and only the third slot, the table name, is
                ' filled; an empty tableName takes the other branch and returns the columns of
                ' every table.
                Return dbCon.GetSchema("COLUMNS", New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property
    Public Sub New()
    End Sub

    Public ReadOnly Property Connection() As MySqlConnection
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
    ''' <summary>
    ''' Open writes this into the connection string, so it only takes effect if set before Open.
    ''' </summary>
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property
    ''' <summary>
    ''' Open writes this into the connection string, and Query and RunStoredProcedure also set it on
    ''' each command, so a change made after Open still reaches later commands.
    ''' </summary>
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property
    ''' <summary>
    ''' Needs an open connection; with none, the exception is caught, ErrorMessage is set and False
    ''' is returned.
    ''' </summary>
    Public Function BeginTransaction() As Boolean
        Try
            dbTrans = dbCon.BeginTransaction
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
        Return lTransaction
    End Function
    ''' <summary>
    ''' The function name doubles as the return value and is set to True only after Commit returns,
    ''' so a throwing Commit, or no transaction at all, yields False.
    ''' </summary>
    Public Function CommitTransaction() As Boolean
        Try
            dbTrans.Commit()
            CommitTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        ' Cleared whether or not Commit succeeded; the result and ErrorMessage give the outcome.
        lTransaction = False
    End Function
    ''' <summary>
    ''' Errors, such as no transaction having been begun, are only recorded in ErrorMessage, since
    ''' the caller gets no result back.
    ''' </summary>
    Public Sub RollbackTransaction()
        Try
            dbTrans.Rollback()
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        lTransaction = False
    End Sub
    Public Function Open() As Boolean
        Try
            lTransaction = False
            lLastTimeDuration = 0
            Dim lTime As DateTime = Now
            Dim dPort As String = ""
            Dim dServer As String = lServer
            ' A server given as host:port is split at the colon, so "db1:3307" gives server db1
            ' and port 3307; without a colon no port setting is written.
            If lServer.Contains(":") Then
                dServer = lServer.Split(":")(0)
                dPort = lServer.Split(":")(1)
            End If
            ' With pooling switched off, Close ends the physical connection instead of handing it
            ' back to a pool.
            Dim sConnection As String = "server=" & dServer & "; database=" & lDatabase & "; pooling=false; "
            If dPort <> "" Then
                sConnection = sConnection & "port=" & dPort & "; "
            End If
            sConnection = sConnection & "allow zero datetime=true; Connection Timeout=" & dbConnectTimeout.ToString & "; default command timeout=" & dbQueryTimeout.ToString()
            ' User and password go through the builder, which quotes a value that holds a ';'.
            Dim csb As New MySqlConnectionStringBuilder(sConnection)
            csb.UserID = lUsername
            csb.Password = lPassword
            dbCon = New MySqlConnection(csb.ConnectionString)
            dbCon.Open()
            Dim lDuration As TimeSpan = Now.Subtract(lTime)
            ' Counts the whole span, so 1 min 2.345 s gives 62345.
            lLastTimeDuration = CInt(lDuration.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try
        ' lOpen is set only after a successful open; on failure it keeps whatever value it had
        ' before.
        lOpen = True
        Return True
    End Function
    Public Sub Close()
        ' On Error Resume Next lets each later step run even when an earlier one throws, for
        ' example when no transaction or query ever set dbTrans, dbAdapter or dbDataset.
        On Error Resume Next
        dbTrans.Dispose()
        dbAdapter.Dispose()
        dbDataset.Dispose()
        dbCon.Close()
        dbCon.Dispose()
        lOpen = False

    End Sub
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Try
            lLastTimeDuration = 0
            Dim lTime As DateTime = Now
            ' A fresh adapter and DataSet are made on every call, so ReadDataset reflects only the
            ' latest query.
            dbAdapter = New MySqlDataAdapter
            lIsNonquery = False
            dbAdapter.SelectCommand = New MySqlCommand(sqlQuery, dbCon)
            dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout
            ' Carries the transaction last stored by BeginTransaction; if none was ever begun this
            ' is Nothing and the command runs outside a transaction.
            dbAdapter.SelectCommand.Transaction = dbTrans
            dbDataset = New DataSet()
            dbAdapter.Fill(dbDataset)
            ' Only the first result set is counted when a statement returns several.
            If dbDataset.Tables.Count > 0 Then
                lAffectedRecords = dbDataset.Tables(0).Rows.Count
            Else
                ' A statement with no result set leaves the DataSet empty; an empty "Query" table
                ' is added so callers can always read Tables(0).
                dbDataset.Tables.Add(New DataTable("Query"))
                lAffectedRecords = 0
            End If
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            Dim lDuration As TimeSpan = Now.Subtract(lTime)
            lLastTimeDuration = CInt(lDuration.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Always fails with a message, because this driver offers no XML export.
    ''' </summary>
    Public Function XMLoutput(ByVal XMLfile As String) As Boolean
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
    End Function
    Public Property ReadDataset() As DataSet
        Get
            Return dbDataset
        End Get
        Set(ByVal Value As DataSet)
            dbDataset = Value
        End Set
    End Property
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        Try
            lLastTimeDuration = 0
            Dim lTime As DateTime = Now
            Dim sqlCmd As New MySqlCommand(colSPname, dbCon)
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.CommandTimeout = dbQueryTimeout
            ' The seven arrays are read in parallel by index, so each needs at least
            ' colName.Length entries; a shorter one throws and the call returns False.
            If colName.Length > 0 Then
                For c As Integer = 0 To colName.Length - 1
                    Dim sqlType As MySqlDbType
                    ' Type names are MySqlDbType member names, matched case-sensitively by
                    ' Enum.Parse, except "Int", which maps to Int32; an unknown name throws and
                    ' the call fails.
                    Select Case colType(c)
                        Case "Int"
                            sqlType = MySqlDbType.Int32
                        Case Else
                            sqlType = [Enum].Parse(GetType(MySqlDbType), colType(c))
                    End Select
                    sqlCmd.Parameters.Add(colName(c), sqlType, Convert.ToInt32(colSize(c)))
                    ' Direction strings must be ParameterDirection member names such as Input or
                    ' Output.
                    sqlCmd.Parameters(colName(c)).Direction = [Enum].Parse(GetType(ParameterDirection), colDirection(c))
                    ' Only Input parameters are given a value, converted according to the same
                    ' type name; a type name not listed below leaves the value unset.
                    If colDirection(c) = "Input" Then
                        LogMessage("add parameter " & colName(c) & "=" & colValue(c), LogMessageEnum.eNormal, gAutoLog)
                        Select Case colType(c)
                            Case "Char"
                                sqlCmd.Parameters(colName(c)).Value = CType(colValue(c), Char)
                            Case "Date"
                                sqlCmd.Parameters(colName(c)).Value = Convert.ToDateTime(colValue(c))
                            Case "Decimal"
                                sqlCmd.Parameters(colName(c)).Value = CType(colValue(c), Decimal)
                            Case "Double"
                                sqlCmd.Parameters(colName(c)).Value = CType(colValue(c), Double)
                            Case "Int"
                                sqlCmd.Parameters(colName(c)).Value = Convert.ToInt32(colValue(c))
                            Case "Numeric"
                                sqlCmd.Parameters(colName(c)).Value = Convert.ToInt32(colValue(c))
                            Case "VarChar"
                                sqlCmd.Parameters(colName(c)).Value = colValue(c)
                        End Select
                    End If
                Next
            End If
            ' isNonQuery marks this result apart from a Query; dbDataset is not touched and still
            ' holds the previous query's rows.
            lIsNonquery = True
            lAffectedRecords = sqlCmd.ExecuteNonQuery
            Dim lDuration As TimeSpan = Now.Subtract(lTime)
            lLastTimeDuration = CInt(lDuration.TotalMilliseconds)
            ' Output values are read only after execution and passed as strings to SetUserVar
            ' under the matching colVariable name; this loop runs over colDirection, so colName
            ' and colVariable must be at least as long.
            For c As Integer = 0 To colDirection.Length - 1
                If colDirection(c) = "Output" Then
                    LogMessage("output parameter " & colName(c) & "=" & sqlCmd.Parameters(colName(c)).Value.ToString, LogMessageEnum.eNormal, gAutoLog)
                    SetUserVar(colVariable(c), Convert.ToString(sqlCmd.Parameters(colName(c)).Value))
                End If
            Next
        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        End Try
        Return True
    End Function

End Class
