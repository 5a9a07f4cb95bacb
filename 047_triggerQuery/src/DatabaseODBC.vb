' Wraps one ODBC connection for the program. Callers set the data source, credentials, database
' and timeouts through write-only properties, call Open, run SQL through Query or stored
' procedures through RunStoredProcedure, and finish with Close. Open, Query and RunStoredProcedure
' catch their failures, store the text in ErrorMessage and return False, so callers must check the
' Boolean results. A transaction started with BeginTransaction is attached to every later command
' until CommitTransaction or RollbackTransaction clears it. The two CheckCreate functions read the
' column schema and, when the required columns are missing, drop and recreate the table through
' Query.
Imports System.Threading

<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class DatabaseODBC
    ''' <summary>
    ''' Declared WithEvents so dbCon_InfoMessage at the end of the class receives driver info
    ''' messages; Open creates a new connection object each time it actually connects.
    ''' </summary>
    Private WithEvents dbCon As Odbc.OdbcConnection
    ''' <summary>
    ''' Nothing outside a transaction; Query and RunStoredProcedure assign it to each command
    ''' exactly as it stands.
    ''' </summary>
    Dim dbTrans As Odbc.OdbcTransaction
    ''' <summary>
    ''' Query replaces this with a fresh DataSet on every call, so ReadDataset shows only the last
    ''' result.
    ''' </summary>
    Dim dbDataset As DataSet
    Dim dbConnectTimeout As Integer = 30 'connection timeout interval in secs - 30 default
    Dim dbQueryTimeout As Integer = 300 'query timeout interval in secs - 300 default

    ''' <summary>
    ''' Open skips connecting while this is True; Close clears it, and reading isOpen refreshes it
    ''' from the real connection state.
    ''' </summary>
    Private lOpen As Boolean = False
    Private lDataSource As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    ''' <summary>
    ''' Open, Query and RunStoredProcedure prefix the text with their own name; nothing clears it on
    ''' success, so it can still hold an earlier error.
    ''' </summary>
    Private lErrorMessage As String = ""
    ''' <summary>
    ''' Query resets this to 0 at its start, but RunStoredProcedure does not reset it and overwrites
    ''' it only once ExecuteNonQuery returns.
    ''' </summary>
    Private lAffectedRecords As Integer = 0
    ''' <summary>
    ''' Set to False by Query and to True by RunStoredProcedure.
    ''' </summary>
    Private lIsNonquery As Boolean 'query type
    ''' <summary>
    ''' Elapsed milliseconds of the last Open, Query or stored procedure run; it stays 0 when the
    ''' run fails before the timing is taken.
    ''' </summary>
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False


#Region "properties"

    Public ReadOnly Property LastDuration() As Integer
        Get
            LastDuration = lLastTimeDuration
        End Get
    End Property

    Public ReadOnly Property isNonQuery() As Boolean
        Get
            isNonQuery = lIsNonquery
        End Get
    End Property

    Public ReadOnly Property AffectedRecords() As Integer
        Get
            AffectedRecords = lAffectedRecords
        End Get
    End Property

    Public Property ErrorMessage() As String
        Get
            ErrorMessage = lErrorMessage
        End Get
        Set(ByVal Value As String)
            lErrorMessage = Value
        End Set
    End Property

    Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' Uses dbCon directly, so reading this before Open has created a connection raises a
            ' NullReferenceException.
            SchemaTables = dbCon.GetSchema(Odbc.OdbcMetaDataCollectionNames.Tables)
        End Get
    End Property

    ''' <summary>
    ''' With no table name every column of every table is returned; otherwise Nothing leaves
    ''' catalog, schema and column unrestricted, so only the table name filters the rows.
    ''' </summary>
    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                SchemaColumns = dbCon.GetSchema(Odbc.OdbcMetaDataCollectionNames.Columns)
            Else
                'table_catalog, table_db, table_name, table_owner
                SchemaColumns = dbCon.GetSchema(Odbc.OdbcMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    Public ReadOnly Property Connection() As Odbc.OdbcConnection
        Get
            Connection = dbCon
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

    ''' <summary>
    ''' Checks the live connection instead of trusting lOpen. Any exception, such as dbCon still
    ''' being Nothing before the first Open, gives False and also clears lOpen, so the next Open
    ''' reconnects.
    ''' </summary>
    Public ReadOnly Property isOpen() As Boolean
        Get
            Try
                If dbCon.State = ConnectionState.Open Then lOpen = True Else lOpen = False
            Catch ex As Exception
                lOpen = False
            End Try
            isOpen = lOpen
        End Get
    End Property

    ''' <summary>
    ''' Takes effect only on the next Open that creates a connection.
    ''' </summary>
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies to commands created after it is set; commands are created fresh on every Query and
    ''' RunStoredProcedure call.
    ''' </summary>
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property
#End Region

#Region "transaction and connection"

    ''' <summary>
    ''' Needs an open connection. On failure the message is stored and dbTrans keeps its previous
    ''' value.
    ''' </summary>
    Public Sub BeginTransaction()
        Try
            dbTrans = dbCon.BeginTransaction()
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
    End Sub

    ''' <summary>
    ''' The reference is dropped even when Commit fails, so later commands run outside any
    ''' transaction. Called with no transaction, the Nothing reference fails and only the message is
    ''' recorded.
    ''' </summary>
    Public Sub CommitTransaction()
        Try
            dbTrans.Commit()
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        lTransaction = False
        dbTrans = Nothing
    End Sub

    ''' <summary>
    ''' As with commit, the transaction reference is cleared whether or not Rollback succeeds.
    ''' </summary>
    Public Sub RollbackTransaction()
        Try
            dbTrans.Rollback()
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        lTransaction = False
        dbTrans = Nothing
    End Sub

    ''' <summary>
    ''' When lOpen is already True it returns True without touching the connection. lOpen is set
    ''' only after a successful connect, so a failed attempt leaves the next call free to retry.
    ''' </summary>
    Public Function Open() As Boolean
        'open connection to database with given name/password and set parameters
        Try
            If Not lOpen Then
                lLastTimeDuration = 0

                Dim dbTime As Date = Now
                ' DSN is always included; user, password and database are added only when set to a
                ' non-empty value.
                ' User and password go through the builder, which braces one that holds a ';'.
                Dim csb As New Odbc.OdbcConnectionStringBuilder("DSN=" & lDataSource & ";")
                If lUsername <> "" Then csb("UID") = lUsername
                If lPassword <> "" Then csb("PWD") = lPassword
                ' The extra ';' lets DATABASE, which is appended outside the builder, start as a
                ' separate key.
                Dim dbCS As String = csb.ConnectionString & ";"
                If lDatabase <> "" Then dbCS = dbCS & "DATABASE=" & lDatabase & ";"
                dbCon = New Odbc.OdbcConnection(dbCS)
                ' Set before Open, because the timeout governs the connect attempt itself.
                dbCon.ConnectionTimeout = dbConnectTimeout
                dbCon.Open()
                ' A fresh connection has no transaction; clearing dbTrans keeps Query from
                ' attaching one that belonged to the previous connection.
                dbTrans = Nothing
                Dim dbTimeSpan As TimeSpan = Now.Subtract(dbTime)
                ' The whole span is counted; for example 1 min 2.5 s gives 62500 ms.
                lLastTimeDuration = CInt(dbTimeSpan.TotalMilliseconds)
            End If
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try
        lOpen = True
        Return True
    End Function

    ''' <summary>
    ''' The steps run in order: connection, then transaction, then dataset. An exception skips the
    ''' remaining steps and is swallowed, but lOpen is always cleared, so the next Open reconnects.
    ''' </summary>
    Public Sub Close()
        'close database and dispose all vars
        Try
            If Not (dbCon Is Nothing) Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If Not (dbTrans Is Nothing) Then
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
#End Region

#Region "query submission"

    ''' <summary>
    ''' ExecuteReader is used for every statement, including DDL without rows, which is how the
    ''' CheckCreate functions run DROP and CREATE through this method.
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        'query database (non-thread safe just for read-only)

        Dim cmd As Odbc.OdbcCommand = Nothing
        Dim dataReader As Odbc.OdbcDataReader = Nothing
        Try
            lLastTimeDuration = 0
            lAffectedRecords = 0
            Dim dbTime As Date = Now

            lIsNonquery = False
            ' The previous DataSet is replaced, so ReadDataset afterwards returns only this call's
            ' table.
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")

            ' While a transaction is open, every command on this connection must carry it, so the
            ' command carries dbTrans, which is Nothing outside a transaction.
            Dim dt As New DataTable(gInfo.ProductNameShort & "_DataTable")
            cmd = New Odbc.OdbcCommand(sqlQuery, dbCon)
            cmd.CommandTimeout = dbQueryTimeout
            cmd.Transaction = dbTrans
            dataReader = cmd.ExecuteReader()
            ' For a SELECT, RecordsAffected is -1 in ADO.NET, so the row count loaded next is used
            ' instead.
            lAffectedRecords = dataReader.RecordsAffected
            dt.Load(dataReader)

            ' A SELECT of 5 rows: -1 becomes 5. An UPDATE of 3 rows loads 0 rows and keeps 3.
            If dt.Rows.Count > lAffectedRecords Then lAffectedRecords = dt.Rows.Count
            dbDataset.Tables.Add(dt)
            ' Clamp so callers never see a negative count.
            If lAffectedRecords < 0 Then lAffectedRecords = 0

            Dim dbTimeSpan As TimeSpan = Now.Subtract(dbTime)
            lLastTimeDuration = CInt(dbTimeSpan.TotalMilliseconds)

        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            ' Exit Function still runs the Finally block below before False is returned.
            Query = False
            Exit Function
        Finally
            ' Runs on the error path too; if the failure comes before a new count is set, the
            ' global gets 0, because lAffectedRecords is reset at the start.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dataReader Is Nothing Then
                dataReader.Close()
                dataReader = Nothing
            End If
            If Not cmd Is Nothing Then cmd.Dispose()
        End Try

        Query = True
    End Function
#End Region

    Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean

        lErrorMessage = "XMLoutput function not supported by driver!"
        XMLoutput = False
    End Function

    Public Property ReadDataset() As DataSet
        Get
            ReadDataset = dbDataset
        End Get
        Set(ByVal Value As DataSet)
            dbDataset = Value
        End Set
    End Property

    ''' <summary>
    ''' The arrays are parallel, and entry i of each describes one parameter. colName sets the
    ''' count, and any shorter array raises an index error that is caught as a failure. colType and
    ''' colDirection must be exact OdbcType and ParameterDirection member names, and colSize must
    ''' parse as an integer.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String, _
                                      ByVal colName() As String, _
                                      ByVal colType() As String, _
                                      ByVal colSize() As String, _
                                      ByVal colValue() As String, _
                                      ByVal colDirection() As String, _
                                      ByVal colVariable() As String) As Boolean
        Dim dbCmd As Odbc.OdbcCommand = Nothing
        Try
            lLastTimeDuration = 0
            Dim dbTime As Date = Now

            dbCmd = New Odbc.OdbcCommand(colSPname, dbCon)
            dbCmd.CommandType = CommandType.StoredProcedure
            dbCmd.CommandTimeout = dbQueryTimeout
            dbCmd.Transaction = dbTrans

            If colName.Length > 0 Then

                For i As Integer = 0 To colName.Length - 1

                    ' Enum.Parse is case-sensitive here and throws for an unknown name, which ends
                    ' the call with False.
                    Dim dbType As Odbc.OdbcType = CType([Enum].Parse(GetType(Odbc.OdbcType), colType(i)), Odbc.OdbcType)
                    dbCmd.Parameters.Add(colName(i), dbType, Convert.ToInt32(colSize(i)))
                    dbCmd.Parameters(colName(i)).Direction = CType([Enum].Parse(GetType(ParameterDirection), colDirection(i)), ParameterDirection)

                    ' Only direction text exactly "Input" gets a value. The Select converts the
                    ' text to the .NET type matching the type name using the current culture; for
                    ' example, "Int" with "42" gives Int32 42.
                    If colDirection(i) = "Input" Then
                        LogMessage("add parameter " & colName(i) & "=" & colValue(i), eNormal, dbAutoLog)

                        Select Case colType(i)
                            Case "Char"
                                dbCmd.Parameters(colName(i)).Value = colValue(i)
                            Case "Date"
                                dbCmd.Parameters(colName(i)).Value = Convert.ToDateTime(colValue(i))
                            Case "Decimal"
                                dbCmd.Parameters(colName(i)).Value = Decimal.Parse(colValue(i))
                            Case "Double"
                                dbCmd.Parameters(colName(i)).Value = Double.Parse(colValue(i))
                            Case "Int"
                                dbCmd.Parameters(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "Numeric"
                                dbCmd.Parameters(colName(i)).Value = Convert.ToDecimal(colValue(i))
                            Case "VarChar"
                                dbCmd.Parameters(colName(i)).Value = colValue(i)
                        End Select
                    End If
                Next
            End If

            lIsNonquery = True
            ' The count is stored exactly as the driver returns it, with no clamping here.
            lAffectedRecords = dbCmd.ExecuteNonQuery()
            Dim dbTimeSpan As TimeSpan = Now.Subtract(dbTime)
            lLastTimeDuration = CInt(dbTimeSpan.TotalMilliseconds)

            ' Output values exist only after execution. Each "Output" entry copies its value, as a
            ' string, into the user variable named at the same index of colVariable.
            For i As Integer = 0 To colDirection.Length - 1
                If colDirection(i) = "Output" Then
                    LogMessage("output parameter " & colName(i) & "=" & dbCmd.Parameters.Item(colName(i)).Value.ToString(), eNormal, dbAutoLog)
                    SetUserVar(colVariable(i), Convert.ToString(dbCmd.Parameters.Item(colName(i)).Value))
                End If
            Next

        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        Finally
            ' If the failure comes before ExecuteNonQuery, the global receives the count left over
            ' from the previous call.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dbCmd Is Nothing Then dbCmd.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads the whole column schema once. It matches the table name exactly against schema field 2
    ''' and column names case-insensitively against field 3. Returns True when both required columns
    ''' exist, recreates the table otherwise, and logs and returns False on any exception.
    ''' </summary>
    Public Function CheckCreatePartnerTable(ByVal strTable As String) As Boolean
        'Check if partner record table exists, verify that strServer,strInstance fields exist
        Try
            Dim dbRow As DataRow
            ' Splitting on "_" gives the two required names, STRSERVER and STRINSTANCE.
            Dim bRet As Boolean = False, partnerColumns() As String = "STRSERVER_STRINSTANCE".Split("_")
            Dim dtTables As DataTable = dbCon.GetSchema(Odbc.OdbcMetaDataCollectionNames.Columns)
            For Each dbRow In dtTables.Rows
                If dbRow(2).ToString = strTable Then
                    bRet = True
                    Exit For
                End If
            Next
            ' Kept because bRet is reused for the column checks; it decides below whether a DROP
            ' is needed first.
            Dim bTableExists As Boolean = bRet

            If bRet Then
                'check for partner columns
                For Each partnerColumn In partnerColumns
                    ' Each required column resets bRet, and the outer loop stops at the first
                    ' missing one, leaving bRet False.
                    bRet = False
                    For Each dbRow In dtTables.Rows
                        If dbRow(2).ToString = strTable AndAlso dbRow(3).ToString().ToUpper() = partnerColumn.ToUpper() Then
                            bRet = True
                            Exit For
                        End If
                    Next
                    'if partner column not found then table is incorrect, must drop/recreate table
                    If Not bRet Then Exit For
                Next
            End If

            If Not bRet Then
                'drop existing table
                If Not bTableExists OrElse Query("DROP TABLE " & strTable) Then
                    ' Creates both columns; brackets quote the identifiers.
                    If Query("CREATE TABLE " & strTable & " ([strServer] VarChar(50), [strInstance] VarChar(2))") Then
                        LogMessage(">>> Created Pairing Partner table [" & strTable & "]", eNormal, True)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckCreatePartnerTable: " & ex.Message, eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as CheckCreatePartnerTable, but it requires strHash as well and
    ''' creates strHash as a non-null primary key. Only the presence of the names is checked: extra
    ''' columns or different types still pass.
    ''' </summary>
    Public Function CheckCreateHashingTable(ByVal strTable As String) As Boolean

        ' Check if hashing record table exists
        Try

            Dim dbRow As DataRow
            ' Splitting gives three required names: STRHASH, STRSERVER and STRINSTANCE.
            Dim bRet As Boolean = False, partnerColumns() As String = "STRHASH_STRSERVER_STRINSTANCE".Split("_")
            Dim dtTables As DataTable = dbCon.GetSchema(Odbc.OdbcMetaDataCollectionNames.Columns)
            For Each dbRow In dtTables.Rows
                If dbRow(2).ToString = strTable Then
                    bRet = True
                    Exit For
                End If
            Next
            Dim bTableExists As Boolean = bRet
            If bRet Then
                'check for partner columns
                For Each partnerColumn In partnerColumns
                    bRet = False
                    For Each dbRow In dtTables.Rows
                        If dbRow(2).ToString = strTable AndAlso dbRow(3).ToString().ToUpper() = partnerColumn.ToUpper() Then
                            bRet = True
                            Exit For
                        End If
                    Next
                    'if partner column not found then table is incorrect, must drop/recreate table
                    If Not bRet Then Exit For
                Next
            End If

            If Not bRet Then
                'drop existing table
                If Not bTableExists OrElse Query("DROP TABLE " & strTable) Then
                    If Query("CREATE TABLE " & strTable & " ([strHash] varchar(50) not null, [strServer] varchar(50), [strInstance] varchar(50), primary key (strHash))") Then
                        LogMessage(">>> Created Pairing Hashing table [" & strTable & "]", eNormal, True)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckCreateHashingTable: " & ex.Message, eError, True)
            Return False
        End Try
    End Function

    'write database infoMessage to log if enabled
    Private Sub dbCon_InfoMessage(ByVal sender As Object, ByVal e As System.Data.Odbc.OdbcInfoMessageEventArgs) Handles dbCon.InfoMessage
        ' Driver info messages are logged only while the global flag is set; otherwise they are
        ' dropped.
        If gDatabaseShowInfoMessage Then LogMessage(e.Message, eNormal, dbAutoLog)
    End Sub
End Class
