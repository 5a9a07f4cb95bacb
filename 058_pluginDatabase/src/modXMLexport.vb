''' <summary>
''' Exports rows from an external ODBC or SQL Server database into an XML text file, following a
''' per-configuration template called the tag tree, which is kept in the TAGTREE and IDLIST tables
''' of an internal store reached through the XMLEXPORT ODBC data source. RunXMLexport opens both
''' connections, LoadInternal fills the module-level xmlTagTree, and GenerateXML walks that tree
''' once. In the walk, QUERY and MOVENEXT entries form row loops over numbered recordsets, and every
''' other entry becomes one indented output line with its {n!Field} placeholders filled in by
''' CommandInterpreter. All routines share the module fields, so OpenInternal must succeed before
''' the load, save, copy or delete routines touch xmlInternal.
''' </summary>
Module modXMLexport

    ''' <summary>
    ''' Connection to the configuration store holding TAGTREE and IDLIST; OpenInternal replaces it
    ''' with a fresh instance each time.
    ''' </summary>
    Friend xmlInternal As New clsDatabase
    ''' <summary>
    ''' Connection to the source data; OpenExternal rebuilds it from the caller's Data array with
    ''' either the SQL Server or the ODBC driver.
    ''' </summary>
    Friend xmlExternal As New clsDatabase
    ''' <summary>
    ''' Configuration currently loaded or saved; 0 means none, and LoadInternal turns 0 into the
    ''' next free ID.
    ''' </summary>
    Friend xmlDatabaseID As Integer
    Friend xmlDatabaseDESC As String
    ''' <summary>
    ''' Only gates error logging in SaveInternal and the quote converters; RunXMLexport clears it.
    ''' </summary>
    Friend xmlIsRunning As Boolean
    ''' <summary>
    ''' Ordered clsTagTree items, 1-based like every VB Collection; the position doubles as rIndex
    ''' when saved.
    ''' </summary>
    Friend xmlTagTree As New Collection
    Friend xmlConvertList As New Collection

    ''' <summary>
    ''' Entry point: checks the configuration ID, opens the internal and external connections, loads
    ''' the tag tree and writes the XML file. Data(5) is the output path, Data(6) the configuration
    ''' ID, Data(7) selects the driver, Data(1)-(4) or (8)-(13) carry connection settings and
    ''' Data(14) the encoding name.
    ''' </summary>
    Friend Sub RunXMLexport(ByVal Data() As String, ByVal DataOrg() As String)

        Try
            ' Default encoding when not set
            If Data(14) = "" Then Data(14) = "Default"

            ' A non-numeric Data(6) makes Integer.Parse throw, which the outer Catch logs under
            ' gCommandName.
            If Not Data(6) = "" Then xmlDatabaseID = Integer.Parse(Data(6)) Else xmlDatabaseID = 0

            If xmlDatabaseID <= 0 Then
                LogMessage(">>> ERROR: No valid XML Configuration selected!", LogMessageEnum.eError, True)
                Exit Sub
            End If
            ' Clearing the description makes LoadInternal assign "New Configuration-<id>" during
            ' every export.
            xmlDatabaseDESC = ""
            xmlIsRunning = False

            LogMessage("-- Connect databases.....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If OpenInternal() = False Then
                LogMessage(">>> ERROR opening internal database: " & xmlInternal.ErrorMessage, LogMessageEnum.eError, True)
                Exit Sub
            End If
            If OpenExternal(Data) = False Then
                LogMessage(">>> ERROR opening external database: " & xmlExternal.ErrorMessage, LogMessageEnum.eError, True)
                ' The internal connection is already open here, so it is closed before leaving.
                xmlInternal.Close()
                Exit Sub
            End If

            LogMessage("-- Load database.....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LoadInternal()

            LogMessage("-- Generating XML-file [" & Data(5) & "].....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            GenerateXML(Data(5), Data(14))

            ' Both fields are set to Nothing after closing, so any later use needs OpenInternal or
            ' OpenExternal to build new instances first.
            xmlInternal.Close()
            xmlInternal = Nothing
            xmlExternal.Close()
            xmlExternal = Nothing

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the whole document in memory and writes it only at the end, so a failure anywhere
    ''' before the write leaves no new file. First pass sizes the recordset slots; second pass
    ''' interprets tags in order, jumping backwards to form loops.
    ''' </summary>
    Private Sub GenerateXML(ByVal XMLfile As String, ByVal strEncoding As String)
        Dim sbBuffer As New Text.StringBuilder("")
        Dim intRS As Integer
        Dim strQuery As String
        Dim strTAG() As String
        Dim strBuf() As String
        Dim intStaticBuffer As Integer = 0
        Dim i As Integer
        Dim bIsEmpty As Boolean
        Dim intSkipEmptyRS As Integer

        Try

            ' first run through the tagtree locating the queries to find out how many recordset to reserve
            For i = 1 To xmlTagTree.Count
                ' Tags look like "QUERY:<n>:<sql>". The slot count is the highest n, not the
                ' number of queries: QUERY:1 and QUERY:3 reserve 3.
                If Microsoft.VisualBasic.Left(CType(xmlTagTree.Item(i), clsTagTree).Tag, 6).ToUpper = "QUERY:" Then
                    strBuf = CType(xmlTagTree.Item(i), clsTagTree).Tag.ToString.Split(CChar(":"))
                    If Integer.Parse(strBuf(1)) > intStaticBuffer Then intStaticBuffer = Integer.Parse(strBuf(1))
                End If
            Next
            LogMessage(" • reserving " & intStaticBuffer.ToString & " recordsets", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' Slots must exist before QueryIndex stores readers by number; only the two XML
            ' drivers are handled.
            Select Case xmlExternal.dbDriver
                Case DatabaseDriver.dbODBCxml
                    xmlExternal.dbCONOdbcXML.RedimQuery(intStaticBuffer)
                Case DatabaseDriver.dbSQLSERVERxml
                    xmlExternal.dbCONSqlserverXML.RedimQuery(intStaticBuffer)
            End Select

            ' run through the database...
            LogMessage("-- Starting export", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            For i = 1 To xmlTagTree.Count

                ' Skip mode: after an empty query every tag is ignored, including nested queries
                ' and plain lines, until the MOVENEXT with the same recordset number.
                If bIsEmpty Then
                    ' if we have a empty query, skip to movenext tag, this saves time on huge databases
                    If Microsoft.VisualBasic.Left(CType(xmlTagTree.Item(i), clsTagTree).Tag, 8).ToUpper = "MOVENEXT" Then
                        strBuf = CType(xmlTagTree.Item(i), clsTagTree).Tag.Split(CChar(":"))
                        ' The matching MOVENEXT only ends skip mode and is not executed, so the
                        ' empty query does not loop.
                        If Integer.Parse(strBuf(1)) = intSkipEmptyRS Then bIsEmpty = False
                    End If

                Else
                    If Microsoft.VisualBasic.Left(CType(xmlTagTree.Item(i), clsTagTree).Tag, 6).ToUpper = "QUERY:" Then
                        strBuf = CType(xmlTagTree.Item(i), clsTagTree).Tag.Split(CChar(":"))
                        ' The number picks the reader slot. The SQL is the third colon-separated
                        ' part, and its placeholders are filled from the current rows of
                        ' recordsets opened earlier in the tree.
                        intRS = Integer.Parse(strBuf(1))
                        strQuery = strBuf(2)
                        Select Case xmlExternal.dbDriver
                            Case DatabaseDriver.dbODBCxml
                                ' QueryInterpreter must run now, while the outer recordsets sit on
                                ' the rows this iteration belongs to.
                                xmlExternal.dbCONOdbcXML.QueryIndex(QueryInterpreter(strQuery), intRS)
                                If Not xmlExternal.dbCONOdbcXML.ReadIndex(intRS).HasRows Then
                                    ' if the recordset is empty skip to the end of the query
                                    bIsEmpty = True
                                    intSkipEmptyRS = intRS
                                    LogMessage(" • empty Recordset-" & intRS.ToString & "! Skipping to end of query...", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                Else
                                    ' Moves onto the first row so placeholders in the following
                                    ' tags read real values.
                                    xmlExternal.dbCONOdbcXML.ReadIndex(intRS).Read()
                                End If
                            Case DatabaseDriver.dbSQLSERVERxml
                                xmlExternal.dbCONSqlserverXML.QueryIndex(QueryInterpreter(strQuery), intRS)
                                If Not xmlExternal.dbCONSqlserverXML.ReadIndex(intRS).HasRows Then
                                    ' if the recordset is empty skip to the end of the query
                                    bIsEmpty = True
                                    intSkipEmptyRS = intRS
                                    LogMessage(" • empty Recordset-" & intRS.ToString & "! Skipping to end of query...", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                Else
                                    xmlExternal.dbCONSqlserverXML.ReadIndex(intRS).Read()
                                End If
                        End Select

                    ElseIf Microsoft.VisualBasic.Left(CType(xmlTagTree.Item(i), clsTagTree).Tag, 8).ToUpper = "MOVENEXT" Then
                        ' "MOVENEXT:<n>" closes the loop of recordset n.
                        strBuf = CType(xmlTagTree.Item(i), clsTagTree).Tag.Split(CChar(":"))
                        Select Case xmlExternal.dbDriver
                            Case DatabaseDriver.dbODBCxml
                                ' If another row exists, i is set to the first QUERY tag with the
                                ' same number. The For's Next then adds one, so the walk resumes
                                ' at the tag after that QUERY without re-running the query. When
                                ' Read returns False, the walk simply carries on past this tag.
                                If xmlExternal.dbCONOdbcXML.ReadIndex(Integer.Parse(strBuf(1))).Read() Then
                                    For intCounter As Integer = 1 To xmlTagTree.Count
                                        If Microsoft.VisualBasic.Left(CType(xmlTagTree.Item(intCounter), clsTagTree).Tag, 6).ToUpper = "QUERY:" Then
                                            strTAG = CType(xmlTagTree.Item(intCounter), clsTagTree).Tag.Split(CChar(":"))
                                            ' Numbers are compared as text, so "1" and "01" do not
                                            ' match.
                                            If strBuf(1) = strTAG(1) Then
                                                i = intCounter
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                            Case DatabaseDriver.dbSQLSERVERxml
                                If xmlExternal.dbCONSqlserverXML.ReadIndex(Integer.Parse(strBuf(1))).Read() Then
                                    For intCounter As Integer = 1 To xmlTagTree.Count
                                        If Microsoft.VisualBasic.Left(CType(xmlTagTree.Item(intCounter), clsTagTree).Tag, 6).ToUpper = "QUERY:" Then
                                            strTAG = CType(xmlTagTree.Item(intCounter), clsTagTree).Tag.Split(CChar(":"))
                                            If strBuf(1) = strTAG(1) Then
                                                i = intCounter
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                        End Select

                    Else
                        ' Three spaces per level below 1: Offset 3 gives 6 spaces, while Offset 1
                        ' (or less) runs the loop zero times.
                        For x As Integer = 1 To (CType(xmlTagTree.Item(i), clsTagTree).Offset - 1) * 3
                            sbBuffer.Append(" ")
                        Next
                        ' A line that CommandInterpreter turns into "" after an error still gets
                        ' its newline.
                        sbBuffer.Append(CommandInterpreter(CType(xmlTagTree.Item(i), clsTagTree).Tag))
                        sbBuffer.Append(vbNewLine)

                    End If
                End If
            Next

            ' False overwrites any existing file. GetEncoding maps the name from Data(14) to the
            ' writer's encoding.
            Using sw As New IO.StreamWriter(XMLfile, False, GetEncoding(strEncoding, ""))
                sw.Write(sbBuffer.ToString)
            End Using

            LogMessage("-- Export complete", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in GenerateXML: " & ex.Message, LogMessageEnum.eError, True)

        End Try
    End Sub

    ''' <summary>
    ''' Copies the tag text character by character, replacing each {n!Field} with the escaped value
    ''' from the current row of recordset n. If any placeholder is null or empty, the whole line
    ''' collapses into a self-closing element instead.
    ''' </summary>
    Private Function CommandInterpreter(ByVal CommandString As String) As String
        Dim strBuffer As String
        Dim strFieldname As String
        Dim strFileBuffer As String
        Dim intRecordsetnumber As Integer
        Dim strFieldvalue As String = ""
        Dim bIsEmpty As Boolean

        Try

            With CommandString
                For y As Integer = 1 To .Length
                    ' Collects the text between "{" and the next "}". Setting y to the brace
                    ' position makes the outer loop continue after it.
                    If .Substring(y - 1, 1) = "{" Then
                        strBuffer = ""
                        For z As Integer = y + 1 To .Length
                            If .Substring(z - 1, 1) = "}" Then
                                y = z
                                Exit For
                            Else
                                strBuffer &= .Substring(z - 1, 1)
                            End If
                        Next
                        ' Insert field here
                        Dim strTEMP() As String = strBuffer.Split(CChar("!"))
                        ' Placeholder text must be "<number>!<fieldname>"; a missing "!" or a
                        ' non-numeric number throws, and the line becomes "".
                        intRecordsetnumber = Integer.Parse(strTEMP(0))
                        strFieldname = strTEMP(1)
                        bIsEmpty = False
                        Select Case xmlExternal.dbDriver
                            Case DatabaseDriver.dbODBCxml
                                If IsDBNull(xmlExternal.dbCONOdbcXML.ReadIndex(intRecordsetnumber)(strFieldname)) Then
                                    bIsEmpty = True
                                End If
                                ' DBNull and empty strings are both treated as empty.
                                If xmlExternal.dbCONOdbcXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString = "" Then
                                    bIsEmpty = True
                                End If
                                If bIsEmpty Then
                                    ' Returns everything before the first ">" plus " />":
                                    ' "<Name>{1!Name}</Name>" becomes "<Name />". Text already
                                    ' collected is discarded. With no ">" in the tag, the
                                    ' placeholder adds nothing and scanning continues.
                                    For z As Integer = 1 To .Length
                                        If .Substring(z - 1, 1) = ">" Then
                                            Return .Substring(0, z - 1) & " />"
                                        End If
                                    Next
                                Else
                                    ' The value goes through XmlTextWriter.WriteString into a temp
                                    ' file, which escapes characters such as &, < and > before the
                                    ' text is read back. For example, "A & B" comes back as "A
                                    ' &amp; B".
                                    strFileBuffer = IO.Path.GetTempFileName
                                    Using sw As New Xml.XmlTextWriter(strFileBuffer, System.Text.Encoding.Default)
                                        sw.WriteString(xmlExternal.dbCONOdbcXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString.Trim)
                                        sw.Flush()
                                        sw.Close()
                                    End Using
                                    Using sr As New IO.StreamReader(strFileBuffer, System.Text.Encoding.Default)
                                        strFieldvalue &= sr.ReadToEnd
                                    End Using
                                    ' Removes the temp file so each placeholder leaves none
                                    ' behind.
                                    If FileExists(strFileBuffer) Then IO.File.Delete(strFileBuffer)
                                End If

                            Case DatabaseDriver.dbSQLSERVERxml
                                If IsDBNull(xmlExternal.dbCONSqlserverXML.ReadIndex(intRecordsetnumber)(strFieldname)) Then
                                    bIsEmpty = True
                                End If
                                If xmlExternal.dbCONSqlserverXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString = "" Then
                                    bIsEmpty = True
                                End If
                                If bIsEmpty Then
                                    For z As Integer = 1 To .Length
                                        If .Substring(z - 1, 1) = ">" Then
                                            Return .Substring(0, z - 1) & " />"
                                        End If
                                    Next
                                Else
                                    strFileBuffer = IO.Path.GetTempFileName
                                    Using sw As New Xml.XmlTextWriter(strFileBuffer, System.Text.Encoding.Default)
                                        sw.WriteString(xmlExternal.dbCONSqlserverXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString.Trim)
                                        sw.Flush()
                                        sw.Close()
                                    End Using
                                    Using sr As New IO.StreamReader(strFileBuffer, System.Text.Encoding.Default)
                                        strFieldvalue &= sr.ReadToEnd
                                    End Using
                                    If FileExists(strFileBuffer) Then IO.File.Delete(strFileBuffer)
                                End If

                        End Select
                    Else
                        ' Characters outside braces are copied unchanged.
                        strFieldvalue &= .Substring(y - 1, 1)
                    End If
                Next
            End With
            Return strFieldvalue

        Catch ex As Exception
            LogMessage(">>> ERROR in CommandInterpreter: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        ' Reached only after an exception, so a failing line is emitted as empty.
        Return ""
    End Function

    ''' <summary>
    ''' Same placeholder scan as CommandInterpreter, but builds SQL text. Values are trimmed and
    ''' quote-doubled, not XML-escaped, and a null or empty value is left out rather than collapsing
    ''' the line.
    ''' </summary>
    Private Function QueryInterpreter(ByVal CommandString As String) As String
        Dim strBuffer As String
        Dim strFieldname As String
        Dim intRecordsetnumber As Integer
        Dim strFieldvalue As String = ""
        Dim bIsEmpty As Boolean

        Try

            With CommandString
                For y As Integer = 1 To .Length
                    If .Substring(y - 1, 1) = "{" Then
                        strBuffer = ""
                        For z As Integer = y + 1 To .Length
                            If .Substring(z - 1, 1) = "}" Then
                                y = z
                                Exit For
                            Else
                                strBuffer &= .Substring(z - 1, 1)
                            End If
                        Next
                        ' Insert field here
                        Dim strTEMP() As String = strBuffer.Split(CChar("!"))
                        intRecordsetnumber = Integer.Parse(strTEMP(0))
                        strFieldname = strTEMP(1)
                        bIsEmpty = False
                        Select Case xmlExternal.dbDriver
                            Case DatabaseDriver.dbODBCxml
                                If IsDBNull(xmlExternal.dbCONOdbcXML.ReadIndex(intRecordsetnumber)(strFieldname)) Then
                                    bIsEmpty = True
                                End If
                                If xmlExternal.dbCONOdbcXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString = "" Then
                                    bIsEmpty = True
                                End If
                                ' Continue For resumes the character scan after "}", so "WHERE
                                ' Name='{1!Name}'" with a null Name becomes "WHERE Name=''".
                                If bIsEmpty Then Continue For
                                ' Doubling single quotes keeps the value inside a SQL string
                                ' literal: O'Brien becomes O''Brien.
                                strFieldvalue &= Replace(xmlExternal.dbCONOdbcXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString.Trim, "'", "''")

                            Case DatabaseDriver.dbSQLSERVERxml
                                If IsDBNull(xmlExternal.dbCONSqlserverXML.ReadIndex(intRecordsetnumber)(strFieldname)) Then
                                    bIsEmpty = True
                                End If
                                If xmlExternal.dbCONSqlserverXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString = "" Then
                                    bIsEmpty = True
                                End If
                                If bIsEmpty Then Continue For
                                ' Same rules for the SQL Server reader.
                                strFieldvalue &= Replace(xmlExternal.dbCONSqlserverXML.ReadIndex(intRecordsetnumber)(strFieldname).ToString.Trim, "'", "''")

                        End Select
                    Else
                        strFieldvalue &= .Substring(y - 1, 1)
                    End If
                Next
            End With
            Return strFieldvalue

        Catch ex As Exception
            LogMessage(">>> ERROR in QueryInterpreter: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

    ' ----------------------------------------------------------------------
    ' CONNECT
    ' ----------------------------------------------------------------------

    Friend Function OpenInternal(ByVal Optional bInteractive As Boolean = False) As Boolean
        ' Connects to the XMLEXPORT data source through the export ODBC driver. Failure is shown
        ' in a dialog when interactive and logged otherwise; exceptions are always logged and
        ' return False.
        Try
            xmlInternal = New clsDatabase
            xmlInternal.dbDriver = DatabaseDriver.dbExportODBC
            xmlInternal.dbCONexportODBC = New DatabaseODBCexport
            xmlInternal.dbCONexportODBC.DataSource = "XMLEXPORT"

            If xmlInternal.Open Then
                Return True
            End If
            If bInteractive Then
                MessageBox.Show(xmlInternal.ErrorMessage, "OpenInternal", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                LogMessage(">>> ERROR in OpenInternal: " & xmlInternal.ErrorMessage, LogMessageEnum.eError, True)
            End If
            Return False

        Catch ex As Exception
            LogMessage(">>> ERROR in OpenInternal: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The driver choice is an exact, case-sensitive match on "SQLserver"; any other value,
    ''' including empty, selects ODBC with Data(1)-(4).
    ''' </summary>
    Friend Function OpenExternal(ByVal Data() As String) As Boolean
        Dim strDriver As String

        Try
            xmlExternal = New clsDatabase
            strDriver = Data(7)
            If strDriver = "SQLserver" Then
                xmlExternal.dbDriver = DatabaseDriver.dbSQLSERVERxml
                xmlExternal.dbCONSqlserverXML.Server = Data(8)
                xmlExternal.dbCONSqlserverXML.Database = Data(9)
                xmlExternal.dbCONSqlserverXML.Username = Data(10)
                xmlExternal.dbCONSqlserverXML.Password = Data(11)
                ' CBool on text accepts "True"/"False" (or numbers); any other text throws and
                ' OpenExternal returns False.
                xmlExternal.dbCONSqlserverXML.UseLogonIdentity = CBool(Data(12))
                xmlExternal.dbCONSqlserverXML.PersisSecurityInfo = CBool(Data(13))
                ' Both drivers get fixed 30-second query and connection timeouts.
                xmlExternal.dbCONSqlserverXML.QueryTimeout = 30
                xmlExternal.dbCONSqlserverXML.ConnectionTimeout = 30
            Else
                xmlExternal.dbDriver = DatabaseDriver.dbODBCxml
                xmlExternal.dbCONOdbcXML.DataSource = Data(1)
                xmlExternal.dbCONOdbcXML.Username = Data(2)
                xmlExternal.dbCONOdbcXML.Password = Data(3)
                xmlExternal.dbCONOdbcXML.Database = Data(4)
                xmlExternal.dbCONOdbcXML.QueryTimeout = 30
                xmlExternal.dbCONOdbcXML.ConnectionTimeout = 30
            End If
            Return xmlExternal.Open

        Catch ex As Exception
            LogMessage(">>> ERROR in OpenExternal: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ' ----------------------------------------------------------------------
    ' DATA
    ' ----------------------------------------------------------------------

    Friend Function CheckDatabaseID(ByVal TestID As Integer) As Boolean
        Dim bTemp As Boolean

        ' True only if the internal connection is open, the query succeeds and TAGTREE has rows
        ' for TestID. Any exception, including xmlInternal being Nothing after an export, yields
        ' False.
        Try
            If xmlInternal.isOpen AndAlso xmlInternal.Query("SELECT * FROM TAGTREE WHERE DatabaseID=" & TestID.ToString) Then
                Select Case xmlInternal.dbDriver
                    Case DatabaseDriver.dbExportODBC
                        bTemp = xmlInternal.dbCONexportODBC.Read.HasRows
                    Case DatabaseDriver.dbExportSQLSERVER
                        bTemp = xmlInternal.dbCONexportSQLserver.Read.HasRows
                End Select
            End If

        Catch ex As Exception
            bTemp = False
        End Try
        Return bTemp
    End Function

    ''' <summary>
    ''' Replaces xmlTagTree with the stored rows of xmlDatabaseID in rIndex order, decoding the
    ''' quote entities that SaveInternal wrote. It also assigns a new ID and a default description
    ''' when needed.
    ''' </summary>
    Friend Sub LoadInternal()

        Try
            ' Initialize
            xmlTagTree = New Collection

            ' Load from database
            If xmlInternal.Query("SELECT * FROM TAGTREE WHERE DatabaseID=" & xmlDatabaseID.ToString & " ORDER BY rIndex") Then
                Select Case xmlInternal.dbDriver
                    Case DatabaseDriver.dbExportODBC
                        While xmlInternal.dbCONexportODBC.Read.Read
                            ' Each row becomes one clsTagTree holding its indentation Offset and
                            ' decoded Tag text.
                            Dim o As New clsTagTree
                            o.Offset = CInt(xmlInternal.dbCONexportODBC.Read.Item("Offset"))
                            o.Tag = QuoteConvertOUT(xmlInternal.dbCONexportODBC.Read.Item("Tag").ToString)
                            xmlTagTree.Add(o)
                        End While

                    Case DatabaseDriver.dbExportSQLSERVER
                        While xmlInternal.dbCONexportSQLserver.Read.Read
                            Dim o As New clsTagTree
                            o.Offset = CInt(xmlInternal.dbCONexportSQLserver.Read.Item("Offset"))
                            o.Tag = QuoteConvertOUT(xmlInternal.dbCONexportSQLserver.Read.Item("Tag").ToString)
                            xmlTagTree.Add(o)
                        End While

                End Select
            End If

            ' If new configuration, generate new ID
            If xmlDatabaseID = 0 Then
                ' Next ID is the highest in IDLIST plus one: highest 7 gives 8 and "New
                ' Configuration-8". With IDLIST empty the ID stays 0.
                If xmlInternal.Query("SELECT TOP 1 DatabaseID FROM IDLIST ORDER BY DatabaseID DESC") Then
                    Select Case xmlInternal.dbDriver
                        Case DatabaseDriver.dbExportODBC
                            If xmlInternal.dbCONexportODBC.Read.Read Then
                                xmlDatabaseID = CInt(xmlInternal.dbCONexportODBC.Read.Item("DatabaseID")) + 1
                            End If
                        Case DatabaseDriver.dbExportSQLSERVER
                            If xmlInternal.dbCONexportSQLserver.Read.Read Then
                                xmlDatabaseID = CInt(xmlInternal.dbCONexportSQLserver.Read.Item("DatabaseID")) + 1
                            End If
                    End Select
                End If
                xmlDatabaseDESC = "New Configuration-" & xmlDatabaseID.ToString
            End If

            ' Check nothing
            If xmlDatabaseDESC = "" Then
                ' A loaded configuration without a description gets the same default text with its
                ' ID.
                xmlDatabaseDESC = "New Configuration-" & xmlDatabaseID.ToString
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in LoadInternal: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the configuration completely: all TAGTREE rows for the ID are deleted, then
    ''' reinserted with rIndex 1..Count in collection order. An IDLIST entry is added only if the ID
    ''' has none yet.
    ''' </summary>
    Friend Sub SaveInternal()
        Try
            xmlInternal.Query("DELETE FROM TAGTREE WHERE DatabaseID=" & xmlDatabaseID.ToString)
            For i As Integer = 1 To xmlTagTree.Count
                ' Tag quotes become entities before insertion, which also keeps a single quote
                ' from ending the SQL literal.
                xmlInternal.Query("INSERT INTO TAGTREE (DatabaseID,rIndex,Offset,Tag) VALUES (" & xmlDatabaseID.ToString & "," & i.ToString & _
                                  ",'" & CType(xmlTagTree.Item(i), clsTagTree).Offset.ToString & _
                                  "','" & QuoteConvertIN(CType(xmlTagTree.Item(i), clsTagTree).Tag) & "')")
            Next
            ' Only save if something is there
            If xmlTagTree.Count > 0 Then
                ' The HasRows check below reads the reader this query leaves on the connection.
                xmlInternal.Query("SELECT * FROM IDLIST WHERE DatabaseID=" & xmlDatabaseID.ToString)
                Select Case xmlInternal.dbDriver
                    Case DatabaseDriver.dbExportODBC
                        If Not xmlInternal.dbCONexportODBC.Read.HasRows Then
                            If xmlDatabaseDESC = "" Then xmlDatabaseDESC = "New Configuration"
                            xmlInternal.Query("INSERT INTO IDLIST (DatabaseID,Description) VALUES (" & xmlDatabaseID.ToString & ",'" & Replace(xmlDatabaseDESC, "'", "''") & "')")
                        End If
                    Case DatabaseDriver.dbExportSQLSERVER
                        If Not xmlInternal.dbCONexportSQLserver.Read.HasRows Then
                            If xmlDatabaseDESC = "" Then xmlDatabaseDESC = "New Configuration"
                            xmlInternal.Query("INSERT INTO IDLIST (DatabaseID,Description) VALUES (" & xmlDatabaseID.ToString & ",'" & Replace(xmlDatabaseDESC, "'", "''") & "')")
                        End If
                End Select
            Else
                ' With an empty tree, the TAGTREE rows are already gone; the IDLIST row is removed
                ' and the module reset to no configuration.
                MessageBox.Show("NOTE: Configuration is empty and has not been saved!", "Configuration Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Delete the empty configuration from IDLIST
                xmlInternal.Query("DELETE * FROM IDLIST WHERE DatabaseID=" & xmlDatabaseID.ToString)
                xmlDatabaseID = 0
                xmlDatabaseDESC = ""
            End If

        Catch ex As Exception
            ' Errors are swallowed silently unless xmlIsRunning is set.
            If xmlIsRunning Then
                LogMessage(">>> ERROR in SaveInternal: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores quotes as entities: &lt;a t="x's"&gt; becomes &lt;a
    ''' t=&amp;quot;x&amp;apos;s&amp;quot;&gt;. QuoteConvertOUT reverses this on load.
    ''' </summary>
    Private Function QuoteConvertIN(ByVal INstring As String) As String
        Try
            Dim strTEMP As String
            strTEMP = Replace(INstring, "'", "&apos;")
            strTEMP = Replace(strTEMP, """", "&quot;")
            Return strTEMP

        Catch ex As Exception
            If xmlIsRunning Then
                LogMessage(">>> ERROR in QuoteConvertIN: " & ex.Message, LogMessageEnum.eError, True)
            End If
            Return INstring
        End Try
    End Function

    ''' <summary>
    ''' Inverse of QuoteConvertIN. A tag that already held the literal text &amp;apos; or &amp;quot;
    ''' is loaded back as a plain quote.
    ''' </summary>
    Private Function QuoteConvertOUT(ByVal INstring As String) As String
        Try
            Dim strTEMP As String
            strTEMP = Replace(INstring, "&apos;", "'")
            strTEMP = Replace(strTEMP, "&quot;", """")
            Return strTEMP

        Catch ex As Exception
            If xmlIsRunning Then
                LogMessage(">>> ERROR in QuoteConvertOUT: " & ex.Message, LogMessageEnum.eError, True)
            End If
            Return INstring
        End Try
    End Function

    ''' <summary>
    ''' Loads the current configuration's tree, moves it to the highest ID plus one, prefixes the
    ''' description and saves it there. Description "Orders" with highest ID 7 becomes ID 8 "Copy of
    ''' Orders"; since 8 has no IDLIST row yet, SaveInternal inserts one.
    ''' </summary>
    Friend Sub Copy2New()
        LoadInternal()
        xmlInternal.Query("SELECT TOP 1 DatabaseID FROM IDLIST ORDER BY DatabaseID DESC")
        Select Case xmlInternal.dbDriver
            Case DatabaseDriver.dbExportODBC
                If xmlInternal.dbCONexportODBC.Read.Read Then
                    xmlDatabaseID = CInt(xmlInternal.dbCONexportODBC.Read.Item("DatabaseID")) + 1
                End If
            Case DatabaseDriver.dbExportSQLSERVER
                If xmlInternal.dbCONexportSQLserver.Read.Read Then
                    xmlDatabaseID = CInt(xmlInternal.dbCONexportSQLserver.Read.Item("DatabaseID")) + 1
                End If
        End Select
        xmlDatabaseDESC = "Copy of " & xmlDatabaseDESC
        SaveInternal()
    End Sub

    ''' <summary>
    ''' Removes both the tag rows and the IDLIST entry of the current ID. xmlDatabaseID is left
    ''' unchanged, and exceptions are ignored.
    ''' </summary>
    Friend Sub DeleteDatabaseID()
        Try
            xmlInternal.Query("DELETE FROM TAGTREE WHERE DatabaseID=" & xmlDatabaseID.ToString)
            xmlInternal.Query("DELETE FROM IDLIST WHERE DatabaseID=" & xmlDatabaseID.ToString)

        Catch ex As Exception
        End Try
    End Sub

End Module
