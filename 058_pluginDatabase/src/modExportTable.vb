' Exports a database table in two ways, chosen from a positional string array: it can write the
' table's rows to a delimited file, or build SQL scripts for the table and its indexes and save
' them into variables, or do both. RunExportTable reads the mode and the connection fields. File
' export goes either to BCPexport, which runs the bcp command-line tool, or to ExportRecordset,
' which reads a query result through a clsDatabase connection. Script export reads
' INFORMATION_SCHEMA.COLUMNS and the schema index rows, and gathers each index's columns into
' clsIndex objects held in the module-level cIndexes collection, keyed by index name. The process,
' timer and counter fields are shared state that only BCPexport drives: the process events send
' bcp output to the log, and the timer counts seconds for the silent-mode timeout.
Imports System.Threading
Imports System.Timers
Imports System.Text.RegularExpressions


Module modExportTable

#Region " myProcess "

    ''' <summary>
    ''' Raises Elapsed every 1000 ms, and each tick adds one to intTimer. BCPexport assigns a fresh
    ''' instance before each silent run. Because the field is WithEvents, that assignment moves the
    ''' Elapsed handler onto the new timer.
    ''' </summary>
    Private WithEvents lTimer As Timers.Timer = New Timers.Timer(1000) ' 1 second
    ''' <summary>
    ''' Seconds counted by lTimer_Elapsed during a silent bcp run. It is compared with the timeout
    ''' in BCPexport and reset to 0 before each run.
    ''' </summary>
    Private intTimer As Integer = 0
    ''' <summary>
    ''' The bcp process that BCPexport creates, closes and disposes. It is WithEvents so that the
    ''' two handlers below receive redirected output lines, which only happens in non-silent mode
    ''' after BeginOutputReadLine and BeginErrorReadLine.
    ''' </summary>
    Private WithEvents myProcess As Process
    ''' <summary>
    ''' Logs each line bcp writes to standard error as an error. In VB a Nothing string compares
    ''' equal to "", so this test skips both empty lines and the Nothing that marks the end of the
    ''' stream.
    ''' </summary>
    Private Sub myProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles myProcess.ErrorDataReceived
        If e.Data <> "" Then
            LogMessage(e.Data, LogMessageEnum.eError, True)
        End If
    End Sub
    ''' <summary>
    ''' Logs each standard-output line from bcp as a normal message. It passes True as the third
    ''' argument, the same value the error messages use, rather than the AutoLog setting the other
    ''' normal messages read.
    ''' </summary>
    Private Sub myProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles myProcess.OutputDataReceived
        If e.Data <> "" Then
            LogMessage(e.Data, LogMessageEnum.eNormal, True)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Data and DataOrg are parallel arrays read by fixed index. 1–5 hold the file-export
    ''' connection, 6 the table, 7 the delimiter, 8 the output path, and 9–15 the append, BCP,
    ''' native, trusted, silent and custom-query flags plus the query. 16 is the export type, 17–21
    ''' the script connection, 22–26 the table-script and index-script switches, target variables
    ''' and index-name pattern. 27–32 hold the drivers, table name and create/drop flags, and 33–34
    ''' the bcp code page and extra options.
    ''' </summary>
    Friend Sub RunExportTable(ByVal Data() As String, ByVal DataOrg() As String)


        ' Any exception anywhere below is logged together with gCommandName and then swallowed, so
        ' the caller gets no failure signal. Work already done is kept, for example a CREATE TABLE
        ' script already saved before the index step fails.
        Try

            'Data is with variables substituted
            'DataOrg is with variables values

            Dim sExportType As String = ""
            ' lIndex is reused later as the loop variable over cIndexes, and as the object built
            ' for each newly seen index.
            Dim lIndex As New clsIndex
            ' A fresh collection on every call, so index columns from an earlier call can never
            ' merge into this table's indexes.
            cIndexes = New Collection

            'type of export
            If Data(16) <> "export" And Data(16) <> "sql" And Data(16) <> "both" Then
                'old versions
                sExportType = "export"
            Else
                ' Only "export", "sql" and "both" are taken as they are; any other value falls
                ' back to "export". "both" runs the file export first and then the script export,
                ' each on its own connection.
                sExportType = Data(16)
            End If

            'export table
            If sExportType = "export" Or sExportType = "both" Then

                ' "1" selects the bcp tool and any other value selects the recordset path. The bcp
                ' path opens no clsDatabase connection, because the server and credentials are
                ' passed to bcp on its command line.
                If Data(10) = "1" Then
                    'BCP
                    LogMessage("-- Exporting table " & "[" & Data(6) & "] to " & "[" & Data(8) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    LogMessage(" • using BCP Export", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    ' BCPexport returns False on a timeout kill, a non-zero exit code or an
                    ' exception. The "-- Done" line is logged in every case.
                    If BCPexport(Data) Then
                        LogMessage(" • export completed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Else
                        LogMessage(" • export completed with errors!", LogMessageEnum.eError, True)
                    End If
                    LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Else
                    'recordset
                    LogMessage(" • using RecordSet Export", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    LogMessage(" • table: " & Data(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    Dim lDatabase As New clsDatabase

                    ' Data(28) picks the driver for the file export: "ODBC" or empty uses ODBC,
                    ' and any other value uses SQL Server. The field layout differs between the
                    ' two. ODBC reads DSN, user, password and database from 1–4, while SQL Server
                    ' reads server, database, user and password from 1–4 and a flag string from 5.
                    If Data(28) = "ODBC" Or Data(28) = "" Then
                        'ODBC
                        lDatabase.dbCONexportODBC = New DatabaseODBCexport()
                        lDatabase.dbDriver = DatabaseDriver.dbExportODBC
                        lDatabase.dbCONexportODBC.DataSource = Data(1)
                        lDatabase.dbCONexportODBC.Username = Data(2)
                        lDatabase.dbCONexportODBC.Password = Data(3)
                        lDatabase.dbCONexportODBC.Database = Data(4)
                        ' Data(5) is the timeout for both the query and the connection here. A
                        ' non-numeric value makes Integer.Parse throw, and the outer handler then
                        ' ends the whole call before anything is exported.
                        lDatabase.dbCONexportODBC.QueryTimeout = Integer.Parse(Data(5))
                        lDatabase.dbCONexportODBC.ConnectionTimeout = Integer.Parse(Data(5))

                        'open database
                        LogMessage(" • opening database DSN=" & Data(1) & " [ODBC]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Else
                        'SQL SERVER
                        lDatabase.dbCONexportSQLserver = New DatabaseSQLSERVERexport()
                        lDatabase.dbDriver = DatabaseDriver.dbExportSQLSERVER
                        lDatabase.dbCONexportSQLserver.Server = Data(1)
                        lDatabase.dbCONexportSQLserver.Database = Data(2)
                        lDatabase.dbCONexportSQLserver.Username = Data(3)
                        lDatabase.dbCONexportSQLserver.Password = Data(4)
                        ' Data(5) is read as two flag characters: the first is UseLogonIdentity
                        ' and the second PersisSecurityInfo. CBool accepts numeric strings, so
                        ' "10" gives True then False. A string shorter than two characters makes
                        ' Substring throw into the outer handler.
                        lDatabase.dbCONexportSQLserver.UseLogonIdentity = CBool(Data(5).Substring(0, 1))
                        lDatabase.dbCONexportSQLserver.PersisSecurityInfo = CBool(Data(5).Substring(1, 1))

                        'open database
                        LogMessage(" • opening database Server=" & Data(1) & " [SQLserver]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If


                    ' Open reports failure through its return value and ErrorMessage rather than
                    ' by throwing. On failure the error is logged and Close is still called below.
                    If lDatabase.Open Then


                        'query
                        If Data(14) = "1" Then
                            'use custom query
                            LogMessage(" • query: " & Data(15).Replace(")|(", " "), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            ' The stored query marks line breaks with ")|(". It is logged with
                            ' spaces and run with CR LF, so "SELECT a)|(FROM t" runs as "SELECT
                            ' a", newline, "FROM t".
                            If Not lDatabase.Query(Data(15).Replace(")|(", vbCrLf)) Then LogMessage(" -> Error executing query: " & lDatabase.ErrorMessage, LogMessageEnum.eError, True)
                        Else
                            'just table data
                            If Not lDatabase.Query("SELECT * FROM " & Data(6)) Then LogMessage(" -> Error executing query: " & lDatabase.ErrorMessage, LogMessageEnum.eError, True)
                        End If

                        ' ExportRecordset reads from the reader that the preceding Query call left
                        ' on whichever connection object dbDriver selects.
                        If ExportRecordset(lDatabase, Data) Then
                            LogMessage(" • export completed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Else
                            LogMessage(" • export completed with errors!", LogMessageEnum.eError, True)
                        End If

                    Else
                        LogMessage(" -> Error opening database: " & lDatabase.ErrorMessage, LogMessageEnum.eError, True)
                    End If

                    ' Close runs whether or not Open succeeded, and the object is then dropped.
                    lDatabase.Close()
                    lDatabase = Nothing

                    LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                End If
            End If

            ''sql statement export
            If sExportType = "sql" Or sExportType = "both" Then

                ' The table named in the generated scripts. It also serves as the lookup key for
                ' INFORMATION_SCHEMA and the index schema.
                Dim sTableName As String

                LogMessage("-- Export SQL statement", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' When Data(30) is "1" it takes precedence over the drop flags Data(31) and
                ' Data(32): the scripts guard each CREATE with IF NOT EXISTS instead of dropping
                ' first.
                If Data(30) = "1" Then
                    'only create if not exists
                    LogMessage(" • only create if not exists is enabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If

                Dim sSQL As String = ""
                'control type
                Dim lDatabase As New clsDatabase

                ' An empty Data(27) marks the older array layout, where the table name sits in
                ' Data(18). Newer layouts take it from Data(29), and Data(18) then holds the SQL
                ' Server database.
                If Data(27) = "" Then
                    'old version
                    sTableName = Data(18)
                Else
                    sTableName = Data(29)
                End If

                ' The same driver choice as the file export, with fields shifted. ODBC uses 17 as
                ' DSN, 19–20 as credentials and 21 as database. SQL Server uses 17 as server, 18
                ' as database, 19–20 as credentials and 21 as the two-character flag string.
                If Data(27) = "ODBC" Or Data(27) = "" Then
                    'using ODBC
                    lDatabase.dbCONexportODBC = New DatabaseODBCexport()
                    lDatabase.dbDriver = DatabaseDriver.dbExportODBC
                    lDatabase.dbCONexportODBC.DataSource = Data(17)
                    lDatabase.dbCONexportODBC.Username = Data(19)
                    lDatabase.dbCONexportODBC.Password = Data(20)
                    lDatabase.dbCONexportODBC.Database = Data(21)

                    'open database
                    LogMessage(" • opening database DSN=" & Data(17) & " [ODBC]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Else
                    'using SQLNCli10
                    lDatabase.dbCONexportSQLserver = New DatabaseSQLSERVERexport()
                    lDatabase.dbDriver = DatabaseDriver.dbExportSQLSERVER
                    lDatabase.dbCONexportSQLserver.Server = Data(17)
                    lDatabase.dbCONexportSQLserver.Database = Data(18)
                    lDatabase.dbCONexportSQLserver.Username = Data(19)
                    lDatabase.dbCONexportSQLserver.Password = Data(20)
                    lDatabase.dbCONexportSQLserver.UseLogonIdentity = CBool(Data(21).Substring(0, 1))
                    lDatabase.dbCONexportSQLserver.PersisSecurityInfo = CBool(Data(21).Substring(1, 1))

                    'open database
                    LogMessage(" • opening database Server=" & Data(17) & " [SQLserver]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                End If

                If lDatabase.Open Then

                    ' Data(22) = "1" builds the CREATE TABLE script. When it is anything else,
                    ' this section is skipped and only the index step below may run.
                    If Data(22) = "1" Then

                        LogMessage(" • exporting CREATE TABLE statement from table " & "[" & sTableName & "]" & "...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        ' This prefix only decides how the CREATE starts. For table Orders with
                        ' Data(30) = "1", the script reads "IF NOT EXISTS (...)", newline, tab,
                        ' "CREATE TABLE [dbo].[Orders] (", so the IF governs the CREATE. With
                        ' Data(31) alone, a separate IF EXISTS ... DROP TABLE statement ending in
                        ' ";" comes first.
                        If Data(31) = "1" Or Data(30) = "1" Then
                            If Data(30) = "1" Then
                                'only create if not exists
                                sSQL = "IF NOT EXISTS " & _
                                "(SELECT * FROM [dbo].[sysobjects] WHERE [id] = OBJECT_ID(N'" & _
                                "[dbo].[" & sTableName & "]" & _
                                "') AND OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbCrLf & vbTab
                            Else
                                'drop before create
                                sSQL = "IF EXISTS " & _
                                "(SELECT * FROM [dbo].[sysobjects] WHERE [id] = OBJECT_ID(N'" & _
                                "[dbo].[" & sTableName & "]" & _
                                "') AND OBJECTPROPERTY(id, N'IsUserTable') = 1) DROP TABLE [dbo].[" & sTableName & "];" & vbCrLf
                            End If
                        End If

                        ' Appended after any guard prefix. The check further down relies on this
                        ' header ending in "(" plus CR LF to detect that no column was added.
                        sSQL &= "CREATE TABLE [dbo].[" & sTableName & "] (" & vbCrLf

                        ' Single quotes in the table name are doubled inside the N'' literal, so a
                        ' name like O'Brien stays one string. Each returned row adds one column
                        ' line.
                        If lDatabase.Query("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = N'" & sTableName.Replace("'", "''") & "'") Then

                            ' Both branches build identical text and differ only in which
                            ' connection object's reader they read.
                            Select Case lDatabase.dbDriver
                                Case DatabaseDriver.dbExportODBC

                                    ' Read returns the connection's data reader. The inner Read
                                    ' advances it and returns False after the last row, which ends
                                    ' the loop.
                                    While lDatabase.dbCONexportODBC.Read.Read

                                        sSQL &= vbTab & vbTab & "[" & lDatabase.dbCONexportODBC.Read()("COLUMN_NAME").ToString & "] " & "[" & lDatabase.dbCONexportODBC.Read()("DATA_TYPE").ToString & "]"
                                        ' SQL Server reports -1 as the maximum length of the (max)
                                        ' types, so nvarchar with -1 becomes "[nvarchar](MAX)".
                                        ' For types without a length the value is empty and never
                                        ' used.
                                        Dim ptrmid1 As String = lDatabase.dbCONexportODBC.Read()("CHARACTER_MAXIMUM_LENGTH").ToString
                                        If ptrmid1 = "-1" Then ptrmid1 = "MAX"

                                        ' Only the listed types get a size suffix; types such as
                                        ' int, bit or datetime are written bare. For example,
                                        ' decimal with precision 18 and scale 2 becomes
                                        ' "[decimal](18,2)", and float with precision 53 becomes
                                        ' "[float](53)".
                                        Select Case lDatabase.dbCONexportODBC.Read()("DATA_TYPE").ToString
                                            Case "binary" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "float" : sSQL &= "(" & lDatabase.dbCONexportODBC.Read()("NUMERIC_PRECISION").ToString & ")"
                                            Case "char" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "datetime2" : sSQL &= "(" & lDatabase.dbCONexportODBC.Read()("DATETIME_PRECISION").ToString & ")"
                                            Case "datetimeoffset" : sSQL &= "(" & lDatabase.dbCONexportODBC.Read()("DATETIME_PRECISION").ToString & ")"
                                            Case "decimal" : sSQL &= "(" & lDatabase.dbCONexportODBC.Read()("NUMERIC_PRECISION").ToString & "," & lDatabase.dbCONexportODBC.Read()("NUMERIC_SCALE").ToString & ")"
                                            Case "nchar" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "numeric" : sSQL &= "(" & lDatabase.dbCONexportODBC.Read()("NUMERIC_PRECISION").ToString & "," & lDatabase.dbCONexportODBC.Read()("NUMERIC_SCALE").ToString & ")"
                                            Case "nvarchar" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "time" : sSQL &= "(" & lDatabase.dbCONexportODBC.Read()("DATETIME_PRECISION").ToString & ")"
                                            Case "varbinary" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "varchar" : sSQL &= "(" & ptrmid1 & ")"
                                        End Select

                                        ' Columns default to NOT NULL, and only the exact text
                                        ' "YES" in IS_NULLABLE switches to NULL.
                                        Dim L_NOTNULL As String = " NOT NULL"
                                        If lDatabase.dbCONexportODBC.Read()("IS_NULLABLE").ToString = "YES" Then
                                            L_NOTNULL = " NULL"
                                        End If

                                        ' Each column line ends with "," plus CR LF. The
                                        ' three-character trim after the loop depends on that
                                        ' ending.
                                        sSQL &= L_NOTNULL & "," & vbCrLf
                                    End While

                                ' The SQL Server copy of the column loop above, with the same type
                                ' suffixes and nullability rule.
                                Case DatabaseDriver.dbExportSQLSERVER

                                    While lDatabase.dbCONexportSQLserver.Read.Read

                                        sSQL &= vbTab & vbTab & "[" & lDatabase.dbCONexportSQLserver.Read()("COLUMN_NAME").ToString & "] " & "[" & lDatabase.dbCONexportSQLserver.Read()("DATA_TYPE").ToString & "]"
                                        Dim ptrmid1 As String = lDatabase.dbCONexportSQLserver.Read()("CHARACTER_MAXIMUM_LENGTH").ToString
                                        If ptrmid1 = "-1" Then ptrmid1 = "MAX"

                                        Select Case lDatabase.dbCONexportSQLserver.Read()("DATA_TYPE").ToString
                                            Case "binary" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "float" : sSQL &= "(" & lDatabase.dbCONexportSQLserver.Read()("NUMERIC_PRECISION").ToString & ")"
                                            Case "char" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "datetime2" : sSQL &= "(" & lDatabase.dbCONexportSQLserver.Read()("DATETIME_PRECISION").ToString & ")"
                                            Case "datetimeoffset" : sSQL &= "(" & lDatabase.dbCONexportSQLserver.Read()("DATETIME_PRECISION").ToString & ")"
                                            Case "decimal" : sSQL &= "(" & lDatabase.dbCONexportSQLserver.Read()("NUMERIC_PRECISION").ToString & "," & lDatabase.dbCONexportSQLserver.Read()("NUMERIC_SCALE").ToString & ")"
                                            Case "nchar" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "numeric" : sSQL &= "(" & lDatabase.dbCONexportSQLserver.Read()("NUMERIC_PRECISION").ToString & "," & lDatabase.dbCONexportSQLserver.Read()("NUMERIC_SCALE").ToString & ")"
                                            Case "nvarchar" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "time" : sSQL &= "(" & lDatabase.dbCONexportSQLserver.Read()("DATETIME_PRECISION").ToString & ")"
                                            Case "varbinary" : sSQL &= "(" & ptrmid1 & ")"
                                            Case "varchar" : sSQL &= "(" & ptrmid1 & ")"
                                        End Select

                                        Dim L_NOTNULL As String = " NOT NULL"
                                        If lDatabase.dbCONexportSQLserver.Read()("IS_NULLABLE").ToString = "YES" Then
                                            L_NOTNULL = " NULL"
                                        End If

                                        sSQL &= L_NOTNULL & "," & vbCrLf
                                    End While

                            End Select


                        Else
                            ' When the query fails, sSQL still ends with the header, so the check
                            ' below also logs "no columns found" and nothing is saved.
                            LogMessage(" -> Error executing query: " & lDatabase.ErrorMessage, LogMessageEnum.eError, True)
                        End If

                        ' Each column line ends with "," plus CR LF, so cutting three characters
                        ' removes the last separator: "[Id] [int] NOT NULL,\r\n" ends as "[Id]
                        ' [int] NOT NULL". With no column rows no statement is saved.
                        If sSQL.EndsWith("(" & vbCrLf) Then
                            LogMessage(" -> no columns found for table [" & sTableName & "]", LogMessageEnum.eError, True)
                        Else
                            sSQL = sSQL.Substring(0, sSQL.Length - 3) & vbCrLf & vbTab & ");"
                            ' The target variable name is taken from DataOrg(23), not from
                            ' Data(23).
                            Save2Variable(DataOrg(23), sSQL)
                            LogMessage(" • statement exported to variable " & DataOrg(23), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If

                    End If

                    ' Data(24) = "1" builds the index and primary-key script, and this does not
                    ' depend on whether the CREATE TABLE step ran.
                    If Data(24) = "1" Then

                        LogMessage(" • exporting CREATE INDEX statement from table " & "[" & sTableName & "]" & "...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                        ' Cleared because the CREATE TABLE text has already been saved to its own
                        ' variable. From here sSQL collects only index statements.
                        sSQL = ""

                        ' Each schema row describes one column of one index. The first row seen
                        ' for an index name creates a clsIndex and fetches its options; later rows
                        ' with that name only append their column. For IX_A on A ascending and B
                        ' descending, Columns ends as "A] ASC:B] DESC:".
                        Select Case lDatabase.dbDriver
                            Case DatabaseDriver.dbExportODBC
                                'odbc
                                Dim sRestrictions As String() = New String() {Nothing, Nothing, Nothing, Nothing, sTableName}
                                ' When Data(27) is ODBC or empty, the table name goes into the
                                ' third restriction slot; otherwise it stays in the fifth.
                                If (Data(27) = "ODBC" Or Data(27) = "") Then sRestrictions = New String() {Nothing, Nothing, sTableName}
                                Dim lTable As DataTable = lDatabase.dbCONexportODBC.SchemaIndexes(sRestrictions)
                                ' Rows are visited in the order the schema table returns them.
                                ' That order fixes both the column order inside each index and the
                                ' order indexes are added to cIndexes.
                                For Each lRow As DataRow In lTable.Rows

                                    ' indexExists looks the name up in cIndexes. A hit means this
                                    ' row is an extra column of an index that is already
                                    ' collected.
                                    If indexExists(lRow("INDEX_NAME").ToString) Then
                                        If (Data(27) = "ODBC" Or Data(27) = "") Then
                                            ' The ODBC schema marks ascending as ASC_OR_DESC =
                                            ' "A", and the other branch uses COLLATION = "1". Any
                                            ' other value is written as DESC.
                                            If lRow("ASC_OR_DESC").ToString = "A" Then
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        Else
                                            If lRow("COLLATION").ToString = "1" Then
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        End If
                                    Else

                                        lIndex = New clsIndex
                                        lIndex.Name = lRow("INDEX_NAME").ToString

                                        ' The index is looked up by name on this table, and the
                                        ' first row returned supplies the options. The schema rows are
                                        ' already held in lTable, so reusing the connection for
                                        ' this query leaves the loop intact.
                                        If lDatabase.Query("SELECT * FROM SYS.INDEXES WHERE name='" & lRow("INDEX_NAME").ToString.Replace("'", "''") & "' AND object_id=OBJECT_ID(QUOTENAME(N'" & sTableName.Replace("'", "''") & "'))") Then
                                            ' Only the first returned row is read. If none is
                                            ' found, the error is logged and the index keeps the
                                            ' clsIndex defaults.
                                            If lDatabase.dbCONexportODBC.Read.Read Then
                                                lIndex.PrimaryKey = CBool(lDatabase.dbCONexportODBC.Read()("is_primary_key"))
                                                lIndex.Unique = CBool(lDatabase.dbCONexportODBC.Read()("is_unique"))
                                                lIndex.PrimaryKey = CBool(lDatabase.dbCONexportODBC.Read()("is_primary_key"))
                                                lIndex.IgnoreDupKey = CBool(lDatabase.dbCONexportODBC.Read()("ignore_dup_key"))
                                                ' Non-unique indexes have IgnoreDupKey forced off,
                                                ' so the generated WITH clause never sets
                                                ' IGNORE_DUP_KEY = ON for a non-unique index.
                                                If lIndex.Unique = False Then lIndex.IgnoreDupKey = False
                                                lIndex.isPadded = CBool(lDatabase.dbCONexportODBC.Read()("is_padded"))
                                                lIndex.AllowRowLocks = CBool(lDatabase.dbCONexportODBC.Read()("allow_row_locks"))
                                                lIndex.AllowPageLocks = CBool(lDatabase.dbCONexportODBC.Read()("allow_page_locks"))
                                                ' Stored as trimmed text and converted with CInt
                                                ' when the statement is built. Only values above 0
                                                ' produce a FILLFACTOR option.
                                                lIndex.FillFactor = lDatabase.dbCONexportODBC.Read()("fill_factor").ToString.Trim
                                                ' Any type_desc other than NONCLUSTERED, after
                                                ' trimming and upper-casing, marks the index as
                                                ' clustered.
                                                Select Case lDatabase.dbCONexportODBC.Read()("type_desc").ToString.Trim.ToUpper
                                                    Case "NONCLUSTERED" : lIndex.isClustered = False
                                                    Case Else : lIndex.isClustered = True
                                                End Select
                                            Else
                                                LogMessage(">>> ERROR: no data about index [" & lIndex.Name & "] found in SYS.INDEXES", LogMessageEnum.eError, True)
                                            End If
                                        Else
                                            LogMessage(">>> ERROR: " & lDatabase.ErrorMessage, LogMessageEnum.eError, True)
                                        End If

                                        ' Starts the Columns string for a new index with the same
                                        ' "name] ASC:" or "name] DESC:" format used when
                                        ' appending.
                                        If (Data(27) = "ODBC" Or Data(27) = "") Then
                                            'odbc
                                            If lRow("ASC_OR_DESC").ToString = "A" Then
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        Else
                                            'sqlserver
                                            If lRow("COLLATION").ToString = "1" Then
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        End If

                                        ' Keyed by index name, which is the key that indexExists
                                        ' and the later append lines look up.
                                        cIndexes.Add(lIndex, lIndex.Name)

                                    End If
                                Next

                            ' The SQL Server copy of the index gathering above. It uses the same
                            ' restriction choice, the same merge by name and the same SYS.INDEXES
                            ' lookup.
                            Case DatabaseDriver.dbExportSQLSERVER
                                'sqlserver
                                Dim sRestrictions As String() = New String() {Nothing, Nothing, Nothing, Nothing, sTableName}
                                If (Data(27) = "ODBC" Or Data(27) = "") Then sRestrictions = New String() {Nothing, Nothing, sTableName}
                                Dim lTable As DataTable = lDatabase.dbCONexportSQLserver.SchemaIndexes(sRestrictions)
                                For Each lRow As DataRow In lTable.Rows

                                    If indexExists(lRow("INDEX_NAME").ToString) Then
                                        If (Data(27) = "ODBC" Or Data(27) = "") Then
                                            If lRow("ASC_OR_DESC").ToString = "A" Then
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        Else
                                            If lRow("COLLATION").ToString = "1" Then
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                CType(cIndexes(lRow("INDEX_NAME")), clsIndex).Columns &= lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        End If
                                    Else
                                        lIndex = New clsIndex
                                        lIndex.Name = lRow("INDEX_NAME").ToString

                                        If lDatabase.Query("SELECT * FROM SYS.INDEXES WHERE name='" & lRow("INDEX_NAME").ToString.Replace("'", "''") & "' AND object_id=OBJECT_ID(QUOTENAME(N'" & sTableName.Replace("'", "''") & "'))") Then
                                            If lDatabase.dbCONexportSQLserver.Read.Read Then
                                                lIndex.PrimaryKey = CBool(lDatabase.dbCONexportSQLserver.Read()("is_primary_key"))
                                                lIndex.Unique = CBool(lDatabase.dbCONexportSQLserver.Read()("is_unique"))
                                                lIndex.PrimaryKey = CBool(lDatabase.dbCONexportSQLserver.Read()("is_primary_key"))
                                                lIndex.IgnoreDupKey = CBool(lDatabase.dbCONexportSQLserver.Read()("ignore_dup_key"))
                                                If lIndex.Unique = False Then lIndex.IgnoreDupKey = False
                                                lIndex.isPadded = CBool(lDatabase.dbCONexportSQLserver.Read()("is_padded"))
                                                lIndex.AllowRowLocks = CBool(lDatabase.dbCONexportSQLserver.Read()("allow_row_locks"))
                                                lIndex.AllowPageLocks = CBool(lDatabase.dbCONexportSQLserver.Read()("allow_page_locks"))
                                                lIndex.FillFactor = lDatabase.dbCONexportSQLserver.Read()("fill_factor").ToString.Trim
                                                Select Case lDatabase.dbCONexportSQLserver.Read()("type_desc").ToString.Trim.ToUpper
                                                    Case "NONCLUSTERED" : lIndex.isClustered = False
                                                    Case Else : lIndex.isClustered = True
                                                End Select
                                            Else
                                                LogMessage(">>> ERROR: no data about index [" & lIndex.Name & "] found in SYS.INDEXES", LogMessageEnum.eError, True)
                                            End If
                                        Else
                                            LogMessage(">>> ERROR: " & lDatabase.ErrorMessage, LogMessageEnum.eError, True)
                                        End If

                                        If Data(27) = "ODBC" Or Data(27) = "" Then
                                            'odbc
                                            If lRow("ASC_OR_DESC").ToString = "A" Then
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        Else
                                            'sqlserver
                                            If lRow("COLLATION").ToString = "1" Then
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] ASC:"
                                            Else
                                                lIndex.Columns = lRow("COLUMN_NAME").ToString & "] DESC:"
                                            End If
                                        End If

                                        cIndexes.Add(lIndex, lIndex.Name)

                                    End If
                                Next
                        End Select

                        'create index

                        sSQL = ""
                        ' First pass: indexes that are not primary keys become CREATE INDEX
                        ' statements. Primary keys are handled by the second loop, so all ALTER
                        ' TABLE ... ADD CONSTRAINT statements come after every CREATE INDEX in the
                        ' saved script.
                        For Each lIndex In cIndexes
                            If lIndex.PrimaryKey = False Then
                                ' Data(26) is an unanchored regular expression. An empty pattern
                                ' or ".*" matches every name, while "^IX_" keeps only names
                                ' starting with IX_. An invalid pattern throws into the outer
                                ' handler, and then no index script is saved.
                                If Regex.IsMatch(lIndex.Name, Data(26)) Then
                                    ' As with the table, Data(30) wins over Data(32): the index
                                    ' gets an IF NOT EXISTS guard placed before its CREATE instead
                                    ' of a preceding drop.
                                    If Data(32) = "1" Or Data(30) = "1" Then
                                        'drop before creating
                                        If Data(30) = "1" Then
                                            'only if not exists
                                            sSQL &= "IF NOT EXISTS (SELECT [name] FROM [dbo].[sysindexes] WHERE [name] = '" & lIndex.Name & "') " & _
                                               vbCrLf & vbTab
                                        Else
                                            'drop before create
                                            sSQL &= "IF EXISTS (SELECT [name] FROM [dbo].[sysindexes] WHERE [name] = '" & lIndex.Name & "') " & _
                                                "DROP INDEX [dbo].[" & sTableName & "].[" & lIndex.Name & "];" & vbCrLf
                                        End If
                                    End If
                                    sSQL &= "CREATE "
                                    If lIndex.Unique Then sSQL &= "UNIQUE "
                                    If lIndex.isClustered Then sSQL &= "CLUSTERED " Else sSQL &= "NONCLUSTERED "
                                    sSQL &= "INDEX [" & lIndex.Name & "] ON [dbo].[" & sTableName & "] (" & vbCrLf

                                    ' Splitting "A] ASC:B] DESC:" on ':' yields "A] ASC", "B]
                                    ' DESC" and a trailing empty piece that is skipped. Each piece
                                    ' is reopened with "[", giving lines like "[A] ASC,".
                                    For Each sNm As String In lIndex.Columns.Split(":"c)
                                        If sNm <> "" Then sSQL &= vbTab & vbTab & "[" & sNm & "," & vbCrLf
                                    Next

                                    ' Cuts the final "," plus CR LF (three characters) from the
                                    ' last column line before closing the list and opening WITH.
                                    sSQL = sSQL.Substring(0, sSQL.Length - 3) & vbCrLf & vbTab & ") WITH (" & vbCrLf

                                    ' The first three options always end with "," and CR LF;
                                    ' ALLOW_PAGE_LOCKS is last and has no comma, so the optional
                                    ' FILLFACTOR adds its own leading comma.
                                    If lIndex.isPadded Then
                                        sSQL &= vbTab & vbTab & "PAD_INDEX = ON," & vbCrLf
                                    Else
                                        sSQL &= vbTab & vbTab & "PAD_INDEX = OFF," & vbCrLf
                                    End If

                                    If lIndex.IgnoreDupKey Then
                                        sSQL &= vbTab & vbTab & "IGNORE_DUP_KEY = ON," & vbCrLf
                                    Else
                                        sSQL &= vbTab & vbTab & "IGNORE_DUP_KEY = OFF," & vbCrLf
                                    End If

                                    If lIndex.AllowRowLocks Then
                                        sSQL &= vbTab & vbTab & "ALLOW_ROW_LOCKS = ON," & vbCrLf
                                    Else
                                        sSQL &= vbTab & vbTab & "ALLOW_ROW_LOCKS = OFF," & vbCrLf
                                    End If

                                    If lIndex.AllowPageLocks Then
                                        sSQL &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = ON"
                                    Else
                                        sSQL &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = OFF"
                                    End If
                                    ' FillFactor 0, meaning the server default, writes nothing; 80
                                    ' appends ", " plus "FILLFACTOR=80" on a new line.
                                    If CInt(lIndex.FillFactor) > 0 Then sSQL &= ", " & vbCrLf & vbTab & vbTab & "FILLFACTOR=" & lIndex.FillFactor

                                    ' A blank line separates consecutive statements in the
                                    ' collected script.
                                    sSQL &= vbCrLf & vbTab & ");" & vbCrLf & vbCrLf
                                    LogMessage(" • processed index " & lIndex.Name, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                Else
                                    ' Logged only for non-primary-key indexes that fail the name
                                    ' pattern. Primary keys are filtered and logged in the second
                                    ' pass.
                                    LogMessage(" -> Index [" & lIndex.Name & "] skipped!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                            End If
                        Next

                        ' Second pass: primary keys become ALTER TABLE ... ADD CONSTRAINT ...
                        ' PRIMARY KEY statements, under the same name pattern and the same guard
                        ' or drop rules.
                        For Each lIndex In cIndexes
                            If lIndex.PrimaryKey Then
                                If Regex.IsMatch(lIndex.Name, Data(26)) Then
                                    If Data(32) = "1" Or Data(30) = "1" Then
                                        ' The primary-key guard checks
                                        ' information_schema.table_constraints by table and
                                        ' constraint name, not sysindexes as the index guard does.
                                        If Data(30) = "1" Then
                                            'only if not exists
                                            sSQL &= "IF NOT EXISTS (SELECT [constraint_name] FROM [information_schema].[table_constraints] " & _
                                               "WHERE [table_name] = '" & sTableName & "' AND [constraint_name] = '" & lIndex.Name & "') " & vbCrLf & vbTab
                                        Else
                                            'drop before create
                                            sSQL &= "IF EXISTS (SELECT [constraint_name] FROM [information_schema].[table_constraints] " & _
                                           "WHERE [table_name] = '" & sTableName & "' AND [constraint_name] = '" & lIndex.Name & "') " & _
                                           "ALTER TABLE [dbo].[" & sTableName & "] DROP CONSTRAINT [" & lIndex.Name & "];" & vbCrLf
                                        End If
                                    End If
                                    sSQL &= "ALTER TABLE [dbo].[" & sTableName & "] ADD CONSTRAINT [" & lIndex.Name & "] PRIMARY KEY "
                                    If lIndex.isClustered Then sSQL &= "CLUSTERED " Else sSQL &= "NONCLUSTERED "
                                    ' Columns are decoded exactly as for CREATE INDEX, and the
                                    ' same three-character trim follows.
                                    Dim mSplit As String() = lIndex.Columns.Split(":"c)
                                    sSQL &= "(" & vbCrLf
                                    For Each sNm As String In mSplit
                                        If sNm <> "" Then sSQL &= vbTab & vbTab & "[" & sNm & "," & vbCrLf
                                    Next

                                    ' Removes the trailing "," plus CR LF of the last key column
                                    ' before the WITH options.
                                    sSQL = sSQL.Substring(0, sSQL.Length - 3) & vbCrLf & vbTab & ") WITH (" & vbCrLf

                                    If lIndex.isPadded Then
                                        sSQL &= vbTab & vbTab & "PAD_INDEX = ON," & vbCrLf
                                    Else
                                        sSQL &= vbTab & vbTab & "PAD_INDEX = OFF," & vbCrLf
                                    End If

                                    If lIndex.IgnoreDupKey Then
                                        sSQL &= vbTab & vbTab & "IGNORE_DUP_KEY = ON," & vbCrLf
                                    Else
                                        sSQL &= vbTab & vbTab & "IGNORE_DUP_KEY = OFF," & vbCrLf
                                    End If

                                    If lIndex.AllowRowLocks Then
                                        sSQL &= vbTab & vbTab & "ALLOW_ROW_LOCKS = ON," & vbCrLf
                                    Else
                                        sSQL &= vbTab & vbTab & "ALLOW_ROW_LOCKS = OFF," & vbCrLf
                                    End If

                                    If lIndex.AllowPageLocks Then
                                        sSQL &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = ON"
                                    Else
                                        sSQL &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = OFF"
                                    End If
                                    ' The same FILLFACTOR rule as for plain indexes: only values
                                    ' above 0 are emitted.
                                    If CInt(lIndex.FillFactor) > 0 Then sSQL &= "," & vbCrLf & vbTab & vbTab & "FILLFACTOR=" & lIndex.FillFactor

                                    sSQL &= vbCrLf & vbTab & ");" & vbCrLf & vbCrLf
                                    LogMessage(" • processed PRIMARY KEY " & lIndex.Name, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                Else
                                    LogMessage(" -> Index [" & lIndex.Name & "] skipped!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                            End If
                        Next

                        ' Dropped after use; the next call to RunExportTable creates a new
                        ' collection before indexExists or Add run again.
                        cIndexes = Nothing

                        ' Saved even when no index passed the filter, in which case the variable
                        ' receives an empty script.
                        Save2Variable(DataOrg(25), sSQL)
                        LogMessage(" • statement exported to variable " & DataOrg(25), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    End If

                    lDatabase.Close()
                    lDatabase = Nothing

                Else
                    LogMessage(" -> Error opening database: " & lDatabase.ErrorMessage, LogMessageEnum.eError, True)
                End If

            End If

        Catch ex As Exception
            ' Reports the command name and message for any failure not already handled inside the
            ' helpers.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Reports whether cIndexes already holds an index under this name. Collection.Item throws for
    ''' a key it does not hold, which the handler turns into False, so reaching Return True means
    ''' the key exists.
    ''' </summary>
    Private Function indexExists(ByVal IndexName As String) As Boolean

        Try
            With CType(cIndexes.Item(IndexName), clsIndex)
                Dim str As String = .Name
                Return True
            End With
        Catch exs As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes every row of the current reader to the file in Data(8), one line per row with fields
    ''' joined by the delimiter in Data(7). Rows are buffered and appended in batches of 1000. It
    ''' returns True when no exception occurs, including when there are no rows, and logs and
    ''' returns False otherwise.
    ''' </summary>
    Private Function ExportRecordset(ByVal lDatabase As clsDatabase, ByVal Data() As String) As Boolean

        Try


            Dim sSaveThis As String = ""
            Dim sNewLine As String = ""
            ' Counts the rows written. Every write below opens the file in append mode, so without
            ' the delete on the next line (skipped when Data(9) = "1") rows from earlier runs
            ' would stay in front of the new ones.
            Dim lrec As Integer = 0

            'erase file is no append
            If Data(9) <> "1" AndAlso FileExists(Data(8)) Then System.IO.File.Delete(Data(8))

            'read query and save to file
            Select Case lDatabase.dbDriver

                Case DatabaseDriver.dbExportODBC

                    ' Advances the reader one row per pass, and stops when Read returns False.
                    While lDatabase.dbCONexportODBC.Read.Read
                        sNewLine = ""
                        For i As Integer = 0 To lDatabase.dbCONexportODBC.Read.FieldCount - 1
                            ' Every field is followed by the delimiter, including the last one. A
                            ' DBNull field becomes an empty string, so fields 1, x and null with
                            ' ";" build "1;x;;".
                            sNewLine &= lDatabase.dbCONexportODBC.Read.Item(i).ToString & Data(7)
                        Next
                        ' Removes exactly one trailing delimiter by its length, so "1;x;;" becomes
                        ' "1;x;". An empty delimiter removes nothing.
                        sSaveThis &= Left$(sNewLine, sNewLine.Length - Data(7).Length) & vbCrLf
                        lrec += 1

                        ' Flushes after every 1000th row, so memory holds at most 1000 lines. With
                        ' 2500 rows the file is appended at 1000 and 2000, and the last 500 are
                        ' written after the loop.
                        If lrec Mod 1000 = 0 Then
                            'To prevent out of memory
                            'OPEN THE FILE
                            Using sw As New System.IO.StreamWriter(Data(8), True, System.Text.Encoding.Default)
                                ' Appends with Encoding.Default; the buffer is cleared after each
                                ' write so no row is written twice.
                                sw.Write(sSaveThis)
                            End Using
                            LogMessage(" • exported " & lrec.ToString & " records", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            sSaveThis = ""
                        End If

                    End While

                ' The SQL Server copy of the row loop, with the same delimiter handling and
                ' 1000-row batches.
                Case DatabaseDriver.dbExportSQLSERVER

                    While lDatabase.dbCONexportSQLserver.Read.Read
                        sNewLine = ""
                        For i As Integer = 0 To lDatabase.dbCONexportSQLserver.Read.FieldCount - 1
                            sNewLine &= lDatabase.dbCONexportSQLserver.Read.Item(i).ToString & Data(7)
                        Next
                        sSaveThis &= Left$(sNewLine, sNewLine.Length - Data(7).Length) & vbCrLf
                        lrec += 1

                        If lrec Mod 1000 = 0 Then
                            'To prevent out of memory
                            'OPEN THE FILE
                            Using sw As New System.IO.StreamWriter(Data(8), True, System.Text.Encoding.Default)
                                sw.Write(sSaveThis)
                            End Using
                            LogMessage(" • exported " & lrec.ToString & " records", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            sSaveThis = ""
                        End If

                    End While

            End Select

            'save to file
            If sSaveThis <> "" Then

                'OPEN THE FILE
                Using sw As New System.IO.StreamWriter(Data(8), True, System.Text.Encoding.Default)
                    sw.Write(sSaveThis)
                End Using

                ' Logs the total row count, not the size of the last batch. When no rows were read
                ' nothing is written, so the file may not exist afterwards.
                LogMessage(" • exported " & lrec.ToString & " records", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            End If

            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in ExportRecordset: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds a bcp command line from the array, starts the tool hidden, and waits for it. Silent
    ''' mode polls up to the timeout; otherwise it waits without limit while output goes to the log.
    ''' It returns True only when bcp exits with code 0.
    ''' </summary>
    Private Function BCPexport(ByVal Data() As String) As Boolean

        Try

            ' Defaults to 30 seconds and is replaced only by a numeric Data(5). The timeout is
            ' enforced only in silent mode.
            Dim iTimeout As Integer = 30

            If Data(5) <> "" And (IsNumeric(Data(5))) Then
                iTimeout = Integer.Parse(Data(5))
            End If

            LogMessage(" • server: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • table: " & Data(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • timeout is " & iTimeout.ToString & " sec", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            myProcess = New Process()

            myProcess.StartInfo.FileName = "bcp.exe"
            If Data(14) = "1" Then
                'use custom query
                LogMessage(" • query: " & Replace(Data(15), ")|(", " "), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' Query mode passes the quoted query, "queryout", the quoted output path and "-S"
                ' with the server. For example, query "SELECT * FROM t", path out.txt and server
                ' srv give the quoted query, then queryout, then the quoted path, then "-S srv".
                myProcess.StartInfo.Arguments = """" & Data(15).Replace(")|(", vbCrLf) & _
                    """ queryout """ & Data(8) & """ -S " & Data(1)
            Else
                'just table data
                myProcess.StartInfo.Arguments = Data(6) & " out """ & Data(8) & """ -S " & Data(1)
            End If

            If Data(12) = "1" Then
                'trusted connection
                LogMessage(" • trusted Connection ON", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' "-T" uses the Windows identity; otherwise "-U" and "-P" pass the user and
                ' password from Data(2) and Data(3).
                myProcess.StartInfo.Arguments &= " -T"
            Else
                myProcess.StartInfo.Arguments &= " -U " & Data(2) & " -P " & Data(3)
            End If

            If Data(11) = "1" Then
                'native mode
                LogMessage(" • native Mode ON", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' "-n" writes bcp native format. Otherwise "-t" sets the field delimiter from
                ' Data(7) and "-c" writes character data.
                myProcess.StartInfo.Arguments &= " -n"
            Else
                myProcess.StartInfo.Arguments &= " -t " & Data(7) & " -c"
            End If

            If Data(33) <> "" Then
                'code page specifier
                LogMessage(" • code page specifier: " & Data(33), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' Passes Data(33) unchanged as the "-C" code page argument.
                myProcess.StartInfo.Arguments &= " -C " & Data(33)
            End If

            If Data(34) <> "" Then
                'extra options
                LogMessage(" • extra commandline options: " & Data(34), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' Data(34) is appended verbatim at the end of the arguments.
                myProcess.StartInfo.Arguments &= " " & Data(34)
            End If

            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            ' Redirecting standard output and error requires UseShellExecute to be False.
            myProcess.StartInfo.UseShellExecute = False

            ' Data(13) = "1" is silent mode: no output is captured, and the wait below uses the
            ' timeout loop instead of an unbounded WaitForExit.
            If Data(13) <> "1" Then
                'no silent connection
                myProcess.StartInfo.RedirectStandardError = True
                myProcess.StartInfo.RedirectStandardOutput = True
                myProcess.EnableRaisingEvents = True
            Else
                'silent connection
                myProcess.StartInfo.RedirectStandardError = False
                myProcess.StartInfo.RedirectStandardOutput = False
            End If
            myProcess.StartInfo.RedirectStandardInput = False

            myProcess.Start()
            If Data(13) <> "1" Then
                ' The asynchronous line reads must start after Start, and only when the streams
                ' are redirected. They feed the two event handlers at the top of the module.
                myProcess.BeginOutputReadLine()
                myProcess.BeginErrorReadLine()
            End If
            LogMessage("-- BCP is running (PID=" & myProcess.Id.ToString & ")...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Dim sCommandLine As String = myProcess.StartInfo.Arguments
            ' Masks the password in the logged command line only, so "-U user -P pw" is logged as
            ' "-U user -P ****". The process itself still received the real value.
            If Data(12) <> "1" Then sCommandLine = sCommandLine.Replace(" -P " & Data(3), " -P ****")
            LogMessage(" • commandline: " & sCommandLine, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'no silent mode
            If Data(13) <> "1" Then
                ' Waits with no time limit, then stops the asynchronous reads once the process has
                ' exited.
                myProcess.WaitForExit()
                myProcess.CancelOutputRead()
                myProcess.CancelErrorRead()
            Else
                intTimer = 0
                ' A new timer per run with the counter reset to 0. The loop checks every 100 ms,
                ' so a 30-second timeout ends about 30 ticks later, or earlier if bcp exits.
                lTimer = New Timers.Timer(1000) ' 1 second
                lTimer.Start()
                While Not myProcess.HasExited And intTimer < iTimeout
                    Thread.Sleep(100)
                End While
                lTimer.Stop()
            End If

            ' After the non-silent wait the process has always exited, so this branch only runs
            ' when the silent loop ran out of time. WaitForExit after Kill ensures the process is
            ' gone before Close in Finally.
            If Not myProcess.HasExited Then
                myProcess.Kill()
                myProcess.WaitForExit()
                LogMessage(">>> ERROR: timeout. Process killed!", LogMessageEnum.eError, True)
                Return False
            End If
            ' Any non-zero exit code returns False; only 0 counts as success.
            If myProcess.ExitCode <> 0 Then
                ' A non-zero exit code is logged as an error, and the caller logs "completed with
                ' errors".
                LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eError, True)
                Return False
            Else
                LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in BCPexport: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' Runs on every path, including after the Return statements above, releasing the
            ' process handle.
            myProcess.Close()
            myProcess.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs on a timer thread once per second while BCPexport polls intTimer from its own loop.
    ''' </summary>
    Private Sub lTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles lTimer.Elapsed
        intTimer = intTimer + 1
    End Sub

    ''' <summary>
    ''' Holds one index's options from SYS.INDEXES and its encoded column list from the schema rows.
    ''' The defaults apply whenever no SYS.INDEXES row was found.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Private Class clsIndex
        Public Name As String
        Public [Unique] As Boolean = False
        Public PrimaryKey As Boolean = False
        Public isClustered As Boolean = False
        ''' <summary>
        ''' Text from SYS.INDEXES, converted with CInt only when the statement is written.
        ''' </summary>
        Public FillFactor As String
        ''' <summary>
        ''' Encoded as "name] ASC:" or "name] DESC:" per column, in schema-row order; the statement
        ''' builders split it on ':'.
        ''' </summary>
        Public Columns As String
        Public isPadded As Boolean = False
        Public IgnoreDupKey As Boolean = False
        ''' <summary>
        ''' Defaults to True, so an index with no SYS.INDEXES row still writes ALLOW_ROW_LOCKS = ON
        ''' and ALLOW_PAGE_LOCKS = ON.
        ''' </summary>
        Public AllowRowLocks As Boolean = True
        Public AllowPageLocks As Boolean = True
    End Class
    ''' <summary>
    ''' Module-level store of the indexes gathered for the current table, keyed by index name.
    ''' RunExportTable replaces it at the start of each call and clears it after building the index
    ''' script.
    ''' </summary>
    Private cIndexes As New Collection

End Module
