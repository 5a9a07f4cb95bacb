Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The database commands of a workflow step: handles (gDatabase), record sets, queries, output
''' and import. Each handle is a clsDatabase under its name; a record set is its rsTable1 with
''' intNumrec and intCurrentRecord as cursor.
''' </summary>
Partial Module modCommonDaemons

#Region "Handles"

    Friend Function HandleUsed(strHandle As String) As Boolean
        Try
            ' A Collection lookup with an unknown key throws, and that is what makes this False.
            Dim s As String = CType(gDatabase(strHandle), clsDatabase).strHandle
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes and removes a handle; an unknown handle is left alone. Failures are logged unless
    ''' bSilent.
    ''' </summary>
    Friend Sub dbCloseHandle(strHandle As String, bSilent As Boolean)
        Try
            If HandleUsed(strHandle) Then
                If CType(gDatabase(strHandle), clsDatabase).isOpen Then CType(gDatabase(strHandle), clsDatabase).Close()
                CType(gDatabase(strHandle), clsDatabase).rsTable1 = Nothing
                gDatabase.Remove(strHandle)
            End If
        Catch ex As Exception
            If Not bSilent Then LogMessage(">>> ERROR in dbCloseHandle: Could not close database [" & strHandle & "] [" & ex.Message & "]", LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a preset as a handle of the same name, replacing a handle of that name. The handle is
    ''' registered before the open, so it stays in gDatabase when opening fails.
    ''' </summary>
    Friend Function OpenDatabaseCsystem(lDatabase As clsDBpreset, Optional bSilent As Boolean = False) As Boolean
        Try
            dbCloseHandle(lDatabase.dbName, True)
            Dim tDatabase As New clsDatabase
            tDatabase.dbDriver = lDatabase.dbDriver
            tDatabase.strHandle = lDatabase.dbName
            tDatabase.strDescription = lDatabase.dbDescription
            tDatabase.intConnectionTimeout = lDatabase.dbConnectionTimeout
            tDatabase.intQueryTimeout = lDatabase.dbQueryTimeout
            gDatabase.Add(tDatabase, lDatabase.dbName)
            gDatabaseError = ""
            If PresetOpenDatabase(lDatabase, gDatabase.Item(lDatabase.dbName)) Then Return True
            If Not bSilent Then LogMessage(">>> ERROR in OpenDatabaseCsystem: " & gDatabaseError, LogMessageEnum.eSystemError, True)
        Catch ex As Exception
            If Not bSilent Then LogMessage(">>> ERROR in OpenDatabaseCsystem: " & ex.Message, LogMessageEnum.eSystemError, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' OPENDATABASE: opens the preset, or (lPreset Nothing) the connection described by the step:
    ''' (1) handle, (2) description, (3)/(4) connection/query timeout, (5) driver, then the fields of
    ''' that driver (ODBC 6-9, SQL Server 10-15, Oracle 16-18/21, Access 19, text 22-23, XML 24,
    ''' MySQL 25-28, OLE DB 29).
    ''' </summary>
    Friend Function OpenDatabase(lPreset As clsDBpreset, Data() As String, bSilent As Boolean) As Boolean
        Try
            If lPreset Is Nothing Then
                ReDim Preserve Data(31)
                Dim info As String = ""
                Select Case Data(5)
                    Case "ODBC" : info = Join({"ODBC", Data(6), Data(7), Data(8), Data(9)}, MASTER_SEP_7)
                    Case "SQLSERVER", "SQL SERVER" : info = Join({"SQLSERVER", Data(10), Data(12), Data(13), Data(11), Data(14), Data(15)}, MASTER_SEP_7)
                    Case "ORACLE" : info = Join({If(Data(30) = "1", "ORACLEODP", "ORACLE"), Data(16), Data(17), Data(18), Data(21)}, MASTER_SEP_7)
                    Case "MSORACLE" : info = Join({"ORACLEMS", Data(16), Data(17), Data(18)}, MASTER_SEP_7)
                    Case "MYSQL" : info = Join({"MYSQL", Data(25), Data(27), Data(28), Data(26)}, MASTER_SEP_7)
                    Case "TEXT" : info = Join({"TEXT", Data(23), Data(22)}, MASTER_SEP_7)
                    Case "XML" : info = Join({"XML", Data(24)}, MASTER_SEP_7)
                    Case "OLEDB" : info = Join({"OLEDB", Data(29).Replace("}={", ";")}, MASTER_SEP_7)
                    Case "ACCESS" : info = Join({"OLEDB", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Data(19)}, MASTER_SEP_7)
                End Select
                lPreset = GetPresetDatabaseDBINFO(info)
                If lPreset Is Nothing Then
                    If Not bSilent Then LogMessage(">>> ERROR in OpenDatabase: unknown database type [" & Data(5) & "]", LogMessageEnum.eError, True)
                    Return False
                End If
                lPreset.dbName = Data(1)
                lPreset.dbDescription = Data(2)
                lPreset.dbUseLogonIdentity = lPreset.dbUseLogonIdentity Or (Data(5) = "XML" AndAlso Data(31) = "1")
                If IsNumeric(Data(3)) Then lPreset.dbConnectionTimeout = CInt(Data(3))
                If IsNumeric(Data(4)) Then lPreset.dbQueryTimeout = CInt(Data(4))
            End If
            If Not bSilent Then LogMessage("Opening database [" & lPreset.dbName & "] ...", LogMessageEnum.eNormal, gAutoLog)
            If OpenDatabaseCsystem(lPreset, bSilent) Then Return True
            If Not bSilent Then LogMessage(">>> ERROR in OpenDatabase: could not open [" & lPreset.dbName & "]", LogMessageEnum.eError, True)
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenDatabase: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' CLOSEHANDLE: (1) the handle to close, or "*" (also "") for all handles.
    ''' </summary>
    Private Sub DoCloseHandle(Data() As String, bSilent As Boolean)
        If Data.Length < 2 OrElse Data(1) = "" OrElse Data(1) = "*" Then
            CloseAllHandles(False, bSilent)
        Else
            If Not bSilent Then LogMessage("Closing handle [" & Data(1) & "]", LogMessageEnum.eNormal, gAutoLog)
            dbCloseHandle(Data(1), bSilent)
        End If
    End Sub

    ''' <summary>
    ''' Closes every handle; the system handles (LOGGING, WEB, PAIRING, _JOBTICKET_) only when
    ''' bSystem.
    ''' </summary>
    Friend Sub CloseAllHandles(bSystem As Boolean, bSilent As Boolean)
        Dim names As New List(Of String)
        For Each db As clsDatabase In gDatabase
            names.Add(db.strHandle)
        Next
        For Each name As String In names
            If Not bSystem AndAlso {"LOGGING", "WEB", "PAIRING", "_JOBTICKET_"}.Contains(name.ToUpper) Then Continue For
            dbCloseHandle(name, bSilent)
        Next
    End Sub

    ''' <summary>
    ''' Opens LOGGING and makes sure the query log table and WEB_MONITOR exist in it (the manager's
    ''' OpenLogDatabase, for the daemon).
    ''' </summary>
    Friend Function OpenLogDatabase() As Boolean
        Try
            If Not isValidDBpreset("LOGGING") Then
                LogMessage(">>> ERROR in OpenLogDatabase: LOGGING is not a valid Preset Database!", LogMessageEnum.eSystemError, True)
                Return False
            End If
            If Not OpenDatabaseCsystem(gDatabasePresets.Item("LOGGING"), False) Then Return False
            If Right(gConfiguration.LogTable, dInstance.Length) <> dInstance Then gConfiguration.LogTable = (gConfiguration.LogTable & dInstance).ToUpper
            Dim tables As DataTable = gDatabase.Item("LOGGING").SchemaTables
            Dim exists = Function(name As String) tables.Rows.Cast(Of DataRow).Any(Function(r) r("TABLE_TYPE").ToString.Contains("TABLE") AndAlso r("TABLE_NAME").ToString.ToUpper = name.ToUpper)
            If gConfiguration.LogTable <> "" AndAlso Not exists(gConfiguration.LogTable) Then
                If Not gDatabase.Item("LOGGING").Query("CREATE TABLE " & gConfiguration.LogTable & " ([LogEntry] int,[fldTimestamp] varchar(25),[fldStatus] varchar(20),[fldWorkflow] varchar(255),[fldMessage] varchar(4096))") Then GoTo ShowError
            End If
            If Not exists("WEB_MONITOR") Then
                If Not gDatabase.Item("LOGGING").Query("CREATE TABLE WEB_MONITOR ([colID] int identity(1,1),[colServer] varchar(20),[colDaemonID] int,[colDaemon] varchar(128),[colWorkflow] varchar(128),[colWorkflowID] varchar(10),[colTimestamp] datetime,[colMessage] varchar(max),[colStatus] int)") Then GoTo ShowError
            End If
            Return True
ShowError:
            LogMessage(">>> ERROR in OpenLogDatabase: " & gDatabase.Item("LOGGING").ErrorMessage, LogMessageEnum.eSystemError, True)
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenLogDatabase: " & ex.Message, LogMessageEnum.eSystemError, True)
        End Try
        Return False
    End Function

    Friend Sub CloseLogDB()
        dbCloseHandle("LOGGING", True)
    End Sub

    ''' <summary>
    ''' Runs a statement whose values are given apart from the text: {0}, {1}... mark them. Drivers
    ''' with a connection get real parameters; the file-based ones (text, XML) get quoted literals.
    ''' </summary>
    Friend Function dbExecute(db As clsDatabase, sql As String, ParamArray values() As Object) As Boolean
        Return dbRun(db, sql, values, Nothing)
    End Function

    ''' <summary>The rows of a SELECT whose values are given apart from the text, as dbExecute takes them; no rows when it fails.</summary>
    Friend Function dbSelect(db As clsDatabase, sql As String, ParamArray values() As Object) As DataTable
        Dim rows As New DataTable
        dbRun(db, sql, values, rows)
        Return rows
    End Function

    Private Function dbRun(db As clsDatabase, sql As String, values() As Object, rows As DataTable) As Boolean
        Dim con As DbConnection = Nothing
        Dim positional As Boolean = False
        Select Case db.dbDriver
            Case DatabaseDriver.dbSQLserver : con = db.dbCONsqlserver.Connection
            Case DatabaseDriver.dbMYSQL : con = db.dbCONmysql.Connection
            Case DatabaseDriver.dbOdbc : con = db.dbCONodbc.Connection : positional = True
            Case DatabaseDriver.dbOLEDB : con = db.dbCONoledb.Connection : positional = True
            Case DatabaseDriver.dbOracleMS : con = db.dbCONoracleMS.Connection : positional = True
            Case DatabaseDriver.dbOracleOLEDB : con = db.dbCONoracleOLEDB.Connection : positional = True
        End Select
        If con Is Nothing Then
            If Not db.Query(String.Format(sql, values.Select(Function(v) CObj("'" & DR(Convert.ToString(v)) & "'")).ToArray())) Then Return False
            If rows IsNot Nothing AndAlso db.ReadDataset.Tables.Count > 0 Then rows.Merge(db.ReadDataset.Tables(0))
            Return True
        End If
        Try
            Using cmd As DbCommand = con.CreateCommand()
                Dim marks(values.Length - 1) As Object
                ' a ? takes the values in the order the markers stand: one parameter for each {n} in the text
                For Each i As Integer In If(positional, Regex.Matches(sql, "\{(\d+)\}").Cast(Of Match).Select(Function(m) CInt(m.Groups(1).Value)), Enumerable.Range(0, values.Length))
                    Dim p As DbParameter = cmd.CreateParameter()
                    p.ParameterName = "@p" & i.ToString
                    p.Value = If(values(i), DBNull.Value)
                    cmd.Parameters.Add(p)
                    marks(i) = If(positional, "?", p.ParameterName)
                Next
                cmd.CommandText = String.Format(sql, marks)
                cmd.CommandTimeout = db.intQueryTimeout
                If rows Is Nothing Then cmd.ExecuteNonQuery() Else rows.Load(cmd.ExecuteReader())
            End Using
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in dbExecute: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

#End Region

#Region "Queries"

    ''' <summary>
    ''' QUERYDATABASE: (1) handle, (2) query (lines joined by MASTER_SEP_8, statements by ";"), (3)
    ''' ignore errors, (4) XML/JSON output file, (5) SQL script file, (6) query the handle's record
    ''' set instead of the database, (7)/(8) also keep the result under another handle, (10) XML,
    ''' (11) JSON. The last result stays in the handle's record set.
    ''' </summary>
    Friend Function QueryDatabase(Data() As String, bSilent As Boolean) As Boolean
        Try
            ReDim Preserve Data(11)
            If Not HandleUsed(Data(1)) Then
                LogMessage(">>> ERROR in QueryDatabase: handle [" & Data(1) & "] is not open", LogMessageEnum.eError, True)
                Return False
            End If
            Dim db As clsDatabase = gDatabase(Data(1))
            Dim strQuery As String = Data(2).Replace(MASTER_SEP_8, vbCrLf).Replace(MASTER_SEP_6, vbCrLf)
            If Data(5) <> "" Then strQuery = File.ReadAllText(Data(5), Text.Encoding.Default)
            Dim queries As Collection = GetQueries(strQuery, False, Data(10) = "1")
            If queries Is Nothing Then Return False
            For Each q As String In queries
                If q.Trim = "" Then Continue For
                If Not bSilent Then LogMessage("Query [" & Data(1) & "]: " & q, LogMessageEnum.eNormal, gAutoLog)
                Dim result As DataTable
                If Data(6) = "1" Then
                    result = db.QueryRecordset(q)
                    If db.ErrorMessage <> "" Then GoTo QueryError
                Else
                    If Not db.Query(If(Data(10) = "1" AndAlso db.dbDriver = DatabaseDriver.dbSQLserver, q & ":::XMLDATA:::", q)) Then GoTo QueryError
                    If db.DatabaseIsNonQuery Then
                        If Not bSilent Then LogMessage(" • records affected: " & db.DatabaseAffectedRecords.ToString, LogMessageEnum.eNormal, gAutoLog)
                        Continue For
                    End If
                    result = If(db.dbDriver = DatabaseDriver.dbText, db.Read(), If(db.ReadDataset.Tables.Count > 0, db.ReadDataset.Tables(0), New DataTable))
                End If
                db.rsTable1 = result.Copy
                db.intNumrec = db.rsTable1.Rows.Count
                db.MoveFirst()
                If Not bSilent Then LogMessage(" • records found: " & db.intNumrec.ToString, LogMessageEnum.eNormal, gAutoLog)
                Continue For
QueryError:
                If Data(3) = "1" Then
                    LogMessage(">>> WARNING in QueryDatabase: " & db.ErrorMessage, LogMessageEnum.eWarning, True)
                Else
                    LogMessage(">>> ERROR in QueryDatabase: " & db.ErrorMessage, LogMessageEnum.eError, True)
                    Return False
                End If
            Next
            If Data(4) <> "" AndAlso Data(10) = "1" Then db.XMLoutput(Data(4), True, "")
            If Data(4) <> "" AndAlso Data(11) = "1" Then db.JSONoutput(Data(4), "")
            If Data(7) = "1" AndAlso Data(8) <> "" AndAlso db.rsTable1 IsNot Nothing Then SaveToRecordHandle(Data(8), db.rsTable1, If(Data(9) <> "", Data(9), Data(8)))
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in QueryDatabase: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Keeps a copy of a table as a record-set handle (created when missing), as plugins do with
    ''' their RecordData.
    ''' </summary>
    Private Sub SaveToRecordHandle(strHandle As String, table As DataTable, strTableName As String)
        If Not HandleUsed(strHandle) Then
            Dim dbHandle As New clsDatabase
            dbHandle.dbCONrecordset = New clsRecordset
            dbHandle.dbDriver = DatabaseDriver.dbRecordset
            dbHandle.strHandle = strHandle
            dbHandle.strDescription = "Recordset Handle"
            gDatabase.Add(dbHandle, strHandle)
        End If
        Dim db As clsDatabase = gDatabase(strHandle)
        db.rsTable1 = table.Copy
        db.intNumrec = db.rsTable1.Rows.Count
        db.MoveFirst()
        Dim dt As DataTable = table.Copy
        dt.TableName = strTableName
        If db.ReadDataset.Tables.Contains(dt.TableName) Then db.ReadDataset.Tables.Remove(dt.TableName)
        db.ReadDataset.Tables.Add(dt)
    End Sub

    Private Sub BeginTransaction(strHandle As String)
        If Not HandleUsed(strHandle) Then LogMessage(">>> ERROR in BeginTransaction: handle [" & strHandle & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        gDatabase(strHandle).BeginTransaction()
        LogMessage("Transaction started on [" & strHandle & "]", LogMessageEnum.eNormal, gAutoLog)
    End Sub

    Private Sub CommitTransaction(strHandle As String)
        If Not HandleUsed(strHandle) Then LogMessage(">>> ERROR in CommitTransaction: handle [" & strHandle & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        gDatabase(strHandle).CommitTransaction()
        LogMessage("Transaction committed on [" & strHandle & "]", LogMessageEnum.eNormal, gAutoLog)
    End Sub

    Private Sub RollbackTransaction(strHandle As String)
        If Not HandleUsed(strHandle) Then LogMessage(">>> ERROR in RollbackTransaction: handle [" & strHandle & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        gDatabase(strHandle).RollbackTransaction()
        LogMessage("Transaction rolled back on [" & strHandle & "]", LogMessageEnum.eNormal, gAutoLog)
    End Sub

    ''' <summary>
    ''' RUNSTOREDPROCEDURE: (1) handle, (2) procedure, (3) its parameters, one per MASTER_SEP_6 as
    ''' name, type, size, value, direction and output variable joined by MASTER_SEP_7.
    ''' </summary>
    Private Sub RunStoredProcedure(Data() As String, orgData() As String)
        ReDim Preserve Data(3)
        If Not HandleUsed(Data(1)) Then LogMessage(">>> ERROR in RunStoredProcedure: handle [" & Data(1) & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        Dim rows = Split(Data(3), MASTER_SEP_6, -1, CompareMethod.Text).Where(Function(r) r <> "").Select(Function(r) Split(r, MASTER_SEP_7, -1, CompareMethod.Text)).ToList()
        Dim col = Function(i As Integer) rows.Select(Function(r) If(r.Length > i, r(i), "")).ToArray()
        LogMessage("Running stored procedure [" & Data(2) & "] on [" & Data(1) & "]", LogMessageEnum.eNormal, gAutoLog)
        If Not gDatabase(Data(1)).RunStoredProcedure(Data(2), col(0), col(1), col(2), col(3), col(4), col(5)) Then
            LogMessage(">>> ERROR in RunStoredProcedure: " & gDatabase(Data(1)).ErrorMessage, LogMessageEnum.eError, True)
        End If
    End Sub

    ''' <summary>
    ''' FILE_QUERY trigger and JOBTICKET: "handle;query;column;value;TRUE/FALSE" - True when the query
    ''' returns a row whose column equals value (or, with FALSE, when none does).
    ''' </summary>
    Private Function GetTicketVariableDatabase(strHandle As String, strInfo As String) As Boolean
        Try
            Dim parts() As String = strInfo.Split(";"c)
            If Not HandleUsed(strHandle) AndAlso isValidDBpreset(strHandle) Then OpenDatabaseCsystem(GetPresetDatabase(strHandle, False), True)
            Dim db As clsDatabase = gDatabase(strHandle)
            If Not db.Query(CommandInterpreter(parts(0))) Then
                LogMessage(">>> ERROR in GetTicketVariableDatabase: " & db.ErrorMessage, LogMessageEnum.eError, True)
                Return False
            End If
            Dim found As Boolean = False
            If db.ReadDataset.Tables.Count > 0 Then
                found = db.ReadDataset.Tables(0).Rows.Cast(Of DataRow).Any(Function(r) parts.Length < 3 OrElse r(parts(1)).ToString = parts(2))
            End If
            If parts.Length > 3 AndAlso parts(3).ToUpper = "FALSE" Then Return Not found
            Return found
        Catch ex As Exception
            LogMessage(">>> ERROR in GetTicketVariableDatabase: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

#End Region

#Region "Record sets"

    Private Function RecordHandle(strHandle As String, strCaller As String) As clsDatabase
        If HandleUsed(strHandle) AndAlso gDatabase(strHandle).rsTable1 IsNot Nothing Then Return gDatabase(strHandle)
        LogMessage(">>> ERROR in " & strCaller & ": no record set in handle [" & strHandle & "]", LogMessageEnum.eError, True)
        Return Nothing
    End Function

    Private Sub rsMoveFirst(strHandle As String)
        Dim db As clsDatabase = RecordHandle(strHandle, "rsMoveFirst")
        If db IsNot Nothing Then db.MoveFirst()
    End Sub

    ''' <summary>
    ''' rsMoveNext: one record on; at the end the position stays past the last record (rsEOF).
    ''' </summary>
    Friend Sub rsMoveNext(strHandle As String, bSilent As Boolean)
        Dim db As clsDatabase = RecordHandle(strHandle, "rsMoveNext")
        If db Is Nothing Then Exit Sub
        If Not db.isEOF Then db.MoveNext()
        If Not bSilent Then LogMessage(" • record " & (db.intCurrentRecord + 1).ToString & " of " & db.intNumrec.ToString, LogMessageEnum.eNormal, gAutoLog)
    End Sub

    ''' <summary>
    ''' rsMoveTo: (1) handle, (2) a 1-based record number, or (2) a column and (3) the value to find.
    ''' </summary>
    Private Sub rsMoveTo(strHandle As String, strValue1 As String, strValue2 As String)
        Dim db As clsDatabase = RecordHandle(strHandle, "rsMoveTo")
        If db Is Nothing Then Exit Sub
        If strValue2 = "" AndAlso IsNumeric(strValue1) Then
            db.MoveTo(CInt(strValue1) - 1)
            Exit Sub
        End If
        For i As Integer = 0 To db.rsTable1.Rows.Count - 1
            If db.rsTable1.Rows(i)(strValue1).ToString = strValue2 Then
                db.MoveTo(i)
                Exit Sub
            End If
        Next
        db.MoveTo(CInt(db.intNumrec))
        LogMessage(">>> WARNING in rsMoveTo: [" & strValue1 & "=" & strValue2 & "] not found", LogMessageEnum.eWarning, True)
    End Sub

    ''' <summary>
    ''' ForEach over a record set: True while a record is current; when strColumn names a column,
    ''' its value goes to gForEachValue ("&lt;ForEachValue&gt;") or the variable strPrefix names.
    ''' The caller moves on after the action.
    ''' </summary>
    Private Function ForEachRecord(strHandle As String, strColumn As String, strPrefix As String) As Boolean
        Dim db As clsDatabase = RecordHandle(strHandle, "ForEachRecord")
        If db Is Nothing OrElse db.isEOF Then Return False
        Dim row As DataRow = db.rsTable1.Rows(CInt(db.intCurrentRecord))
        If strColumn <> "" AndAlso db.rsTable1.Columns.Contains(strColumn) Then
            gForEachValue = row(strColumn).ToString
            If strPrefix <> "<ForEachValue>" Then SetUserVar(strPrefix, gForEachValue)
        End If
        Return True
    End Function

    ''' <summary>
    ''' The &lt;RS:...&gt; variables: READ:handle:column:recnum, RECORD:handle:separator|HTML,
    ''' ALL:handle:separator|HTML, LIST:handle:column:separator, COUNT:handle and
    ''' RS¦QUERY¦handle¦query¦column. A record number "" means the current record.
    ''' </summary>
    Private Function rsCommandInterpreter(parts() As String) As String
        Try
            Dim fn As String = parts(1).ToUpper
            Dim db As clsDatabase = gDatabase(parts(2))
            Select Case fn
                Case "COUNT"
                    Return db.intNumrec.ToString
                Case "READ"
                    Dim recnum As Integer = If(parts.Length > 4 AndAlso IsNumeric(parts(4)), CInt(parts(4)) - 1, CInt(db.intCurrentRecord))
                    Return db.rsTable1.Rows(recnum)(parts(3)).ToString
                Case "RECORD", "ALL"
                    Dim html As Boolean = parts(3).ToUpper = "HTML"
                    Dim rows As IEnumerable(Of DataRow) = If(fn = "ALL", db.rsTable1.Rows.Cast(Of DataRow), {db.rsTable1.Rows(CInt(db.intCurrentRecord))})
                    Dim sb As New Text.StringBuilder
                    If html Then sb.Append("<table><tr>" & String.Concat(db.rsTable1.Columns.Cast(Of DataColumn).Select(Function(c) "<th>" & Net.WebUtility.HtmlEncode(c.ColumnName) & "</th>")) & "</tr>")
                    For Each r As DataRow In rows
                        If html Then
                            sb.Append("<tr>" & String.Concat(r.ItemArray.Select(Function(v) "<td>" & Net.WebUtility.HtmlEncode(v.ToString) & "</td>")) & "</tr>")
                        Else
                            sb.Append(String.Join(parts(3), r.ItemArray.Select(Function(v) v.ToString)) & If(fn = "ALL", vbCrLf, ""))
                        End If
                    Next
                    If html Then sb.Append("</table>")
                    Return sb.ToString
                Case "LIST"
                    Return String.Join(If(parts.Length > 4, parts(4), ","), db.rsTable1.Rows.Cast(Of DataRow).Select(Function(r) r(parts(3)).ToString))
                Case "QUERY"
                    If Not db.Query(parts(3)) OrElse db.ReadDataset.Tables.Count = 0 OrElse db.ReadDataset.Tables(0).Rows.Count = 0 Then Return ""
                    Return db.ReadDataset.Tables(0).Rows(0)(parts(4)).ToString
            End Select
        Catch ex As Exception
            LogMessage(">>> WARNING in rsCommandInterpreter: " & ex.Message, LogMessageEnum.eWarning, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' rsGetTables/rsGetTable/rsGetColumns: the schema of handle (1) as the record set of handle (2)
    ''' (a table's rows for rsGetTable).
    ''' </summary>
    Private Sub rsGetTables(strHandle As String, strOutput As String)
        If Not HandleUsed(strHandle) Then LogMessage(">>> ERROR in rsGetTables: handle [" & strHandle & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        SaveToRecordHandle(strOutput, gDatabase(strHandle).SchemaTables, strOutput)
    End Sub

    Private Sub rsGetColumns(strHandle As String, strOutput As String, strTable As String)
        If Not HandleUsed(strHandle) Then LogMessage(">>> ERROR in rsGetColumns: handle [" & strHandle & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        SaveToRecordHandle(strOutput, gDatabase(strHandle).SchemaColumns(strTable), strOutput)
    End Sub

    Private Sub rsGetTable(strHandle As String, strOutput As String, strTable As String)
        If Not HandleUsed(strHandle) Then LogMessage(">>> ERROR in rsGetTable: handle [" & strHandle & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        Dim db As clsDatabase = gDatabase(strHandle)
        If Not db.Query("SELECT * FROM " & strTable) Then LogMessage(">>> ERROR in rsGetTable: " & db.ErrorMessage, LogMessageEnum.eError, True) : Exit Sub
        SaveToRecordHandle(strOutput, If(db.dbDriver = DatabaseDriver.dbText, db.Read(), db.ReadDataset.Tables(0)), strTable)
    End Sub

    ''' <summary>
    ''' rsOutput2Log: (1) handle, (3) delimiter, (4) column names first, (5) line numbers.
    ''' </summary>
    Private Sub rsOutput2Log(Data() As String)
        ReDim Preserve Data(5)
        Dim db As clsDatabase = RecordHandle(Data(1), "rsOutput2Log")
        If db Is Nothing Then Exit Sub
        Dim sep As String = If(Data(3) = "", ";", ReplaceData(Data(3)))
        If Data(4) = "1" Then LogMessage(String.Join(sep, db.rsTable1.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)), LogMessageEnum.eNormal, True)
        For i As Integer = 0 To db.rsTable1.Rows.Count - 1
            LogMessage(If(Data(5) = "1", (i + 1).ToString & sep, "") & String.Join(sep, db.rsTable1.Rows(i).ItemArray.Select(Function(v) v.ToString)), LogMessageEnum.eNormal, True)
        Next
    End Sub

    ''' <summary>
    ''' rsOutput2File, as frmCommandrsOutput2File writes it: the text (10-17, 51 folder, 52 encoding), Excel
    ''' (27-37, 48 cell type), XML (41-44) and JSON (55-57) parts; the Word output needs Office and is refused.
    ''' </summary>
    Private Sub rsOutput2File(Data() As String)
        ReDim Preserve Data(70)
        Dim db As clsDatabase = RecordHandle(Data(1), "rsOutput2File")
        If db Is Nothing Then Exit Sub
        Dim t As DataTable = db.rsTable1
        Try
            If Data(10) = "1" Then
                Dim sep As String = ReplaceData(Data(12))
                Dim fixedLengths() As String = Data(6).Split({MASTER_SEP_6}, StringSplitOptions.RemoveEmptyEntries)
                If Data(51) = "1" Then Directory.CreateDirectory(Path.GetDirectoryName(Data(11)))
                Using w As New StreamWriter(Data(11), Data(13) <> "1", GetEncoding(If(Data(52) = "", "Default", Data(52))))
                    If Data(14) <> "" Then w.Write(ReplaceData(Data(14)))
                    If Data(4) = "1" Then w.Write(String.Join(sep, t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)) & ReplaceData(Data(15)) & vbCrLf)
                    For i As Integer = 0 To t.Rows.Count - 1
                        Dim values = t.Rows(i).ItemArray.Select(Function(v, c) If(Data(3) = "1" AndAlso c < fixedLengths.Length AndAlso IsNumeric(fixedLengths(c)), v.ToString.PadRight(CInt(fixedLengths(c))).Substring(0, CInt(fixedLengths(c))), v.ToString))
                        w.Write(If(Data(5) = "1", (i + 1).ToString & sep, "") & String.Join(sep, values) & ReplaceData(Data(15)) & vbCrLf)
                    Next
                    If Data(16) <> "" Then w.Write(ReplaceData(Data(16)))
                    If Data(17) <> "" Then w.Write(ReplaceData(Data(17)))
                End Using
                LogMessage(" • written " & t.Rows.Count.ToString & " records to [" & Data(11) & "]", LogMessageEnum.eNormal, gAutoLog)
            End If
            If Data(18) = "1" Then LogMessage(">>> ERROR in rsOutput2File: Word output needs Microsoft Office, which is not available", LogMessageEnum.eError, True)
            If Data(27) = "1" Then
                Dim xls As New clsExcel
                Dim ok As Boolean = If(Data(30) = "1" AndAlso FileExists(Data(28)), xls.OpenDocument(Data(28), Data(29), Data(31) = "1", False, False, "", False, "AUTODETECT"), xls.CreateDocument(If(Data(29) = "", "Sheet1", Data(29))))
                If ok Then
                    If Data(37) = "1" Then xls.ClearCells(Data(35), Data(36))
                    Dim startRow As Integer = If(IsNumeric(Data(34)), CInt(Data(34)), 1)
                    If Data(4) = "1" Then
                        For c As Integer = 0 To t.Columns.Count - 1
                            xls.UpdateCell(startRow, c + 1, t.Columns(c).ColumnName, "NORMAL")
                        Next
                        startRow += 1
                    End If
                    For r As Integer = 0 To t.Rows.Count - 1
                        For c As Integer = 0 To t.Columns.Count - 1
                            xls.UpdateCellAutoDetect(startRow + r, c + 1, t.Rows(r)(c).ToString, If(Data(48) = "", "DETECT", Data(48)))
                        Next
                    Next
                    If xls.SaveDocument(Data(28)) Then LogMessage(" • written " & t.Rows.Count.ToString & " records to [" & Data(28) & "]", LogMessageEnum.eNormal, gAutoLog)
                End If
            End If
            If Data(41) = "1" Then
                Dim copy As DataTable = t.Copy
                If copy.TableName = "" Then copy.TableName = Data(1)
                copy.WriteXml(Data(42), If(Data(44) = "1", XmlWriteMode.WriteSchema, XmlWriteMode.IgnoreSchema))
                If Data(43) <> "" Then copy.WriteXmlSchema(Data(43))
                LogMessage(" • written " & t.Rows.Count.ToString & " records to [" & Data(42) & "]", LogMessageEnum.eNormal, gAutoLog)
            End If
            If Data(55) = "1" Then
                Dim rows = t.Rows.Cast(Of DataRow).Select(Function(r) t.Columns.Cast(Of DataColumn).ToDictionary(Function(c) c.ColumnName, Function(c) If(r.IsNull(c), Nothing, r(c))))
                File.WriteAllText(Data(56), New Web.Script.Serialization.JavaScriptSerializer With {.MaxJsonLength = Integer.MaxValue}.Serialize(rows), GetEncoding(If(Data(57) = "", "UTF8", Data(57))))
                LogMessage(" • written " & t.Rows.Count.ToString & " records to [" & Data(56) & "]", LogMessageEnum.eNormal, gAutoLog)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in rsOutput2File: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' rsExport2File: (1) handle, (2) format (CSV, HTML, XML, Excel2007, ...), (3) file, (4) create
    ''' the folder.
    ''' </summary>
    Private Sub rsExport2File(Data() As String)
        ReDim Preserve Data(4)
        Dim db As clsDatabase = RecordHandle(Data(1), "rsExport2File")
        If db Is Nothing Then Exit Sub
        Try
            If Data(4) = "1" Then Directory.CreateDirectory(Path.GetDirectoryName(Data(3)))
            db.ExportTo(CType([Enum].Parse(GetType(www.serviciipeweb.ro.iafblog.ExportDLL.ExportToFormat), Data(2), True), www.serviciipeweb.ro.iafblog.ExportDLL.ExportToFormat), Data(3))
            LogMessage(" • exported " & db.intNumrec.ToString & " records to [" & Data(3) & "]", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in rsExport2File: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' rsFileList: the files of the active workflow's file queue as the record set of handle (1);
    ''' (2) "1" lists all files, not only those still to run.
    ''' </summary>
    Private Sub rsFileList(strHandle As String, strAll As String)
        Try
            Dim view As DataView = gActiveWorkflow.FileQueue.DefaultView
            Dim t As DataTable = view.ToTable()
            If strAll <> "1" Then
                For i As Integer = gActiveWorkflow.CurrentFile - 1 To 0 Step -1
                    t.Rows.RemoveAt(i)
                Next
            End If
            SaveToRecordHandle(strHandle, t, strHandle)
        Catch ex As Exception
            LogMessage(">>> ERROR in rsFileList: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' rsReport: the workflows of this daemon (or all/one instance, (3)/(4)) with trigger, interval and
    ''' state, as the record set of handle (1); (2) skips disabled ones.
    ''' </summary>
    Private Sub rsReport(strHandle As String, strSkipDisabled As String, strScope As String, strInstance As String)
        Try
            Dim t As New DataTable(strHandle)
            For Each col In {"Daemon", "ID", "Name", "Trigger", "Interval", "Enabled", "LastRun"}
                t.Columns.Add(col)
            Next
            For Each wf As clsWorkflow In gWorkflows
                If strSkipDisabled = "1" AndAlso wf.Enabled <> enumEnabled.eEnabled Then Continue For
                t.Rows.Add(dInstance, wf.ID, wf.Name, wf.Trigger.ToString, wf.Interval, wf.Enabled.ToString, wf.EventTimer.ToString)
            Next
            If strScope = "SPECIFIC" AndAlso strInstance <> dInstance Then LogMessage(">>> WARNING in rsReport: only this daemon's workflows can be reported", LogMessageEnum.eWarning, True)
            SaveToRecordHandle(strHandle, t, strHandle)
        Catch ex As Exception
            LogMessage(">>> ERROR in rsReport: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' rsFunction: (1) input, (2) output handle, (3) function, (4)-(6) options. Cumul adds a running
    ''' total of field (4) in field (6), restarting when field (5) changes; GetPIDs lists the
    ''' processes whose name matches (4).
    ''' </summary>
    Private Sub rsFunction(Data() As String)
        ReDim Preserve Data(6)
        Try
            Select Case Data(3)
                Case "Cumul"
                    Dim db As clsDatabase = RecordHandle(Data(1), "rsFunction")
                    If db Is Nothing Then Exit Sub
                    Dim t As DataTable = db.rsTable1.Copy
                    If Not t.Columns.Contains(Data(6)) Then t.Columns.Add(Data(6), GetType(Double))
                    Dim total As Double = 0, lastKey As String = Nothing
                    For Each r As DataRow In t.Rows
                        If Data(5) <> "" AndAlso r(Data(5)).ToString <> lastKey Then total = 0 : lastKey = r(Data(5)).ToString
                        total += Val(If(t.Columns.Contains(Data(4)), r(Data(4)).ToString, Data(4)))
                        r(Data(6)) = total
                    Next
                    SaveToRecordHandle(Data(2), t, Data(2))
                Case "GetPIDs"
                    Dim t As New DataTable(Data(2))
                    t.Columns.Add("PID", GetType(Integer))
                    t.Columns.Add("Name")
                    For Each p As Process In Process.GetProcesses()
                        If Regex.IsMatch(p.ProcessName, Data(4), RegexOptions.IgnoreCase) Then t.Rows.Add(p.Id, p.ProcessName)
                    Next
                    SaveToRecordHandle(Data(2), t, Data(2))
                Case Else
                    LogMessage(">>> ERROR in rsFunction: unknown function [" & Data(3) & "]", LogMessageEnum.eError, True)
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in rsFunction: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' RSOUTPUT2DATABASE: the record set of (1) into table (3) of handle (2); (4) CREATE or APPEND,
    ''' (5) truncate first, (6)/(7) record-number column and its start, (9) column type
    ''' ("[SourceType]" keeps each column's type), (10)/(11) characters replaced in column names,
    ''' (12) bracket the names.
    ''' </summary>
    Private Sub Output2Database(Data() As String)
        ReDim Preserve Data(17)
        Dim src As clsDatabase = RecordHandle(Data(1), "Output2Database")
        If src Is Nothing Then Exit Sub
        If Not HandleUsed(Data(2)) Then LogMessage(">>> ERROR in Output2Database: handle [" & Data(2) & "] is not open", LogMessageEnum.eError, True) : Exit Sub
        Dim dest As clsDatabase = gDatabase(Data(2))
        Try
            Dim name = Function(col As String) As String
                           If Data(10) = "1" Then
                               For Each ch As Char In Data(11)
                                   col = col.Replace(ch, "_"c)
                               Next
                           End If
                           Return If(Data(12) = "1", "[" & col & "]", col)
                       End Function
            Dim cols As New List(Of String)
            If Data(6) <> "" Then cols.Add(name(Data(6)))
            cols.AddRange(src.rsTable1.Columns.Cast(Of DataColumn).Select(Function(c) name(c.ColumnName)))
            If Data(4) = "CREATE" Then
                dest.Query("DROP TABLE " & Data(3))
                Dim defs As New List(Of String)
                If Data(6) <> "" Then defs.Add(name(Data(6)) & " int")
                For Each c As DataColumn In src.rsTable1.Columns
                    defs.Add(name(c.ColumnName) & " " & If(Data(9) = "" OrElse Data(9) = "[SourceType]", GetDataType(c, dest.dbDriver), Data(9)))
                Next
                If Not dest.Query("CREATE TABLE " & Data(3) & " (" & String.Join(",", defs) & ")") Then
                    LogMessage(">>> ERROR in Output2Database: Could not create table! [" & dest.ErrorMessage & "]", LogMessageEnum.eError, True) : Exit Sub
                End If
            ElseIf Data(5) = "1" Then
                If Not dest.Query("DELETE FROM " & Data(3)) Then LogMessage(">>> ERROR in Output2Database: Could not truncate table! [" & dest.ErrorMessage & "]", LogMessageEnum.eError, True) : Exit Sub
            End If
            Dim sql As String = "INSERT INTO " & Data(3) & " (" & String.Join(",", cols) & ") VALUES (" & String.Join(",", cols.Select(Function(c, i) "{" & i.ToString & "}")) & ")"
            Dim recnum As Integer = If(IsNumeric(Data(7)), CInt(Data(7)), 1)
            Dim count As Integer = 0
            For Each r As DataRow In src.rsTable1.Rows
                Dim values As New List(Of Object)
                If Data(6) <> "" Then values.Add(recnum)
                values.AddRange(r.ItemArray.Select(Function(v) If(TypeOf v Is String, CObj(If(Data(15) = "1", ReplaceData(CStr(v)).Trim, ReplaceData(CStr(v)))), v)))
                If Not dbExecute(dest, sql, values.ToArray()) Then Exit Sub
                recnum += 1
                count += 1
            Next
            LogMessage(" • inserted " & count.ToString & " record(s) into " & Data(3), LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in Output2Database: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' WRITEBLOB2FILE: column (2) of the current record of (1) written as bytes to file (3).
    ''' </summary>
    Private Sub RunWriteBlob2File(Data() As String)
        ReDim Preserve Data(3)
        Dim db As clsDatabase = RecordHandle(Data(1), "WriteBlob2File")
        If db Is Nothing OrElse db.isEOF Then Exit Sub
        Try
            Dim value As Object = db.rsTable1.Rows(CInt(db.intCurrentRecord))(Data(2))
            File.WriteAllBytes(Data(3), If(TypeOf value Is Byte(), CType(value, Byte()), Text.Encoding.Default.GetBytes(value.ToString)))
            LogMessage(" • written [" & Data(3) & "]", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in WriteBlob2File: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

#Region "Import"

    ''' <summary>
    ''' EXCEL2DB / CSV2DB (as frmCommandExcel2DB writes it): sheet (2) of workbook or CSV (1) into the
    ''' record set of handle (4); (3) EXPORT (PIVOT is not supported), (5) skip the first row, (6) use
    ''' row (9) for the column names, (7) NULL for empty cells, (10) CSV separator, (11) parse numbers,
    ''' (12) encoding.
    ''' </summary>
    Private Sub RunExcel2DB(Data() As String)
        ReDim Preserve Data(12)
        Try
            If Data(3) = "PIVOT" Then LogMessage(">>> ERROR in Excel2DB: export to a pivot handle is not supported", LogMessageEnum.eError, True) : Exit Sub
            Dim isCsv As Boolean = Path.GetExtension(Data(1)).Equals(".csv", StringComparison.OrdinalIgnoreCase)
            Dim xls As New clsExcel
            If Not xls.OpenDocument(Data(1), Data(2), False, True, isCsv, Data(10), Data(11) = "1", If(Data(12) = "", "AUTODETECT", Data(12))) Then Exit Sub
            Dim rows As Integer = xls.GetRowCount(), cols As Integer = xls.GetColumnCount()
            Dim t As New DataTable(If(Data(2) = "", xls.sheetName, Data(2)))
            Dim namesRow As Integer = If(Data(6) = "1", If(IsNumeric(Data(9)), CInt(Data(9)), 1) - 1, -1)
            For c As Integer = 0 To cols
                t.Columns.Add(If(namesRow >= 0, xls.GetCellValue(namesRow, c), "F" & (c + 1).ToString))
            Next
            Dim first As Integer = If(namesRow >= 0, namesRow + 1, If(Data(5) = "1", 1, 0))
            For r As Integer = first To rows
                Dim values(cols) As Object
                For c As Integer = 0 To cols
                    Dim v As String = xls.GetCellValue(r, c)
                    values(c) = If(v = "" AndAlso Data(7) = "1", CObj(DBNull.Value), v)
                Next
                t.Rows.Add(values)
            Next
            SaveToRecordHandle(Data(4), t, t.TableName)
            LogMessage(" • imported " & t.Rows.Count.ToString & " rows into [" & Data(4) & "]", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in Excel2DB: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' XMLIMPORT: the tables of XML file (1) as record sets; the first table goes to handle (2), each
    ''' table also under handle (2) in its data set, names prefixed with (6)/(7).
    ''' </summary>
    Private Sub RunXMLimport(Data() As String)
        ReDim Preserve Data(10)
        Try
            Dim ds As New DataSet
            ds.ReadXml(Data(1))
            If ds.Tables.Count = 0 Then LogMessage(">>> WARNING in XMLimport: no tables in [" & Data(1) & "]", LogMessageEnum.eWarning, True) : Exit Sub
            For Each t As DataTable In ds.Tables
                For Each c As DataColumn In t.Columns
                    c.ColumnName = Data(7) & c.ColumnName
                Next
                SaveToRecordHandle(Data(2), t, Data(6) & t.TableName)
            Next
            SaveToRecordHandle(Data(2), ds.Tables(0), Data(6) & ds.Tables(0).TableName)
            LogMessage(" • imported " & ds.Tables.Count.ToString & " table(s) from [" & Data(1) & "]", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in XMLimport: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

End Module
