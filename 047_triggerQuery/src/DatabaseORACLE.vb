' Wraps one Oracle connection for the program. DataSource, Username, Password and the timeouts are
' set first, then Open builds the connection string and opens the link. Query and
' RunStoredProcedure then run commands on it, optionally inside a transaction that
' BeginTransaction starts and CommitTransaction or RollbackTransaction ends. Open, Query,
' RunStoredProcedure and the transaction methods catch their exceptions, store the text in
' ErrorMessage and return False or reset flags instead of throwing. Query keeps its rows in a
' DataSet read through ReadDataset, and both runners record elapsed milliseconds and an
' affected-row count.
Imports System.Data.OleDb
Imports Oracle.DataAccess.Client

<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class DatabaseORACLE

    ''' <summary>
    ''' Declared WithEvents so that dbCon_InfoMessage receives server info messages. A new
    ''' connection object is assigned here each time Open actually connects.
    ''' </summary>
    Private WithEvents dbCon As OracleConnection
    ''' <summary>
    ''' Holds Nothing outside a transaction. Query hands this to every command it builds, so its
    ''' commands join the transaction while one is active.
    ''' </summary>
    Dim dbTrans As OracleTransaction

    Private dbDataset As DataSet

    ''' <summary>
    ''' The connect timeout is baked into the connection string, so changing it affects only the
    ''' next real Open. The query timeout is copied onto each command when that command is created.
    ''' </summary>
    Dim dbConnectTimeout As Integer = 30 'seconds
    Dim dbQueryTimeout As Integer = 300 'seconds

    ''' <summary>
    ''' Cached open flag. Open skips all work while it is True, Close clears it, and isOpen
    ''' refreshes it from the live connection state.
    ''' </summary>
    Dim lOpen As Boolean = False
    Dim lDataSource As String = ""
    Dim lUsername As String = ""
    Dim lPassword As String = ""
    Dim lErrorMessage As String = ""
    Dim lAffectedRecords As Integer = 0 'contains affected records count after Query function, -1 means unknown
    Dim lIsNonquery As Boolean
    Dim lLastTimeDuration As Integer 'contains last open/query time in milliseconds
    Dim lTransaction As Boolean = False 'Note: it points to status of a TRANSACTION, not if exists a Transaction object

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
            ErrorMessage = lErrorMessage
        End Get
        Set(ByVal Value As String)
            lErrorMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' Needs a connection created by Open, because dbCon is only assigned there.
    ''' </summary>
    ReadOnly Property SchemaTables() As DataTable
        Get
            Return dbCon.GetSchema("Tables")
        End Get
    End Property

    ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                Return dbCon.GetSchema("Columns")
            Else
                ' The middle restriction slot filters on table name, leaving owner and column name
                ' unrestricted.
                Return dbCon.GetSchema("Columns", New String() {Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    ReadOnly Property Connection() As OracleConnection
        Get
            Return dbCon
        End Get
    End Property

    WriteOnly Property DataSource() As String
        Set(ByVal Value As String)
            lDataSource = Value
        End Set
    End Property

    WriteOnly Property Username() As String
        Set(ByVal Value As String)
            lUsername = Value
        End Set
    End Property

    WriteOnly Property Password() As String
        Set(ByVal Value As String)
            lPassword = Value
        End Set
    End Property

    ReadOnly Property isOpen() As Boolean
        Get
            ' The Try covers the case where no connection exists yet, which is reported as closed.
            ' Refreshing lOpen here also lets a later Open reconnect after the link has dropped.
            Try
                If dbCon.State = ConnectionState.Open Then
                    lOpen = True
                Else
                    lOpen = False
                End If
            Catch ex As Exception
                lOpen = False
            End Try
            isOpen = lOpen
        End Get
    End Property

    WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property

    WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property

    Sub BeginTransaction()
        Try
            ' If this fails, for example on a closed connection, dbTrans keeps its previous value
            ' and the flag is set to False.
            dbTrans = dbCon.BeginTransaction
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
    End Sub

    Sub CommitTransaction()
        Try
            dbTrans.Commit()
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        ' The flag and the reference are cleared even when Commit throws, so the next Query runs
        ' outside any transaction.
        lTransaction = False
        dbTrans = Nothing
    End Sub

    Sub RollbackTransaction()
        Try
            dbTrans.Rollback()
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        lTransaction = False
        dbTrans = Nothing
    End Sub

    Function Open() As Boolean
        Try
            ' When already open, nothing is rebuilt and Open returns True with LastDuration
            ' unchanged.
            If Not lOpen Then
                lLastTimeDuration = 0
                Dim dtmStartTime As Date = Now

                ' User and password go through the builder, which quotes a value that holds a ';'.
                Dim csb As New OracleConnectionStringBuilder("Data Source=" & lDataSource & _
                ";Connection Timeout=" & dbConnectTimeout.ToString & ";")
                csb("User ID") = lUsername
                csb("Password") = lPassword
                dbCon = New OracleConnection(csb.ConnectionString)

                dbCon.Open()
                ' A fresh connection starts with no transaction attached.
                dbTrans = Nothing

                Dim lTimeDuration As TimeSpan = Now.Subtract(dtmStartTime)
                ' Duration is the whole span in milliseconds. Example: 1 min 2 s 500 ms gives 62500.
                lLastTimeDuration = CInt(lTimeDuration.TotalMilliseconds)

            End If
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Open = False
            Exit Function
        End Try

        lOpen = True
        Open = True
    End Function

    Sub Close()
        Try
            ' The connection is closed before the transaction and dataset are disposed. Any
            ' exception is ignored, and the Finally block resets the open flag whatever happens.
            If Not dbCon Is Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If Not dbTrans Is Nothing Then
                dbTrans.Dispose()
            End If
            If Not dbDataset Is Nothing Then
                dbDataset.Dispose()
            End If

        Catch ex As Exception
        Finally
            lOpen = False
        End Try
    End Sub

    Function Query(ByVal sqlQuery As String) As Boolean
        Dim dbCmd As OracleCommand = Nothing
        Dim dbReader As OracleDataReader = Nothing

        Try
            lLastTimeDuration = 0
            lAffectedRecords = 0
            Dim dtmStartTime As Date = Now

            ' Marks the result as a row-returning query. RunStoredProcedure sets this flag to
            ' True.
            lIsNonquery = False

            ' The previous DataSet is replaced before the command runs, so after a failed Query
            ' ReadDataset returns an empty DataSet.
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")

            ' A data reader fills one table. The command is enlisted in dbTrans, which is Nothing
            ' outside a transaction.
            Dim dbTable As New DataTable(gInfo.ProductNameShort & "_DataTable")

            dbCmd = New OracleCommand(sqlQuery, dbCon)
            dbCmd.CommandTimeout = dbQueryTimeout
            dbCmd.Transaction = dbTrans

            dbReader = dbCmd.ExecuteReader
            ' For a SELECT the reader usually reports -1, so the row count below takes over.
            ' Example: 5 rows fetched gives -1, then 5. An UPDATE of 3 rows gives 3 with an empty
            ' table, so the count stays 3.
            lAffectedRecords = dbReader.RecordsAffected
            dbTable.Load(dbReader)

            If dbTable.Rows.Count > lAffectedRecords Then lAffectedRecords = dbTable.Rows.Count

            dbDataset.Tables.Add(dbTable)

            ' Clamps the -1 "unknown" value to 0 when no rows came back either.
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            Dim lTimeDuration As TimeSpan = Now.Subtract(dtmStartTime)
            lLastTimeDuration = CInt(lTimeDuration.TotalMilliseconds)

        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Query = False
            Exit Function
        Finally
            ' Runs on failure too, so the global count then holds 0 from the reset or whatever
            ' RecordsAffected had already returned.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dbReader Is Nothing Then
                dbReader.Close()
                dbReader = Nothing
            End If
            If Not dbCmd Is Nothing Then
                dbCmd.Dispose()
            End If
        End Try

        Query = True
    End Function

    ''' <summary>
    ''' Always fails with an explanatory ErrorMessage and touches neither argument.
    ''' </summary>
    Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
    End Function

    Property ReadDataset() As DataSet
        Set(ByVal Value As DataSet)
            dbDataset = Value
        End Set
        Get
            ReadDataset = dbDataset
        End Get
    End Property

    ''' <summary>
    ''' The column arrays are parallel and indexed together. colName drives the parameter loop, so
    ''' the other arrays need at least as many entries, while the output loop is driven by
    ''' colDirection's length.
    ''' </summary>
    Function RunStoredProcedure(ByVal colSPname As String, _
                                ByVal colName() As String, _
                                ByVal colType() As String, _
                                ByVal colSize() As String, _
                                ByVal colValue() As String, _
                                ByVal colDirection() As String, _
                                ByVal colVariable() As String) As Boolean

        Dim dbCmd As OracleCommand = Nothing

        Try
            lLastTimeDuration = 0
            Dim dtmStartTime As Date = Now

            dbCmd = New OracleCommand(colSPname, dbCon)
            dbCmd.CommandType = CommandType.StoredProcedure
            dbCmd.CommandTimeout = dbQueryTimeout

            If colName.Length > 0 Then
                For i As Integer = 0 To colName.Length - 1
                    Dim dbType As OracleDbType

                    ' "Int" maps to Int32. Any other name must match an OracleDbType member
                    ' exactly, because Enum.Parse is case-sensitive here. An unknown name throws,
                    ' and the call then returns False.
                    Select Case colType(i)
                        Case "Int"
                            dbType = OracleDbType.Int32
                        Case Else
                            dbType = CType([Enum].Parse(GetType(OracleDbType), colType(i)), OracleDbType)
                    End Select

                    ' The size arrives as text and is converted to an integer. A non-numeric size
                    ' throws and fails the call.
                    dbCmd.Parameters.Add(colName(i), dbType, Convert.ToInt32(colSize(i)))

                    ' Direction text must name a ParameterDirection member, such as "Input" or
                    ' "Output".
                    dbCmd.Parameters(colName(i)).Direction = CType([Enum].Parse(GetType(ParameterDirection), colDirection(i)), ParameterDirection)

                    ' A value is set only for the exact direction "Input", so "InputOutput"
                    ' parameters are sent without a value from colValue.
                    If colDirection(i) = "Input" Then
                        LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, dbAutoLog)
                        ' Type names missing from this list leave Value unset. "Numeric" is
                        ' converted to Int32, just like "Int".
                        Select Case colType(i)
                            Case "Char"
                                dbCmd.Parameters(colName(i)).Value = colValue(i)
                            Case "Date"
                                dbCmd.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
                            Case "Decimal"
                                dbCmd.Parameters(colName(i)).Value = [Decimal].Parse(colValue(i))
                            Case "Double"
                                dbCmd.Parameters(colName(i)).Value = [Double].Parse(colValue(i))
                            Case "Int"
                                dbCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "Numeric"
                                dbCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "VarChar"
                                dbCmd.Parameters(colName(i)).Value = colValue(i)
                        End Select

                    End If
                Next
            End If

            lIsNonquery = True
            ' For a stored procedure this is whatever count the provider reports, not a row count
            ' from a result table.
            lAffectedRecords = dbCmd.ExecuteNonQuery

            Dim lTimeDuration As TimeSpan = Now.Subtract(dtmStartTime)
            lLastTimeDuration = CInt(lTimeDuration.TotalMilliseconds)

            ' Each "Output" parameter is logged and its value passed as a string to SetUserVar
            ' under the matching colVariable name.
            For i As Integer = 0 To colDirection.Length - 1
                If colDirection(i) = "Output" Then
                    LogMessage("output parameter " & colName(i) & "=" & dbCmd.Parameters(colName(i)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)
                    SetUserVar(colVariable(i), Convert.ToString(dbCmd.Parameters(colName(i)).Value))
                End If
            Next

        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        Finally
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dbCmd Is Nothing Then
                dbCmd.Dispose()
            End If
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Server info messages are forwarded to the log only while gDatabaseShowInfoMessage is set.
    ''' </summary>
    Private Sub dbCon_InfoMessage(ByVal sender As Object, ByVal eventArgs As Oracle.DataAccess.Client.OracleInfoMessageEventArgs) Handles dbCon.InfoMessage
        If gDatabaseShowInfoMessage Then
            LogMessage(eventArgs.Message, LogMessageEnum.eNormal, dbAutoLog)
        End If
    End Sub

End Class
