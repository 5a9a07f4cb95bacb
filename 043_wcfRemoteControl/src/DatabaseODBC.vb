' Wraps one ODBC connection reached through a named DSN: Open builds the connection string from
' the write-only settings and opens dbCon, and every later call (Query, RunStoredProcedure, the
' schema properties and the table checks) runs on that connection, so Open must succeed first.
' Query fills a shared DataSet that ReadDataset exposes, and both Query and RunStoredProcedure
' attach the current dbTrans, so their commands join a transaction once BeginTransaction has run.
' Open, Query and RunStoredProcedure catch failures into ErrorMessage with the method name
' prefixed and return False, while LastDuration, AffectedRecords and isNonQuery describe the
' latest call. The two CheckCreate functions read column metadata and rebuild a table through
' Query when required columns are missing.
Option Explicit On
Imports System.Data.Odbc

<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseODBC
    ''' <summary>
    ''' Declared WithEvents so dbCon_InfoMessage receives its InfoMessage events; Open assigns a new
    ''' connection each time it runs.
    ''' </summary>
    Private WithEvents dbCon As OdbcConnection
    ''' <summary>
    ''' Nothing until BeginTransaction runs; while it is Nothing, commands run without a
    ''' transaction.
    ''' </summary>
    Dim dbTrans As OdbcTransaction
    Dim dbAdapter As OdbcDataAdapter
    Dim dbDataset As DataSet
    ''' <summary>
    ''' Both timeouts are in seconds and are read only when used: the connect timeout in Open and
    ''' the query timeout when each command is built, so set them before those calls.
    ''' </summary>
    Dim dbConnectTimeout As Integer = 30 ' in s
    Dim dbQueryTimeout As Integer = 300 ' in s
    ''' <summary>
    ''' Becomes True only after dbCon.Open succeeds and is cleared by Close.
    ''' </summary>
    Dim lOpen As Boolean = False
    Dim lDataSource As String = ""
    Dim lUsername As String = ""
    Dim lPassword As String = ""
    Dim lDatabase As String = ""
    Dim lErrorMessage As String = ""
    Dim lAffectedRecords As Integer = 0
    ''' <summary>
    ''' False after Query and True after RunStoredProcedure, telling whether AffectedRecords is a
    ''' fetched row count or an ExecuteNonQuery count.
    ''' </summary>
    Dim lIsNonquery As Boolean
    ''' <summary>
    ''' Milliseconds taken by the latest Open, Query or RunStoredProcedure; each resets it to 0
    ''' first, so a failed call leaves 0.
    ''' </summary>
    Dim lLastTimeDuration As Integer
    Dim lTransaction As Boolean = False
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
            ' Before a successful Open, dbCon is Nothing, so reading this raises an exception.
            SchemaTables = dbCon.GetSchema(OdbcMetaDataCollectionNames.Tables)
        End Get
    End Property
    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                SchemaColumns = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns)
            Else
                ' ODBC Columns restrictions are catalog, schema, table and column, so only the
                ' table slot filters; an empty tableName returns the columns of every table.
                SchemaColumns = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns, New String() {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property
    Public ReadOnly Property Connection() As OdbcConnection
        Get
            Connection = dbCon
        End Get
    End Property
    ''' <summary>
    ''' These four values are only read when Open builds the connection string, so changes take
    ''' effect on the next Open.
    ''' </summary>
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
            isOpen = lOpen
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
    ''' Fails (for example with no open connection) by returning False and storing the message; the
    ''' result mirrors lTransaction.
    ''' </summary>
    Function BeginTransaction() As Boolean
        Try
            dbTrans = dbCon.BeginTransaction()
            lTransaction = True
        Catch e As Exception
            lErrorMessage = e.Message
            lTransaction = False
        End Try
        BeginTransaction = lTransaction
    End Function

    ''' <summary>
    ''' On failure the function value is never assigned, so it returns the default False;
    ''' lTransaction is cleared either way.
    ''' </summary>
    Function CommitTransaction() As Boolean
        Try
            dbTrans.Commit()
            CommitTransaction = True
        Catch e As Exception
            lErrorMessage = e.Message
        End Try
        lTransaction = False
    End Function

    ''' <summary>
    ''' Failures are not returned; callers must read ErrorMessage.
    ''' </summary>
    Sub RollbackTransaction()
        Try
            dbTrans.Rollback()
        Catch e As Exception
            lErrorMessage = e.Message
        End Try
        lTransaction = False
    End Sub

    Public Function Open() As Boolean
        Dim dtNow As Date
        Try
            lLastTimeDuration = 0
            dtNow = Now
            ' The connection goes through a named DSN; user, password and database are appended
            ' only when they are non-empty.
            ' User and password go through the builder, which braces a value that holds a ';'.
            Dim csb As New OdbcConnectionStringBuilder("DSN=" & lDataSource & ";")
            If lUsername <> "" Then csb("UID") = lUsername
            If lPassword <> "" Then csb("PWD") = lPassword
            Dim lDBconnect As String = csb.ConnectionString & ";"
            If lDatabase <> "" Then lDBconnect &= "DATABASE=" & lDatabase & ";"
            ' The PWD segment, braced or not, is masked before logging, so the password never
            ' reaches the log in this message.
            LogMessage("ConnectString:" & System.Text.RegularExpressions.Regex.Replace(lDBconnect, "PWD=(\{(\}\}|[^}])*\}|[^;]*)", "PWD=*****"), LogMessageEnum.eNormal, True)
            dbCon = New OdbcConnection(lDBconnect)
            ' Must be set before dbCon.Open, since the timeout only governs the opening attempt.
            dbCon.ConnectionTimeout = dbConnectTimeout
            dbCon.Open()
            Dim tsDuration As TimeSpan = Now.Subtract(dtNow)
            ' The whole span is counted, so 1 min 2.345 s gives 62345 ms.
            lLastTimeDuration = CInt(tsDuration.TotalMilliseconds)

        Catch e As Exception
            lErrorMessage = "[Open] " & e.Message
            Open = False
            Exit Function
        End Try
        ' Reached only on success, because the Catch path exits first and leaves lOpen unchanged.
        lOpen = True
        Open = True
    End Function
    Public Sub Close()
        ' Each field may be Nothing, for instance when no transaction or query ever ran; resuming
        ' past those errors still lets the connection close and lOpen reset.
        On Error Resume Next
        dbTrans.Dispose()
        dbAdapter.Dispose()
        dbDataset.Dispose()
        dbCon.Close()
        dbCon.Dispose()
        lOpen = False
    End Sub
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Dim dtNow As Date
        Try
            lLastTimeDuration = 0
            dtNow = Now

            ' Each call replaces the adapter and DataSet, so ReadDataset afterwards returns only
            ' this query's result.
            dbAdapter = New OdbcDataAdapter
            lIsNonquery = False
            dbAdapter.SelectCommand = New OdbcCommand(sqlQuery, dbCon)
            dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout
            dbAdapter.SelectCommand.Transaction = dbTrans
            dbDataset = New DataSet
            dbAdapter.Fill(dbDataset)
            ' Only the first result table is counted: a batch returning 3 rows and then 5 rows
            ' gives 3. A statement with no result set, such as DROP, yields no tables, so an empty
            ' table named "Query" is added and Tables(0) always exists.
            If dbDataset.Tables.Count > 0 Then
                lAffectedRecords = dbDataset.Tables(0).Rows.Count
            Else
                lAffectedRecords = 0
                dbDataset.Tables.Add(New DataTable("Query"))
            End If
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            Dim tsDuration As TimeSpan = Now.Subtract(dtNow)
            lLastTimeDuration = CInt(tsDuration.TotalMilliseconds)

        Catch e As Exception
            lErrorMessage = "[Query] " & e.Message
            Query = False
            Exit Function
        End Try
        Query = True
    End Function
    ''' <summary>
    ''' Always returns False with the message set; no XML is written.
    ''' </summary>
    Public Function XMLoutput(ByVal XMLfile As String) As Boolean
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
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
    ''' Parallel arrays indexed together: colType, colSize, colValue and colDirection must be at
    ''' least as long as colName, and colVariable is read only for Output entries.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String,
                                        ByVal colName() As String, ByVal colType() As String,
                                        ByVal colSize() As String, ByVal colValue() As String,
                                        ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        Dim dtNow As Date
        Try
            lLastTimeDuration = 0
            dtNow = Now
            
            Dim cmd As OdbcCommand
            cmd = New OdbcCommand(colSPname, dbCon)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = dbQueryTimeout
            cmd.Transaction = dbTrans
            If colName.Length > 0 Then
                For c As Integer = 0 To colName.Length - 1
                    Dim t As OdbcType
                    ' Enum.Parse here is case-sensitive, so colType must match an OdbcType member
                    ' exactly ("VarChar", not "varchar"); a bad name throws and is caught below.
                    t = CType([Enum].Parse(GetType(OdbcType), colType(c)), OdbcType)
                    ' colSize is text converted to Int32, e.g. "50" for a 50-character parameter.
                    cmd.Parameters.Add(colName(c), t, Convert.ToInt32(colSize(c)))
                    cmd.Parameters(colName(c)).Direction = CType([Enum].Parse(GetType(ParameterDirection), colDirection(c)), ParameterDirection)
                    ' Only the exact text "Input" gets a value; other directions, and type names
                    ' not listed in the Select Case, keep no value.
                    If colDirection(c) = "Input" Then
                        LogMessage("add parameter " & colName(c) & "=" & colValue(c), LogMessageEnum.eNormal, gAutoLog)
                        Select Case colType(c)
                            Case "Char"
                                cmd.Parameters(colName(c)).Value = colValue(c)
                            Case "Date"
                                cmd.Parameters(colName(c)).Value = Convert.ToDateTime(colValue(c))
                            Case "Decimal"
                                ' The string conversions follow the current culture, so "1,5"
                                ' parses as 1.5 only where the comma is the decimal separator.
                                cmd.Parameters(colName(c)).Value = CType(colValue(c), Decimal)
                            Case "Double"
                                cmd.Parameters(colName(c)).Value = CType(colValue(c), Double)
                            Case "Int"
                                cmd.Parameters(colName(c)).Value = Convert.ToInt32(colValue(c))
                            Case "Numeric"
                                cmd.Parameters(colName(c)).Value = Convert.ToDecimal(colValue(c))
                            Case "VarChar"
                                cmd.Parameters(colName(c)).Value = colValue(c)
                        End Select
                    End If
                Next
            End If
            lIsNonquery = True
            ' The count comes straight from the driver and is not clamped as Query does.
            lAffectedRecords = cmd.ExecuteNonQuery()
            Dim tsDuration As TimeSpan = Now.Subtract(dtNow)
            lLastTimeDuration = CInt(tsDuration.TotalMilliseconds)
            ' Output values are read only after execution; a DBNull value converts to an empty
            ' string.
            For c As Integer = 0 To colDirection.Length - 1
                If colDirection(c) = "Output" Then
                    LogMessage("output parameter " & colName(c) & "=" & cmd.Parameters(colName(c)).Value.ToString, LogMessageEnum.eNormal, gAutoLog)
                    ' Stores the output value under the variable name given in colVariable for the
                    ' same index.
                    SetUserVar(colVariable(c), Convert.ToString(cmd.Parameters(colName(c)).Value))
                End If
            Next
        Catch e As Exception
            lErrorMessage = "[RunStoredProcedure] " & e.Message
            RunStoredProcedure = False
            Exit Function
        End Try
        RunStoredProcedure = True
    End Function
    ''' <summary>
    ''' Check if the pairing table has the needed structure (servername, instancename)
    ''' </summary>
    ''' <param name="strTable"></param>
    ''' <returns>True if successful</returns>
    ''' <remarks></remarks>
    Public Function CheckCreatePartnerTable(ByVal strTable As String) As Boolean
        Try
            Dim dr As DataRow
            Dim bFound As Boolean = False
            ' The required column names, compared upper-cased so column case does not matter.
            Dim lENV() As String = "STRSERVER_STRINSTANCE".Split("_"c)
            Dim dt As DataTable
            ' Fetches columns of every table; in the ODBC Columns collection item 2 is the table
            ' name and item 3 the column name, and the table name match is case-sensitive.
            dt = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns)
            ' First check for the entire structure
            For Each dr In dt.Rows
                If dr.Item(2).ToString = strTable Then
                    bFound = True
                    Exit For
                End If
            Next
            ' Existence is kept apart because bFound is reused below for the column check.
            Dim bTableExists As Boolean = bFound
            If bFound Then
                ' Table exist, check the contents
                For Each iENV As String In lENV
                    ' bFound ends True only if every required column is present; extra columns are
                    ' ignored. A table holding strServer but not strInstance stops the loop with
                    ' bFound False, so it is dropped and recreated.
                    bFound = False
                    For Each dr In dt.Rows
                        If dr.Item(2).ToString = strTable AndAlso
                           dr.Item(3).ToString.ToUpper = iENV.ToUpper Then
                            bFound = True
                            Exit For
                        End If
                    Next
                    If bFound = False Then
                        ' it does not have the structure, so delete the table
                        Exit For
                    End If
                Next
            End If
            ' Proceed creating new table if necessary
            If Not bFound Then
                ' The name is concatenated into DROP and CREATE statements, so only letters,
                ' digits and _ . $ # pass: "dbo.Pairs" is accepted, "Pairs;x" is rejected.
                If Not System.Text.RegularExpressions.Regex.IsMatch(strTable, "^[A-Za-z0-9_.$#]+$") Then
                    LogMessage(">>> ERROR in CheckCreatePartnerTable: invalid table name [" & strTable & "]", LogMessageEnum.eError, True)
                    Return False
                End If
                ' CREATE runs only when the table was absent or the DROP succeeded, and rebuilding
                ' discards every row the old table held.
                If Not bTableExists OrElse Query("DROP TABLE " & strTable) Then
                    If Query("CREATE TABLE " & strTable & " ([strServer] VarChar(50), [strInstance] VarChar(2))") Then
                        LogMessage(">>> Created Pairing Partner table [" & strTable & "]", LogMessageEnum.eNormal, True)
                        CheckCreatePartnerTable = True
                    Else
                        CheckCreatePartnerTable = False
                    End If
                Else
                    CheckCreatePartnerTable = False
                End If
            Else
                ' table is ok, so leave it as it is
                CheckCreatePartnerTable = True
            End If
        Catch ex As Exception
            ' Errors here are logged rather than stored, though a failing Query inside still
            ' leaves its own message in ErrorMessage.
            LogMessage(">>> ERROR in CheckCreatePartnerTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Check if the hashing table has the needed structure (hash (unique) value, servername, instancename)
    ''' </summary>
    ''' <param name="strTable"></param>
    ''' <returns>True if successful</returns>
    ''' <remarks></remarks>
    Public Function CheckCreateHashingTable(ByVal strTable As String) As Boolean
        Try
            Dim dr As DataRow
            Dim bFound As Boolean = False
            ' Three required columns this time; the rest follows the partner-table check.
            Dim lENV() As String = "STRHASH_STRSERVER_STRINSTANCE".Split("_"c)
            Dim dt As DataTable
            dt = dbCon.GetSchema(OdbcMetaDataCollectionNames.Columns)
            ' First check for the entire structure
            For Each dr In dt.Rows
                If dr.Item(2).ToString = strTable Then
                    bFound = True
                    Exit For
                End If
            Next
            Dim bTableExists As Boolean = bFound
            If bFound Then
                ' Table exist, check the contents
                For Each iENV As String In lENV
                    bFound = False
                    For Each dr In dt.Rows
                        If dr.Item(2).ToString = strTable AndAlso
                           dr.Item(3).ToString.ToUpper = iENV.ToUpper Then
                            bFound = True
                            Exit For
                        End If
                    Next
                    If bFound = False Then
                        ' it does not have the structure, so delete the table
                        Exit For
                    End If
                Next
            End If
            ' Proceed creating new table if necessary
            If Not bFound Then
                If Not System.Text.RegularExpressions.Regex.IsMatch(strTable, "^[A-Za-z0-9_.$#]+$") Then
                    LogMessage(">>> ERROR in CheckCreateHashingTable: invalid table name [" & strTable & "]", LogMessageEnum.eError, True)
                    Return False
                End If
                ' As in the partner check, an existing table is dropped first and its rows are
                ' lost.
                If Not bTableExists OrElse Query("DROP TABLE " & strTable) Then
                    ' strHash is the primary key, so it is non-null and each hash can appear only
                    ' once.
                    If Query("CREATE TABLE " & strTable & " ([strHash] varchar(50) not null, [strServer] varchar(50), [strInstance] varchar(50), primary key (strHash))") Then
                        LogMessage(">>> Created Pairing Hashing table [" & strTable & "]", LogMessageEnum.eNormal, True)
                        CheckCreateHashingTable = True
                    Else
                        CheckCreateHashingTable = False
                    End If
                Else
                    CheckCreateHashingTable = False
                End If
            Else
                ' table is ok, so leave it as it is
                CheckCreateHashingTable = True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckCreateHashingTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Driver info messages reach the log only while gDatabaseShowInfoMessage is set.
    ''' </summary>
    Private Sub dbCon_InfoMessage(sender As Object, e As OdbcInfoMessageEventArgs) Handles dbCon.InfoMessage
        If gDatabaseShowInfoMessage Then
            LogMessage(e.Message, LogMessageEnum.eNormal, gAutoLog)
        End If
    End Sub

End Class
