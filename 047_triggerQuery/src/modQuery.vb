' Runs a trigger's database check: TriggerQuery reads the driver name and settings from a
' positional string array, turns the stored query text into a list of statements, opens the
' matching database wrapper and tests each statement's result. GetQueries strips comments through
' QueryToRaw, which uses an ActiproSoftware SyntaxEditor lexer unless the text is private XML. It
' then splits the lines into statements at ';' or 'GO' terminators. The statement list lives in
' the module field lQueries, which TriggerQuery fills before dispatching and clears in its Finally
' block, so the Open* functions only have statements to run during a TriggerQuery call. Each Open*
' function applies ProcesData's row-count or column-value test to the result sets and returns the
' outcome, while RemoteAlive and RemoteDie serve the remote control connection held by frmMain.
Imports System.Xml
Imports ActiproSoftware.SyntaxEditor
Imports System.Reflection
Imports wcfRemoteControl

Module modQuery
    ''' <summary>
    ''' Statement list for the current TriggerQuery call, read by each Open* function and reset to
    ''' Nothing when TriggerQuery ends. Nothing means GetQueries found no query text or failed; in
    ''' that case the Open* functions run nothing and return False.
    ''' </summary>
    Private lQueries As Collection

    Public gSchemaFolder As String = ""
    ''' <summary>
    ''' Must be True, together with a non-null frmMain.server, before RemoteAlive sends its ping.
    ''' </summary>
    Friend gRemoteConnected As Boolean = False
    Friend gDSNlist As String = ""
    Friend gSchemaEntries As String = ""

    ''' <summary>
    ''' Data is a positional array. Index 1 names the driver, 17 holds the query text, 24 and 25
    ''' hold the connection and query timeouts, and 18 to 23 describe the test ProcesData applies;
    ''' the other indices hold driver-specific connection settings. Returns the chosen Open*
    ''' function's result, or False on an unknown driver or an exception.
    ''' </summary>
    Friend Function TriggerQuery(ByVal Data() As String) As Boolean
        Try
            '
            'Trigger kann keine interaktive Abfragen durchführen
            gDatabaseShowInfoMessage = False

            'Ist es eine private XML Datenbank
            Dim bIsPrivateXML As Boolean = False
            Dim dbPreset As clsDBpreset
            ' Only a preset whose driver is dbXML marks the text as private XML, which makes
            ' QueryToRaw skip the lexer. A preset that is not found leaves the flag False, and
            ' OpenPreset reports the unknown handle later. The statement list is built before the
            ' Select, so every driver branch reads the same lQueries.
            If Data(1) = "Preset Database" Then
                dbPreset = GetPresetDatabase(Data(26), False)
                If dbPreset IsNot Nothing Then
                    If dbPreset.dbDriver = DatabaseDriver.dbXML Then
                        bIsPrivateXML = True
                    End If
                End If
            End If

            '
            'Abfragen ermitteln
            '
            lQueries = GetQueries(Data(17), False, bIsPrivateXML)

            '
            'Abfrage der Daten
            Select Case Data(1)
                ' Each branch returns directly; the Finally block still runs after the return
                ' value has been computed, so the called Open* function is done with lQueries
                ' before it is cleared.
                Case "ODBC"
                    'ODBC
                    Return OpenODBC(Data)

                Case "OLEDB"
                    'OLEDB
                    Return OpenOLEDB(Data)

                Case "SQLserver"
                    'SQLserver
                    Return OpenSQLserver(Data)

                ' Data(15) = "1" selects DatabaseORACLEmicrosoft; any other value selects
                ' DatabaseORACLEoledb, which also reads Data(27) for TrustedConnection.
                Case "Oracle"
                    'Oracle
                    If Data(15) = "1" Then
                        Return OpenOracleMicrosoft(Data)
                    Else
                        Return OpenOracleOLEDB(Data)
                    End If

                Case "MySQL"
                    'MySQL
                    Return OpenMYSQL(Data)

                ' The preset handle in Data(26) is looked up again inside OpenPreset, this time to
                ' open it.
                Case "Preset Database"
                    'Preset Database
                    Return OpenPreset(Data)

                Case "Text"
                    'Text
                    Return OpenText(Data)

                Case "XML"
                    'XML
                    Return OpenXML(Data)

                ' A driver name not matched by any Case above is logged together with that name
                ' and gives False.
                Case Else
                    LogMessage(">>> [Trigger " & gTriggerName & "] ERROR: unknow database driver [" & Data(1) & "]", LogMessageEnum.eError, True)
                    Return False
            End Select

        Catch ex As Exception
            ' Any exception, including one from the lexer step in GetQueries or an index outside
            ' Data, is logged under the trigger name, and execution falls through to Return False.
            LogMessage(">>> [Trigger " & gTriggerName & "] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Releases the statement list after each call, whether it returned normally or threw.
            lQueries = Nothing
        End Try

        ' Reached only after a caught exception, since each Select branch returns.
        Return False
    End Function

    ''' <summary>
    ''' Turns stored query text into a Collection of trimmed statements with their terminators
    ''' removed. bInteractive sends problems to a message box instead of the log, and bXML is passed
    ''' on to QueryToRaw. Returns Nothing for empty input or an exception; otherwise it returns a
    ''' Collection that may be empty.
    ''' </summary>
    Friend Function GetQueries(ByVal strQuery As String, ByVal bInteractive As Boolean, ByVal bXML As Boolean) As Collection
        Try
            '
            '
            'keine Query? dann gleich wieder raus
            If strQuery = "" Then
                ' Nothing rather than an empty Collection, so the Open* functions skip the
                ' database entirely.
                Return Nothing
            End If

            'Raw Query und Abfrageliste ermitteln
            Dim strQueryRaw As String = ""
            ' Local list that shadows the module field lQueries; TriggerQuery stores the returned
            ' list itself.
            Dim lQueries As New Collection

            'SuperMaster Separator entfernen, Collection erzeugen und Aufteilen
            strQuery = strQuery.Replace(MASTER_SEP_6, vbNewLine).Replace("}#{", vbNewLine)

            ' MASTER_SEP_6 and "}#{" have just been replaced by line breaks, so each separated
            ' part becomes its own line here. QueryToRaw removes comments before the split, and
            ' Split runs with no limit and CompareMethod.Text.
            For Each sQuery As String In Split(QueryToRaw(strQuery, bInteractive, bXML), vbNewLine, -1, CompareMethod.Text)
                'notwendige Informationen der Abfrage entnehmen:
                ' keine Kommentare, kein Delimiter usw
                sQuery = sQuery.Trim
                'keine Kommentare
                If sQuery.Length > 1 Then
                    ' The Length > 1 test guards Substring(0, 2). A line that still starts with
                    ' "--" after QueryToRaw is dropped as a whole, so "-- SELECT 1;" closes no
                    ' query.
                    If sQuery.Substring(0, 2) = "--" Then
                        sQuery = ""
                    End If
                End If

                ' Blank lines add nothing, so they neither close a query nor split one.
                If sQuery = "" Then
                Else
                    ' A line ending in ";" or whose last word is "GO" (any case) closes
                    ' a query and gets the [_QT_] marker. Other lines are joined with a space, so
                    ' "SELECT a" then "FROM t;" gives "SELECT a FROM t[_QT_]". A ";" in the middle
                    ' of a line does not split anything.
                    If Right(sQuery, 1) = ";" Then
                        ' Removes one trailing ';' and closes the query. "SELECT 1;;" therefore
                        ' yields "SELECT 1;" followed by the marker.
                        strQueryRaw = strQueryRaw & sQuery.Substring(0, sQuery.Length - 1) & "[_QT_]"
                    ElseIf Right(sQuery, 2).ToUpper = "GO" AndAlso (sQuery.Length = 2 OrElse Char.IsWhiteSpace(sQuery(sQuery.Length - 3))) Then
                        ' Only the two letters are removed, so "END GO" contributes "END " and the
                        ' trailing space is trimmed when the list is built.
                        strQueryRaw = strQueryRaw & sQuery.Substring(0, sQuery.Length - 2) & "[_QT_]"
                    Else
                        ' The joining space replaces the removed line break, so words from
                        ' adjacent lines stay separate.
                        strQueryRaw = strQueryRaw & sQuery & " "
                    End If
                End If

            Next

            '
            '
            'Queries weden anhand des Delimiter ermittelt und in eine Liste gelegt
            '
            'keine Abfragen gefunden?
            If strQueryRaw = "" Then
                'na dann nur wenn ggew. nicht interactive
            Else
                'nur wenn ein Querytrenner gefunden ist anzeigen
                If strQueryRaw.Contains("[_QT_]") Then
                    'Queries ermitteln
                    For Each sQuery As String In Split(strQueryRaw, "[_QT_]", -1, CompareMethod.Text)
                        'nur Abfragen mit Text übergeben
                        If sQuery.Trim = "" Then
                            'es existiert ein query terminator zu wenig
                        Else
                            'Abfragen in die Liste legen
                            lQueries.Add(sQuery.Trim)
                        End If
                    Next
                ElseIf strQueryRaw = "" Then
                    'keine Abfrage gefunden
                    If bInteractive Then
                        MessageBox.Show("No queries found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        LogMessage(">>> WARNING: no queries found!", LogMessageEnum.eWarning, True)
                    End If
                Else
                    'eine Abfrage ist offen, da kein Query terminator angehängt ist
                    If bInteractive Then
                        ' Reached when text was collected but no line carried a terminator, as
                        ' with "SELECT 1" alone. The Collection stays empty, so the check below
                        ' also reports "No queries found".
                        MessageBox.Show("Query is not closed by a query-terminator!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        LogMessage(">>> ERROR: Query is not closed by a query-terminator!", LogMessageEnum.eError, True)
                    End If
                End If
            End If

            '
            'Zusätzlich prüfen
            'keine Abfragen gefunden?
            If lQueries.Count = 0 Then
                'na dann nur wenn ggew. nicht interactive
                If bInteractive Then
                    ' This check also catches input made only of comments or blank lines, where
                    ' strQueryRaw stayed empty.
                    MessageBox.Show("No queries found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    LogMessage(">>> WARNING: no queries found!", LogMessageEnum.eWarning, True)
                End If
            End If

            ' When at least one marker exists, every segment is added after trimming. Text after
            ' the last terminator, as in "SELECT 1[_QT_]SELECT 2 ", is still returned as a second
            ' statement, empty segments are skipped, and duplicates are kept in their original
            ' order.
            Return lQueries

        Catch ex As Exception
            If bInteractive Then
                MessageBox.Show(ex.Message, "GetQueries", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' In the non-interactive case, exceptions with a blank message are not logged.
                If ex.Message.Trim <> "" Then
                    LogMessage(">>> ERROR in GetQueries: " & ex.Message, LogMessageEnum.eError, True)
                End If
            End If
            ' On failure the caller gets Nothing, which the Open* functions treat as nothing to
            ' run.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns commandText with SQL comments and region markers removed, using a hidden
    ''' SyntaxEditor loaded with Lexer.SQL.xml from the application folder. If bXML is set or the
    ''' lexer file is missing, the text is returned unchanged. After an exception, whatever
    ''' strQueryRaw held at that point is returned.
    ''' </summary>
    Private Function QueryToRaw(ByVal commandText As String, ByVal bInteractive As Boolean, ByVal bXML As Boolean) As String
        '
        'Abfragen ermitteln
        '
        Dim strQueryRaw As String = commandText

        Try
            'Ist es bereits XML Code?
            If bXML Then
                'wenn XML, dann bereits Raw Code
                Return strQueryRaw
            End If

            'Lexer ermitteln
            If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then

                ' Using disposes the editor control at the end of the block, also when an
                ' exception leaves the block early.
                Using SQL As New ActiproSoftware.SyntaxEditor.SyntaxEditor

                    'Language definition für diesen Editor laden
                    SQL.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", 0)
                    'Text aktualisieren
                    SQL.Text = commandText

                    'alle Kommentare löschen
                    Dim lDeleteRegions As New List(Of TextRange)
                    Dim TextStream As TextStream
                    ' Token stream starting at offset 0; each pass of the loop inspects the
                    ' current token's Key and then advances one token.
                    TextStream = SQL.Document.GetTextStream(0)

                    Do Until TextStream.IsAtDocumentEnd
                        ' A token counts as comment text when its Key equals one of these keys, so
                        ' they must match the token keys defined in Lexer.SQL.xml.
                        For Each strItem As String In New String() {"CommentDefaultToken", "RegionStartToken", "EndRegionStartToken", "CommentStartToken", "MultiLineCommentDefaultToken", "MultiLineCommentStartToken", "MultiLineCommentEndToken"}
                            'Kommentar?
                            If TextStream.Token.Key = strItem Then
                                'Add to deletion list
                                lDeleteRegions.Add(TextStream.Token.TextRange)
                            End If
                        Next
                        TextStream.GoToNextToken()
                    Loop

                    'alle Kommentare löschen
                    If lDeleteRegions.Count > 0 Then
                        ' Ranges are deleted from last to first, so each deletion leaves the
                        ' offsets of the earlier, still pending ranges unchanged.
                        For i As Integer = lDeleteRegions.Count - 1 To 0 Step -1
                            SQL.Document.DeleteText(CType(11, DocumentModificationType), lDeleteRegions(i))
                        Next
                    End If

                    'Raw Data darstellen
                    strQueryRaw = SQL.Text
                    ' The stripped text has already been copied out before the control is hidden
                    ' and disposed.
                    SQL.Visible = False
                End Using
            Else
                'konnte Lexer XML nicht finden
                If bInteractive Then
                    ' Without the lexer file nothing is stripped here. GetQueries still drops
                    ' lines that start with "--", but comments elsewhere in a line remain in the
                    ' text.
                    MessageBox.Show("Lexer.SQL.xml not found!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    LogMessage(">>> ERROR in GetQueries: Lexer.SQL.xml not found!", LogMessageEnum.eError, True)
                End If
            End If

        Catch ex As Exception
            If bInteractive Then
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                LogMessage(">>> ERROR in QueryToRaw: " & ex.Message, LogMessageEnum.eError, True)
            End If
        End Try

        Return strQueryRaw
    End Function

    ''' <summary>
    ''' Runs each statement against the Text driver, configured with the table in Data(28), the
    ''' schema folder in Data(29) and the shared timeouts. Returns the ProcesData result of the last
    ''' statement that succeeded. Returns False when none succeeded, the driver did not open, or
    ''' lQueries is Nothing.
    ''' </summary>
    Private Function OpenText(ByVal Data() As String) As Boolean
        Dim dbTEXT As New DatabaseTEXT
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbTEXT
                    .Table = Data(28)
                    .SchemaFolder = Data(29)
                    ' Int32.Parse throws on non-numeric text; the Catch below logs the error and
                    ' the function returns False.
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If dbTEXT.Query(strQuery) = True Then
                                    ' The Text driver keeps the SELECT's rows in Read(); ReadDataset holds the loaded tables.
                                    Dim dsResult As New DataSet
                                    ' The single table returned by Read becomes Tables(0), which
                                    ' is the only table ProcesData inspects.
                                    dsResult.Tables.Add(dbTEXT.Read())
                                    ' Each successful statement overwrites bReturn; a failing
                                    ' statement only logs and leaves the previous result in place.
                                    bReturn = ProcesData(dsResult, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][TEXT] ERROR: " & dbTEXT.ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][TEXT] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Close runs whether Open succeeded, failed, or was never attempted because lQueries
            ' was Nothing.
            dbTEXT.Close()
            dbTEXT = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Same flow as OpenText for the XML driver. The file path comes from Data(30), and Data(36)
    ''' sets HorizontalOutput through CBool, which throws on text that is neither Boolean nor
    ''' numeric and so ends in the Catch.
    ''' </summary>
    Private Function OpenXML(ByVal Data() As String) As Boolean
        Dim dbXML As New DatabaseXML
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbXML
                    .XMLfile = Data(30)
                    .HorizontalOutput = CBool(Data(36))
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If dbXML.Query(strQuery) = True Then
                                    ' ReadDataset is passed over whole; ProcesData reads only its
                                    ' first table.
                                    bReturn = ProcesData(dbXML.ReadDataset, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][TEXT] ERROR: " & dbXML.ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][XML] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            dbXML.Close()
            dbXML = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Connects through ODBC with the data source, user, password and database from Data(2) to
    ''' Data(5), then follows the same run-and-evaluate loop as the other drivers.
    ''' </summary>
    Private Function OpenODBC(ByVal Data() As String) As Boolean
        Dim dbODBC As New DatabaseODBC
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbODBC
                    .DataSource = Data(2)
                    .Username = Data(3)
                    .Password = Data(4)
                    .Database = Data(5)
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If dbODBC.Query(strQuery) = True Then
                                    bReturn = ProcesData(dbODBC.ReadDataset, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][ODBC] ERROR: " & dbODBC.ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][ODBC] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            dbODBC.Close()
            dbODBC = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Looks up the preset named by Data(26) and lets PresetOpenDatabase open it into a
    ''' clsDatabase. Statements go to Query without a blank check; GetQueries stores only non-blank
    ''' trimmed statements.
    ''' </summary>
    Private Function OpenPreset(ByVal Data() As String) As Boolean
        Dim bReturn As Boolean = False
        Dim dbPRESET As New clsDatabase

        Try
            If lQueries IsNot Nothing Then
                Dim presetInfo As clsDBpreset = GetPresetDatabase(Data(26), False)
                If presetInfo IsNot Nothing Then
                    dbPRESET = New clsDatabase
                    ' When opening fails, the reason is read from the global gDatabaseError rather
                    ' than from the clsDatabase instance.
                    If PresetOpenDatabase(presetInfo, dbPRESET) Then
                        For Each strQuery As String In lQueries
                            If dbPRESET.Query(strQuery) Then
                                bReturn = ProcesData(dbPRESET.ReadDataset, Data)
                            Else
                                LogMessage(">>> [Trigger " & gTriggerName & "][PRESET] ERROR: " & dbPRESET.ErrorMessage, LogMessageEnum.eError, True)
                            End If
                        Next
                    Else
                        LogMessage(">>> [Trigger " & gTriggerName & "][PRESET] ERROR: " & gDatabaseError, LogMessageEnum.eError, True)
                    End If
                Else
                    ' A handle that GetPresetDatabase cannot resolve is logged and gives False.
                    LogMessage(">>> [Trigger " & gTriggerName & "][PRESET] ERROR: Unknown preset database handle", LogMessageEnum.eError, True)
                End If
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][PRESET] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Closes the clsDatabase in every case, including when no preset was found and it was
            ' never opened.
            dbPRESET.Close()
            dbPRESET = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Reads server, database, user and password from Data(6) to Data(9), and converts Data(10) and
    ''' Data(11) with CBool. Inside the With block, .Query, .ReadDataset and .ErrorMessage all refer
    ''' to dbSQLserver.
    ''' </summary>
    Private Function OpenSQLserver(ByVal Data() As String) As Boolean
        Dim dbSQLserver As New DatabaseSQLSERVER
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbSQLserver
                    .Server = Data(6)
                    .Database = Data(7)
                    .Username = Data(8)
                    .Password = Data(9)
                    .UseLogonIdentity = CBool(Data(10))
                    .PersisSecurityInfo = CBool(Data(11))
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If .Query(strQuery) = True Then
                                    bReturn = ProcesData(.ReadDataset, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][SQLserver] ERROR: " & .ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][SQLserver] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            dbSQLserver.Close()
            dbSQLserver = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' The MySQL settings come from Data(31) to Data(34); the loop and result handling match the
    ''' other drivers.
    ''' </summary>
    Private Function OpenMYSQL(ByVal Data() As String) As Boolean
        Dim dbMYSQL As New DatabaseMYSQL
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbMYSQL
                    .Server = Data(31)
                    .Database = Data(32)
                    .Username = Data(33)
                    .Password = Data(34)
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If .Query(strQuery) = True Then
                                    bReturn = ProcesData(.ReadDataset, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][MySQL] ERROR: " & .ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][MySQL] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            dbMYSQL.Close()
            dbMYSQL = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Chosen when Data(15) is not "1". Shares Data(12) to Data(14) with OpenOracleMicrosoft and
    ''' also converts Data(27) into TrustedConnection.
    ''' </summary>
    Private Function OpenOracleOLEDB(ByVal Data() As String) As Boolean
        Dim dbORACLE As New DatabaseORACLEoledb
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbORACLE
                    .DataSource = Data(12)
                    .Username = Data(13)
                    .Password = Data(14)
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))
                    .TrustedConnection = CBool(Data(27))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If .Query(strQuery) = True Then
                                    bReturn = ProcesData(.ReadDataset, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][Oracle] ERROR: " & .ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][Oracle] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            dbORACLE.Close()
            dbORACLE = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Chosen by TriggerQuery when Data(15) is "1". Uses the same data source and credentials as
    ''' the OLE DB variant but sets no TrustedConnection.
    ''' </summary>
    Private Function OpenOracleMicrosoft(ByVal Data() As String) As Boolean
        Dim dbORACLE As New DatabaseORACLEmicrosoft
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbORACLE
                    .DataSource = Data(12)
                    .Username = Data(13)
                    .Password = Data(14)
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If .Query(strQuery) = True Then
                                    bReturn = ProcesData(.ReadDataset, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][msOracle] ERROR: " & .ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][msOracle] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            dbORACLE.Close()
            dbORACLE = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Only Data(35) and the two timeouts are passed to the OLE DB wrapper before it opens.
    ''' </summary>
    Private Function OpenOLEDB(ByVal Data() As String) As Boolean
        Dim dbOLEDB As New DatabaseOLEDB
        Dim bReturn As Boolean = False

        Try
            If lQueries IsNot Nothing Then
                With dbOLEDB
                    .DataSource = Data(35)
                    .ConnectionTimeout = Int32.Parse(Data(24))
                    .QueryTimeout = Int32.Parse(Data(25))

                    If .Open = True Then
                        For Each strQuery As String In lQueries
                            If strQuery <> "" Then
                                If .Query(strQuery) = True Then
                                    bReturn = ProcesData(.ReadDataset, Data)
                                Else
                                    LogMessage(">>> [Trigger " & gTriggerName & "][OLEDB] ERROR: " & .ErrorMessage, LogMessageEnum.eError, True)
                                End If
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][OLEDB] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            dbOLEDB.Close()
            dbOLEDB = Nothing
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Decides whether a result set meets the trigger condition, always reading the first table.
    ''' Data(18) picks the test: NUMREC compares the row count with Data(20) using the operator in
    ''' Data(19), and COLDATA compares the text of column Data(21) with Data(22). Any other test
    ''' name returns False. Errors such as a missing table or column, or a non-numeric Data(20), are
    ''' logged and return False.
    ''' </summary>
    Private Function ProcesData(ByVal dbRead As DataSet, ByVal Data() As String) As Boolean
        Try
            Dim ret As Boolean = False 'Ergebnis false

            Select Case Data(18)
                Case "NUMREC"
                    'numrow
                    Dim c As Integer = dbRead.Tables(0).Rows.Count

                    ' With 5 rows and Data(20) = "3", EQ gives False, GE gives True and LE gives
                    ' False. An unrecognised operator is handled like EQ.
                    Select Case Data(19)
                        Case "EQ"
                            If c = Integer.Parse(Data(20)) Then
                                ret = True
                            End If

                        Case "GE"
                            If c >= Integer.Parse(Data(20)) Then
                                ret = True
                            End If

                        Case "LE"
                            If c <= Integer.Parse(Data(20)) Then
                                ret = True
                            End If

                        Case Else
                            If c = Integer.Parse(Data(20)) Then
                                ret = True
                            End If
                    End Select

                Case "COLDATA"
                    '
                    'coldata
                    '
                    If dbRead.Tables(0).Rows.Count > 0 Then
                        'welche Zeilen überprüfen?
                        If Data(23) = "1" Then
                            'alle Zeilen
                            For Each row As DataRow In dbRead.Tables(0).Rows
                                ' Data(23) = "1" scans every row and stops at the first match;
                                ' otherwise only row 0 is tested. DBNull values never match, and
                                ' the comparison goes through ToString, so an integer 42 matches
                                ' Data(22) = "42".
                                If Not IsDBNull(row.Item(Data(21))) Then
                                    If row.Item(Data(21)).ToString = Data(22) Then
                                        ret = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Else
                            'nur die erste Zeile
                            If Not IsDBNull(dbRead.Tables(0).Rows(0).Item(Data(21))) Then
                                ' Row 0 exists here because the row count was checked above; an
                                ' empty table leaves ret False.
                                If dbRead.Tables(0).Rows(0).Item(Data(21)).ToString = Data(22) Then
                                    ret = True
                                End If
                            End If
                        End If
                    End If
            End Select

            Return ret
        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "][ProcesData] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    'Platzhalter für CallersUserVariables
    Friend Sub SetUserVar(ByVal Dummy1 As String, ByVal Dummy2 As String)
    End Sub

    'Funktionen zur QueryTasks Remoteadministration
    Public Function RemoteAlive() As Boolean
        ' Pings the remote server through the Task call on frmMain.server, passing the session ID,
        ' and converts the reply with CBool. Returns False when not connected, when server is
        ' Nothing, or on any exception, including a reply that CBool cannot convert.
        Try
            If gRemoteConnected AndAlso frmMain.server IsNot Nothing Then
                Return CBool(CType(frmMain.server, wcfRemoteControl.wcfRemoteControl).Task(frmMain.serverSessionID, "ping", Nothing))
            Else
                'Verbindung noch gar nicht hergestellt. Verzögerung beim Start?
                Return False
            End If
        Catch
            Return False
        End Try
    End Function

    Public Sub RemoteDie()
        ' Only informs the user; no connection state such as gRemoteConnected is changed here.
        MessageBox.Show("ATTENTION: The remote server you were connected to is unreachable!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

End Module
