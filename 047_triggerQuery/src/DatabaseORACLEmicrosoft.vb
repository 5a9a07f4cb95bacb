' Wraps an OLE DB connection to an Oracle database through the msdaora provider, so callers can
' open it, run SQL text or stored procedures, and manage one transaction at a time. Settings are
' written through properties, and then Open builds the connection string. Query loads results into
' a fresh DataSet that is read through ReadDataset. RunStoredProcedure binds parameters from
' parallel string arrays and copies output values into user variables. Both execution paths attach
' the current transaction, record elapsed milliseconds and the affected-record count, and publish
' that count to a shared global. Failures are reported by a False return, with the text kept in
' ErrorMessage, rather than by exceptions.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Globalization.CultureInfo

<System.Runtime.InteropServices.ComVisible(False)> Class DatabaseORACLEmicrosoft
    ''' Defines database object DatabaseORACLEmicrosoft
    Private WithEvents dbCon As OleDbConnection
    ''' <summary>
    ''' Current transaction, or Nothing when none is pending; every command built by Query and
    ''' RunStoredProcedure is given this value.
    ''' </summary>
    Private dbTrans As OleDbTransaction
    Private dbDataset As DataSet
    ''' <summary>
    ''' Seconds, written into the connection string by Open, so a change applies only at the next
    ''' Open; dbQueryTimeout below is applied to each new command instead.
    ''' </summary>
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300

    '**** Private data *****
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    ''' <summary>
    ''' Holds the last error text; no method here clears it on success, so check the Boolean return
    ''' before reading it.
    ''' </summary>
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    ''' <summary>
    ''' Milliseconds for the last Open, Query or RunStoredProcedure; it is reset to 0 when each
    ''' starts work and set only at the end, so a failed call leaves 0.
    ''' </summary>
    Private lLastTimeDuration As Integer
    '**** Private data *****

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
        Set(ByVal value As String)
            lErrorMessage = value
        End Set
    End Property


    Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' Restrictions are catalog, schema, table name and table type; only the type is
            ' filtered, keeping rows of type TABLE.
            Return (dbCon.GetSchema(OleDbMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, "TABLE"}))
        End Get
    End Property


    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            ' An empty name returns columns for every table; otherwise the name fills the third
            ' restriction slot, the table name.
            If tableName = "" Then
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns)
            Else
                Return dbCon.GetSchema(OleDbMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property


    Public ReadOnly Property Connection() As OleDb.OleDbConnection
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
            Try
                ' Refreshes lOpen from the live state, which Open then consults; before the first
                ' Open dbCon is Nothing, the State access throws, and the result is False.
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

    Public Sub BeginTransaction()
        Try
            ' Needs an open connection; on failure the message is kept and lTransaction stays
            ' False, with no exception reaching the caller.
            dbTrans = dbCon.BeginTransaction

            lTransaction = True

            Return
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
    End Sub


    ''' <summary>
    ''' lTransaction and dbTrans are cleared even when Commit throws, so later queries do not
    ''' attach it.
    ''' </summary>
    Public Sub CommitTransaction()
        Try
            ' With no transaction begun, dbTrans is Nothing, the call throws, and only
            ' ErrorMessage records it.
            dbTrans.Commit()

        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try

        lTransaction = False
        dbTrans = Nothing
    End Sub


    Public Sub RollbackTransaction()
        Try
            dbTrans.Rollback()

        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try

        lTransaction = False
        dbTrans = Nothing
    End Sub


    Public Function Open() As Boolean
        Try
            ' An instance already marked open returns True without reconnecting; isOpen or Close
            ' must reset lOpen first.
            If lOpen = False Then
                Dim aNow As DateTime
                Dim aElapsed As TimeSpan
                Dim dbConnString As String

                lLastTimeDuration = 0
                aNow = Now

                'Create a connection string
                dbConnString = "Provider=msdaora;Connection Timeout=" + dbConnectTimeout.ToString + ";"
                ' Values are added through the builder, which quotes any that need it.
                Dim csb As New OleDbConnectionStringBuilder(dbConnString)
                csb("Data Source") = lDataSource
                csb("User ID") = lUsername
                csb("Password") = lPassword
                dbConnString = csb.ConnectionString
                'Open connection
                dbCon = New OleDb.OleDbConnection(dbConnString)

                dbCon.Open()

                dbTrans = Nothing

                ' Timing uses wall-clock Now, so it includes the connection handshake; for
                ' example, 1.6 s elapsed gives 1600.
                aElapsed = Now.Subtract(aNow)
                'compute duration in milliseconds
                lLastTimeDuration = CInt(aElapsed.TotalMilliseconds)
            End If
        Catch ex As Exception
            ' Returns before lOpen is set, so a later Open tries to connect again.
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

        lOpen = True
        Return True

    End Function

    Public Sub Close()
        Try
            ' Each resource is checked for Nothing, so Close works before Open; exceptions are
            ' swallowed, and lOpen is cleared in Finally regardless.
            If dbCon IsNot Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If dbTrans IsNot Nothing Then
                dbTrans.Dispose()
            End If
            If dbDataset IsNot Nothing Then
                dbDataset.Dispose()
            End If
        Catch ex As Exception
        Finally
            lOpen = False
        End Try
    End Sub

    Public Function Query(ByVal sqlQuery As String) As Boolean
        Dim dbCommand As OleDbCommand = Nothing
        Dim dbReader As OleDbDataReader = Nothing

        Try

            Dim aNow As DateTime
            Dim aElapsed As TimeSpan

            lLastTimeDuration = 0
            lAffectedRecords = 0

            aNow = Now

            lIsNonquery = False
            ' Every call replaces dbDataset, so a DataSet taken earlier from ReadDataset keeps its
            ' old contents.
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")
            Dim dsTable As New DataTable(gInfo.ProductNameShort & "_DataTable")

            dbCommand = New OleDbCommand(sqlQuery, dbCon)
            dbCommand.CommandTimeout = dbQueryTimeout
            ' With a pending transaction on the connection, OLE DB rejects commands that have
            ' no Transaction set, so the command carries dbTrans, which is Nothing outside one.
            dbCommand.Transaction = dbTrans
            dbReader = dbCommand.ExecuteReader()
            ' RecordsAffected counts rows changed by INSERT, UPDATE or DELETE and is -1 for a
            ' SELECT, so the larger of it and the loaded row count is kept: a SELECT of 5 rows
            ' gives 5, and an UPDATE of 3 rows with no result rows gives 3.
            lAffectedRecords = dbReader.RecordsAffected
            ' Load consumes the whole reader and buffers every row in memory.
            dsTable.Load(dbReader)
            If dsTable.Rows.Count > lAffectedRecords Then lAffectedRecords = dsTable.Rows.Count
            dbDataset.Tables.Add(dsTable)

            If lAffectedRecords < 0 Then lAffectedRecords = 0


            aElapsed = Now.Subtract(aNow)
            'compute duration in milliseconds
            lLastTimeDuration = CInt(aElapsed.TotalMilliseconds)


        Catch ex As Exception

            ' Return False still runs Finally, so the reader and command are released and the
            ' global count is published.
            lErrorMessage = "[Query] " & ex.Message
            Return False

        Finally
            ' Published even on failure, when it holds 0 or the RecordsAffected value read before
            ' the error.
            gLastAffectedRecordsCount = lAffectedRecords

            If dbReader IsNot Nothing Then
                dbReader.Close()
                dbReader = Nothing
            End If
            If Not (dbCommand Is Nothing) Then
                dbCommand.Dispose()
            End If
        End Try

        Return True

    End Function
    Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
    End Function

    Public Property ReadDataset() As System.Data.DataSet
        Get
            Return dbDataset
        End Get
        Set(ByVal Value As System.Data.DataSet)
            dbDataset = Value
        End Set
    End Property

    ''' <summary>
    ''' The six arrays are parallel and share index i; colName sets the parameter count, and a
    ''' shorter companion array raises an index error that is caught as a False return.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String,
     ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        Try

            Dim aNow As DateTime
            Dim aElapsed As TimeSpan

            Dim i As Integer

            lLastTimeDuration = 0
            aNow = Now

            Using dbCommand As New OleDbCommand(colSPname, dbCon)

            dbCommand.CommandType = CommandType.StoredProcedure
            dbCommand.CommandTimeout = dbQueryTimeout
            dbCommand.Transaction = dbTrans


            '/**** Append input parameters ****/
            If colName.Length > 0 Then
                ' An empty colName adds no parameters, and the procedure runs without arguments.
                For i = 0 To colName.Length - 1
                    Dim oleDbType As Data.OleDb.OleDbType
                    ' OleDbType has no member named Int, so that name is mapped by hand; any other
                    ' name must match an OleDbType member exactly, such as VarChar or Decimal, or
                    ' Enum.Parse throws.
                    Select Case colType(i)
                        Case "Int" : oleDbType = System.Data.OleDb.OleDbType.Integer
                        Case Else : oleDbType = [Enum].Parse(GetType(System.Data.OleDb.OleDbType), colType(i))
                    End Select

                    dbCommand.Parameters.Add(colName(i), oleDbType, Convert.ToInt32(colSize(i)))
                    ' Direction text must name a ParameterDirection member: Input, Output,
                    ' InputOutput or ReturnValue.
                    dbCommand.Parameters(colName(i)).Direction = [Enum].Parse(GetType(System.Data.ParameterDirection), colDirection(i))

                    ' Only a direction of exactly Input receives a value; types outside the cases
                    ' below leave Value unset.
                    If colDirection(i) = "Input" Then
                        LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, dbAutoLog)

                        Select Case colType(i)
                            Case "Char"
                                dbCommand.Parameters(colName(i)).Value = colValue(i)
                            Case "Date"
                                ' Convert.ToDateTime, Decimal.Parse and Double.Parse use the
                                ' current culture, so text such as 1,5 reads differently by
                                ' locale.
                                dbCommand.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
                            Case "Decimal"
                                dbCommand.Parameters(colName(i)).Value = Decimal.Parse(colValue(i))
                            Case "Double"
                                dbCommand.Parameters(colName(i)).Value = Double.Parse(colValue(i))
                            Case "Int"
                                dbCommand.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "Numeric"
                                dbCommand.Parameters(colName(i)).Value = Convert.ToDecimal(colValue(i))
                            Case "VarChar"
                                dbCommand.Parameters(colName(i)).Value = colValue(i)
                        End Select
                    End If
                Next
            End If
            '/**** Append intput parameters ****/

            'execute command
            lIsNonquery = True
            ' Output parameter values are available only after this call returns.
            lAffectedRecords = dbCommand.ExecuteNonQuery()

            aElapsed = Now.Subtract(aNow)
            'compute duration in milliseconds
            lLastTimeDuration = CInt(aElapsed.TotalMilliseconds)

            ' Outputs are found by direction text, and each Output value is stored as text in the
            ' user variable named at the same index.
            For i = 0 To colDirection.Length - 1
                If colDirection(i) = "Output" Then
                    LogMessage("output parameter " & colName(i) & "=" & dbCommand.Parameters(colName(i)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)
                    ' Convert.ToString turns a DBNull output into an empty string.
                    SetUserVar(colVariable(i), Convert.ToString(dbCommand.Parameters(colName(i)).Value))
                End If
            Next
            End Using

        Catch ex As Exception

            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False

        Finally
            gLastAffectedRecordsCount = lAffectedRecords

        End Try

        Return True
    End Function

    Private Sub dbCon_InfoMessage(sender As Object, e As OleDbInfoMessageEventArgs) Handles dbCon.InfoMessage
        ' Provider informational messages are logged only when the global switch is on; otherwise
        ' they are dropped.
        If gDatabaseShowInfoMessage Then
            LogMessage(e.Message, LogMessageEnum.eNormal, dbAutoLog)
        End If

    End Sub
End Class
