' Presents a folder of text files as a queryable database, using a schema.ini file in that folder
' to describe each table. Open parses schema.ini into schema entries and into a flat table of
' table and column names. Query then pulls table names out of the SQL text, loads each matching
' text file into a typed DataTable of one shared DataSet, and hands the statement and DataSet to
' DsCommand. A statement that is not a SELECT is followed by ExportDatabase, which writes the
' tables back to their files in the format and encoding named by the schema. SchemaFolder must be
' set before Open, and Open must succeed before Query.
Imports System.IO
Imports QueryADataSet
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Holds no live connection; all state lives in the fields below, and Open and each Query rebuild
''' it.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Class DatabaseTEXT

    ''' <summary>
    ''' Set only by a successful Open and cleared by Close; Query refuses to run while it is False.
    ''' </summary>
    Private lOpen As Boolean = False
    ''' <summary>
    ''' Paths are built by appending a backslash and a file name, so a folder D:\tables gives
    ''' D:\tables\schema.ini and D:\tables\Orders.txt.
    ''' </summary>
    Private lSchemaFolder As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    Private lLastTimeDuration As Integer
    ''' <summary>
    ''' Flat list with one row per schema column, filled during Open by AddSchemaTable and filtered
    ''' by SchemaColumns.
    ''' </summary>
    Private lSchemaTable As DataTable
    ''' <summary>
    ''' One DataTable per table name found in the current query, indexed by the order in which the
    ''' names were found; each Query resets it.
    ''' </summary>
    Private lDataTable() As DataTable
    ''' <summary>
    ''' Receives the loaded tables, is the data DsCommand runs the statement against, and is what
    ''' ExportDatabase writes back.
    ''' </summary>
    Private lDataSet As DataSet
    ''' <summary>
    ''' Result of the last SELECT; a non-query does not clear it.
    ''' </summary>
    Private lResultTable As DataTable

    ''' <summary>
    ''' One parsed entry per schema.ini section, filled by Open.
    ''' </summary>
    Private cSchemaInfo As New Collection
    ''' <summary>
    ''' Entry of the table being loaded. Query sets it before calling CreateDataTable and
    ''' ImportTextfile, which read it instead of taking it as a parameter.
    ''' </summary>
    Private lCurrentSchema As clsSchemaEntry

    ''' <summary>
    ''' One schema.ini section: the table name, the format (stored uppercased; DELIMITED,
    ''' TABDELIMITED and FIXEDLENGTH are the values acted on), the separator for DELIMITED, the
    ''' encoding names and the columns in file order.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Private Class clsSchemaEntry
        Public TableName As String
        Public FileEncoding As String
        Public FileEncodingOut As String
        Public Separator As String
        Public Format As String
        Public Columns As New Collection
    End Class

    ''' <summary>
    ''' One ColN entry; colDataSize is the width used for FIXEDLENGTH reading and padding.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Private Class clsColumn
        Public colName As String
        Public colDataType As String
        Public colDataSize As Integer
    End Class

    ''' <summary>
    ''' Milliseconds taken by the last Query that reached its end, measured from table loading
    ''' through execution; 0 after a query that failed earlier.
    ''' </summary>
    ReadOnly Property LastDuration() As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property

    ''' <summary>
    ''' True after a statement not starting with SELECT, False after a SELECT.
    ''' </summary>
    ReadOnly Property isNonQuery() As Boolean
        Get

            Return lIsNonquery
        End Get
    End Property


    ''' <summary>
    ''' Rows changed by the last non-query or rows returned by the last SELECT, clamped so it is
    ''' never negative.
    ''' </summary>
    ReadOnly Property AffectedRecords() As Integer
        Get

            Return lAffectedRecords
        End Get
    End Property

    Property ErrorMessage() As String
        Get

            Return lErrorMessage
        End Get
        Set(ByVal Value As String)

            lErrorMessage = Value
        End Set
    End Property

    ReadOnly Property SchemaTables() As DataTable
        Get
            Return lSchemaTable
        End Get
    End Property

    ''' <summary>
    ''' Builds a new table from the rows of lSchemaTable whose TABLE_NAME equals strTable. It
    ''' returns an empty table when nothing matches, or when Open has not built lSchemaTable yet; in
    ''' that case the exception is caught and recorded.
    ''' </summary>
    ReadOnly Property SchemaColumns(Optional ByVal strTable As String = "") As DataTable
        Get
            Try
                Dim lResultTable As New DataTable

                lResultTable.Columns.Add("TABLE_TYPE")
                lResultTable.Columns.Add("TABLE_NAME")
                lResultTable.Columns.Add("COLUMN_NAME")

                For Each oRow As DataRow In lSchemaTable.Rows
                    If oRow("TABLE_NAME").ToString = strTable Then
                        Dim nRow As DataRow = lResultTable.NewRow()
                        nRow("TABLE_TYPE") = "TABLE"
                        nRow("TABLE_NAME") = strTable
                        nRow("COLUMN_NAME") = oRow("COLUMN_NAME")
                        lResultTable.Rows.Add(nRow)
                    End If
                Next

                Return lResultTable

            Catch ex As Exception

                lErrorMessage = "[SchemaColumns] " & ex.Message

            End Try

            Return New DataTable

        End Get
    End Property

    WriteOnly Property SchemaFolder() As String
        Set(ByVal Value As String)
            lSchemaFolder = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this or either timeout property below has no effect; the driver reads whichever
    ''' files Query names.
    ''' </summary>
    WriteOnly Property Table() As String
        Set(ByVal Value As String)
            'nop
        End Set
    End Property

    ReadOnly Property isOpen() As Boolean
        Get

            Return lOpen
        End Get
    End Property
    WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            'nop
        End Set
    End Property
    WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            'nop
        End Set
    End Property

    ''' <summary>
    ''' These transaction calls do nothing. A non-query's changes reach disk at once through
    ''' ExportDatabase inside Query and cannot be rolled back.
    ''' </summary>
    Sub BeginTransaction()
    End Sub

    Sub CommitTransaction()
    End Sub

    Sub RollbackTransaction()
    End Sub

    ''' <summary>
    ''' A fresh lSchemaTable is built before parsing, so calling Open again rebuilds the schema list
    ''' instead of adding to it. Open returns False, with the message left by GetSchemaInfo, when
    ''' schema.ini cannot be read or parsed.
    ''' </summary>
    Function Open() As Boolean

        Try

            lSchemaTable = New DataTable
            lSchemaTable.Columns.Add("TABLE_TYPE")
            lSchemaTable.Columns.Add("TABLE_NAME")
            lSchemaTable.Columns.Add("COLUMN_NAME")

            cSchemaInfo = GetSchemaInfo()
            If cSchemaInfo Is Nothing Then
                Return False
            End If

            lOpen = True
            Return True

        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads schema.ini as a series of bracketed sections and returns one entry per section, or
    ''' Nothing on any failure.
    ''' </summary>
    Private Function GetSchemaInfo() As Collection

        Try

            ' For a UNC folder the file is opened and closed once before the real read. If that
            ' fails, the code waits one second and then attempts the real read anyway.
            If lSchemaFolder.StartsWith("\\") Then
                ' check if it's a UNC path

                Using oLockfile As New System.IO.FileStream(lSchemaFolder & "\schema.ini", IO.FileMode.Open, IO.FileAccess.Read)
                End Using

            End If

        Catch ex As Exception

            Threading.Thread.Sleep(1000)

        End Try

        Try

            Dim oSchemaColl As New Collection

            ' schema.ini itself is read with Encoding.Default, not with an encoding named inside
            ' it.
            Using oSICRreader As New IO.StreamReader(lSchemaFolder & "\schema.ini", System.Text.Encoding.Default)
                Dim strLine As String = ""

                Do Until oSICRreader.EndOfStream

                    strLine = oSICRreader.ReadLine

                    ' Only a line beginning with bracketed text starts a section; lines outside
                    ' sections are skipped.
                    If Regex.IsMatch(strLine, "^\[.+\]") Then
                        ' new entry found
                        Dim lCurrentSchema As New clsSchemaEntry

                        ' Example: "[Orders.txt]" and "[Orders]" both give Orders. The ".txt" test
                        ' ignores case and looks anywhere in the line. The entry is a local of the
                        ' same name as the field, so parsing leaves the field untouched.
                        If Regex.IsMatch(strLine, "\.txt", RegexOptions.IgnoreCase) Then
                            lCurrentSchema.TableName = Regex.Replace(strLine, "^\[(.+)\.txt\]", "$1", RegexOptions.IgnoreCase)
                        Else
                            lCurrentSchema.TableName = Regex.Replace(strLine, "^\[(.+)\]", "$1")
                        End If
                        lCurrentSchema.TableName = CheckFixSchemaName(lCurrentSchema.TableName)

                        Do Until oSICRreader.EndOfStream
                            ' A section ends at a blank line or at the next header. The next
                            ' header is left unread, so the outer loop sees it and loads that
                            ' section.
                            If oSICRreader.Peek = AscW("["c) Then Exit Do
                            strLine = oSICRreader.ReadLine
                            If (strLine = "") Or (Regex.IsMatch(strLine, "^\[")) Then
                                Exit Do
                            End If

                            ' Both parts come from a greedy match, so the split is at the last
                            ' equals sign: "Col1=Name Char Width 20" gives item Col1 and value
                            ' "Name Char Width 20". A line with no "=" leaves both as the whole
                            ' line.
                            Dim strItem As String = Regex.Replace(strLine, "(.*)=(.*)", "$1")
                            Dim strValue As String = Regex.Replace(strLine, "(.*)=(.*)", "$2")

                            Select Case strItem.ToUpper
                                Case "FORMAT"
                                    ' "Format=Delimited(;)" becomes DELIMITED with separator ";",
                                    ' taken from the original-case value between the parentheses.
                                    ' Other formats are stored uppercased as written.
                                    lCurrentSchema.Format = strValue.ToUpper

                                    If Left(lCurrentSchema.Format, 9) = "DELIMITED" Then
                                        lCurrentSchema.Separator = Regex.Replace(strValue, ".*\((.*)\)", "$1")
                                        lCurrentSchema.Format = "DELIMITED"
                                    End If

                                Case "ENCODING" : lCurrentSchema.FileEncoding = strValue
                                Case "ENCODINGOUT" : lCurrentSchema.FileEncodingOut = strValue
                                Case Else

                                    ' Column entries look like "ColN=name type Width size". The
                                    ' name is token 0, the type is token 1 and the size is read
                                    ' from token 3. With fewer than four tokens the size defaults
                                    ' to 1.
                                    If Left(strItem, 3).ToUpper = "COL" Then
                                        Dim lColum As New clsColumn
                                        ' The value is split on single spaces, so two spaces in a
                                        ' row give an empty token and shift later positions. A
                                        ' value with only one token makes index 1 throw, which
                                        ' fails the whole parse and therefore Open.
                                        lColum.colName = strValue.Split(" ")(0)
                                        lColum.colDataType = strValue.Split(" ")(1)
                                        If strValue.Split(" ").Length >= 4 Then
                                            ' A non-numeric size also throws here, failing Open
                                            ' the same way.
                                            lColum.colDataSize = Integer.Parse(strValue.Split(" ")(3))
                                        Else
                                            lColum.colDataSize = 1
                                        End If
                                        lCurrentSchema.Columns.Add(lColum)
                                    End If
                            End Select

                        Loop

                        ' The result is not checked, so every section is kept even when it has no
                        ' columns.
                        AddSchemaTable(lCurrentSchema.TableName, lCurrentSchema)
                        oSchemaColl.Add(lCurrentSchema)
                    End If
                Loop
            End Using

            Return oSchemaColl

        Catch ex As Exception

            lErrorMessage = "[GetSchemaInfo] " & ex.Message

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Print handler attached in Query; it logs each statement only while gDatabaseShowInfoMessage
    ''' is set.
    ''' </summary>
    Private Sub dsCommandWriteline(ByVal sender As Object, ByVal e As QueryADataSet.PrintEventArgs)
        If gDatabaseShowInfoMessage Then
            LogMessage(e.Statement, LogMessageEnum.eNormal, dbAutoLog)
        End If
    End Sub

    ''' <summary>
    ''' Appends one lSchemaTable row per column of the entry. It is called only with the entry's own
    ''' name, so the first test holds there. An entry without columns adds no rows, records a
    ''' message and still returns True.
    ''' </summary>
    Private Function AddSchemaTable(ByVal strTable As String, ByRef lSchemaInfo As clsSchemaEntry) As Boolean
        Try
            If lSchemaInfo.TableName = strTable Then

                If lSchemaInfo.Columns.Count > 0 Then
                    For Each lCol As clsColumn In lSchemaInfo.Columns

                        Dim nRow As DataRow = lSchemaTable.NewRow()
                        nRow("TABLE_TYPE") = "TABLE"
                        nRow("TABLE_NAME") = strTable
                        nRow("COLUMN_NAME") = lCol.colName
                        lSchemaTable.Rows.Add(nRow)

                    Next

                    Return True

                Else
                    lErrorMessage = "[AddSchemaTable]" & "[" & strTable & "] No columns found in schema.ini!"
                    Return True
                End If

            Else
                lErrorMessage = "[AddSchemaTable]" & "[" & strTable & "] schema.ini not found!"
                Return False
            End If

        Catch ex As Exception
            lErrorMessage = "[AddSchemaTable]" & "[" & strTable & "] " & ex.Message
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Builds the typed DataTable in slot tableID from the lCurrentSchema field, which the caller
    ''' must have set to the matching entry. Schema type names map to .NET types, CURRENCY becomes
    ''' Single, and an unlisted type adds no column. With no columns it records a message, returns
    ''' True and leaves the slot as it was.
    ''' </summary>
    Private Function CreateDataTable(ByVal strTable As String, ByVal tableID As Integer) As Boolean
        Try
            If lCurrentSchema.TableName.ToUpper = strTable.ToUpper Then

                If lCurrentSchema.Columns.Count > 0 Then
                    lDataTable(tableID) = New DataTable(strTable)

                    For Each lCol As clsColumn In lCurrentSchema.Columns

                        Select Case lCol.colDataType.ToUpper

                            Case "CHAR" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.String"))
                            Case "SHORT" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.Int16"))
                            Case "SINGLE" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.Single"))
                            Case "INTEGER" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.Int32"))
                            Case "LONGCHAR" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.String"))
                            Case "FLOAT" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.Double"))
                            Case "DATE" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.DateTime"))
                            Case "BIT" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.Boolean"))
                            Case "BYTE" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.Byte"))
                            Case "CURRENCY" : lDataTable(tableID).Columns.Add(lCol.colName, System.Type.GetType("System.Single"))
                        End Select
                    Next

                Else
                    lErrorMessage = "[CreateDataTable]" & "[" & strTable & "] No columns found in schema.ini!"
                    Return True
                End If

            Else
                lErrorMessage = "[CreateDataTable]" & "[" & strTable & "] does not exist in schema.ini!"
                Return False
            End If

            Return True

        Catch ex As Exception
            lErrorMessage = "[CreateDataTable]" & "[" & strTable & "] " & ex.Message
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Fills the slot's table from &lt;folder&gt;\&lt;table&gt;.txt, one row per non-blank line,
    ''' with fields matched to schema columns by position. A missing file is not an error: the table
    ''' stays empty and True is returned.
    ''' </summary>
    Private Function ImportTextfile(ByVal strTable As String, ByVal tableID As Integer, ByVal fileEncoding As Encoding) As Boolean

        Try

            If FileExists(lSchemaFolder & "\" & strTable & ".txt") Then
                Using SICRreader As New IO.StreamReader(lSchemaFolder & "\" & strTable & ".txt", fileEncoding)
                    Dim strColumns() As String = Nothing
                    Dim strLine As String = Nothing
                    Dim lColumnNum As Integer = 0
                    Dim strSeparator As String = lCurrentSchema.Separator

                    ' TABDELIMITED carries no separator in schema.ini, so a tab is used instead.
                    If lCurrentSchema.Format.ToUpper = "TABDELIMITED" Then
                        strSeparator = vbTab
                    End If

                    Do Until SICRreader.EndOfStream

                        strLine = SICRreader.ReadLine()

                        If Not strLine = "" Then

                            Dim lNewRow As DataRow

                            Select Case lCurrentSchema.Format.ToUpper

                                Case "FIXEDLENGTH"
                                    Try
                                        lColumnNum = 0
                                        Dim lCurrentPos As Integer = 0
                                        ' ReDim gives Columns.Count + 1 fresh slots per line, so a
                                        ' field that is not reached stays Nothing.
                                        ReDim strColumns(lCurrentSchema.Columns.Count)

                                        For Each lCol As clsColumn In lCurrentSchema.Columns

                                            ' Example with widths 4 and 3: "ABCD123" gives
                                            ' Substring(0, 4) = "ABCD" and Substring(4, 3) =
                                            ' "123". A short line "ABCDE" gives "ABCD", then falls
                                            ' to the last branch, which takes Substring(4, 1) =
                                            ' "E". A third column starting at 7 gets "".
                                            If strLine.Length >= lCurrentPos And strLine.Length >= (lCurrentPos + lCol.colDataSize) Then
                                                strColumns(lColumnNum) = strLine.Substring(lCurrentPos, lCol.colDataSize)
                                            ElseIf strLine.Length > (lCurrentPos + 1) And (lCurrentPos + 1 + lCol.colDataSize) > strLine.Length And strLine.Length >= (lCurrentPos + (strLine.Length - lCurrentPos) + 2) Then
                                                If lCurrentPos = 0 Then
                                                    strColumns(lColumnNum) = strLine
                                                Else
                                                    strColumns(lColumnNum) = strLine.Substring(lCurrentPos, strLine.Length - lCurrentPos + 1)
                                                End If
                                            ElseIf (lCurrentPos + lCol.colDataSize) > strLine.Length Then
                                                If lCurrentPos = 0 Then
                                                    If strLine.Length > 0 Then strColumns(lColumnNum) = strLine
                                                ElseIf strLine.Length > lCurrentPos Then
                                                    If (strLine.Length - lCurrentPos) > lCol.colDataSize Then
                                                        strColumns(lColumnNum) = strLine.Substring(lCurrentPos, lCol.colDataSize)
                                                    Else
                                                        strColumns(lColumnNum) = strLine.Substring(lCurrentPos, strLine.Length - lCurrentPos)
                                                    End If
                                                Else
                                                    strColumns(lColumnNum) = ""
                                                End If
                                            End If

                                            lCurrentPos = lCurrentPos + lCol.colDataSize
                                            lColumnNum += 1

                                        Next

                                    Catch ex As Exception
                                        ' A slicing error is only logged, and the row is still
                                        ' added with the fields filled so far.
                                        LogMessage(">>> ERROR in ImportTextfile_FixedLength: " & ex.Message, LogMessageEnum.eError, True)
                                    End Try

                                Case Else
                                    ' ReDim Preserve keeps the split fields but resizes to Count +
                                    ' 1 slots. With ";" and three columns, "1;Smith" gives "1",
                                    ' "Smith" and Nothing, and any extra trailing fields are
                                    ' dropped.
                                    strColumns = Split(strLine, strSeparator, -1, CompareMethod.Text)
                                    ReDim Preserve strColumns(lCurrentSchema.Columns.Count)
                            End Select

                            lColumnNum = 0
                            lNewRow = lDataTable(tableID).NewRow()
                            For Each lCol As clsColumn In lCurrentSchema.Columns

                                ' Text types copy the field unchanged. Numeric and date types are
                                ' set only when IsNumeric or IsDate accepts the field, otherwise
                                ' the column stays DBNull. An unlisted type still advances the
                                ' field index, keeping later columns aligned.
                                Select Case lCol.colDataType.ToUpper

                                    Case "CHAR" : lNewRow(lCol.colName) = strColumns(lColumnNum)
                                    Case "FLOAT" : If IsNumeric(strColumns(lColumnNum)) Then lNewRow(lCol.colName) = Double.Parse(Trim(strColumns(lColumnNum)))
                                    Case "CURRENCY" : If IsNumeric(strColumns(lColumnNum)) Then lNewRow(lCol.colName) = Single.Parse(Trim(strColumns(lColumnNum)))
                                    Case "INTEGER" : If IsNumeric(strColumns(lColumnNum)) Then lNewRow(lCol.colName) = Int32.Parse(Trim(strColumns(lColumnNum)))
                                    Case "DATE" : If IsDate(strColumns(lColumnNum)) Then lNewRow(lCol.colName) = Convert.ToDateTime(Trim(strColumns(lColumnNum)))
                                    ' BIT and BYTE are set only when the field is not blank. An
                                    ' invalid value throws and fails the whole import through the
                                    ' outer Catch.
                                    Case "BIT" : If Trim(strColumns(lColumnNum)) <> "" Then lNewRow(lCol.colName) = Convert.ToBoolean(Trim(strColumns(lColumnNum)))
                                    Case "BYTE" : If Trim(strColumns(lColumnNum)) <> "" Then lNewRow(lCol.colName) = Convert.ToByte(Trim(strColumns(lColumnNum)))
                                    Case "LONGCHAR" : lNewRow(lCol.colName) = strColumns(lColumnNum)
                                    Case "SHORT" : If IsNumeric(strColumns(lColumnNum)) Then lNewRow(lCol.colName) = Int16.Parse(Trim(strColumns(lColumnNum)))
                                    Case "SINGLE" : If IsNumeric(strColumns(lColumnNum)) Then lNewRow(lCol.colName) = Single.Parse(Trim(strColumns(lColumnNum)))

                                End Select

                                lColumnNum += 1

                            Next

                            lDataTable(tableID).Rows.Add(lNewRow)

                        End If
                    Loop
                End Using

            End If

            Return True

        Catch ex As Exception
            lErrorMessage = "[ImportTextfile]" & "[" & strTable & "] " & ex.Message
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Rewrites the file of each table in lDataSet, using the format, columns and FileEncoding of
    ''' the schema entry whose name matches, ignoring case.
    ''' </summary>
    Private Function ExportDatabase() As Boolean
        Try

            Dim lCurrentSchema As New clsSchemaEntry

            For Each lDT As DataTable In lDataSet.Tables

                For Each lCurrentSchema In cSchemaInfo
                    If lCurrentSchema.TableName.ToUpper = lDT.TableName.ToUpper Then
                        Exit For
                    End If
                Next

                ' A table with no rows is skipped only when its file does not exist, so an emptied
                ' table leaves an empty file.
                If lDT.Rows.Count > 0 OrElse FileExists(lSchemaFolder & "\" & lDT.TableName & ".txt") Then
                    If FileExists(lSchemaFolder & "\" & lDT.TableName & ".txt") Then
                        File.Delete(lSchemaFolder & "\" & lDT.TableName & ".txt")
                    End If

                    Using oSICWriter As New StreamWriter(lSchemaFolder & "\" & lDT.TableName & ".txt", False, GetEncoding(lCurrentSchema.FileEncoding, ""))
                        For Each lRow As DataRow In lDT.Rows

                            Dim lColumn As String = ""

                            For Each lCol As clsColumn In lCurrentSchema.Columns

                                Select Case lCurrentSchema.Format
                                    ' The separator goes after every value and the last one is cut
                                    ' off below, so "1" and "Smith" with ";" give "1;Smith".
                                    Case "DELIMITED" : lColumn &= lRow(lCol.colName).ToString() & lCurrentSchema.Separator
                                    Case "TABDELIMITED" : lColumn &= lRow(lCol.colName).ToString() & vbTab
                                    Case "FIXEDLENGTH"
                                        Dim strcolTEMP As String = lRow(lCol.colName).ToString()

                                        ' Each value is padded with spaces to colDataSize, so "AB"
                                        ' in width 5 writes "AB   ". A longer value is written
                                        ' whole and shifts the later fields of that line.
                                        If strcolTEMP.Length < lCol.colDataSize Then
                                            Dim lPadCount As Integer = lCol.colDataSize - strcolTEMP.Length
                                            For i As Integer = 1 To lPadCount
                                                strcolTEMP &= " "
                                            Next
                                        End If
                                        lColumn &= strcolTEMP
                                End Select

                            Next

                            Select Case lCurrentSchema.Format
                                Case "DELIMITED" : lColumn = Left(lColumn, lColumn.Length - lCurrentSchema.Separator.Length)
                                Case "TABDELIMITED" : lColumn = Left(lColumn, lColumn.Length - vbTab.Length)
                            End Select

                            oSICWriter.WriteLine(lColumn)

                        Next
                    End Using

                End If

            Next

            Return True

        Catch ex As Exception
            lErrorMessage = "[ExportDatabase]" & " " & ex.Message
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Releases the loaded tables and the schema. The Finally marks the object closed even if
    ''' releasing throws, and errors here are swallowed; Open must run again before the next Query.
    ''' </summary>
    Sub Close()
        Try

            RemoveHandler DsCommand.Print, AddressOf dsCommandWriteline

            If Not lDataTable Is Nothing Then
                lDataTable = Nothing
            End If

            If Not lDataSet Is Nothing Then
                lDataSet.Clear()
                lDataSet.Dispose()
            End If

            If Not lSchemaTable Is Nothing Then
                lSchemaTable.Clear()
                lSchemaTable.Dispose()
            End If

            If Not lResultTable Is Nothing Then
                lResultTable.Clear()
                lResultTable.Dispose()
            End If

            cSchemaInfo = Nothing

            RemoveHandler DsCommand.Print, AddressOf dsCommandWriteline

        Catch ex As Exception

        Finally
            lOpen = False
        End Try

    End Sub

    ''' <summary>
    ''' Runs one statement against the text files. It returns False, with lErrorMessage set or a log
    ''' entry, when the object is closed, when no table name is found, or when loading, executing or
    ''' exporting fails.
    ''' </summary>
    Function Query(ByVal sqlQuery As String) As Boolean

        Try
            lAffectedRecords = 0
            If lOpen Then
                lLastTimeDuration = 0
                Dim _ft As DateTime = Now

                Dim lColl As New Collection
                lDataSet = New DataSet
                lDataTable = Nothing

                ' Example: "select * from Orders where id=1" gives Orders through this first
                ' pattern, and "from A join B on ..." gives A and B. "select * from Orders" fails
                ' it and matches the next pattern, because the appended space lets a name at the
                ' very end be followed by whitespace.
                If Regex.IsMatch(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(on|join|where))", RegexOptions.IgnoreCase) Then
                    For Each m As Match In Regex.Matches(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(on|join|where))", RegexOptions.IgnoreCase)
                        lColl.Add(m.Value)
                        LogMessage(" • found tablename [" & m.Value & "]", LogMessageEnum.eNormal, True)
                    Next

                ElseIf Regex.IsMatch(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(.*))", RegexOptions.IgnoreCase) Then
                    For Each m As Match In Regex.Matches(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(.*))", RegexOptions.IgnoreCase)
                        lColl.Add(m.Value)
                        LogMessage(" • found tablename [" & m.Value & "]", LogMessageEnum.eNormal, True)
                    Next

                ElseIf Regex.IsMatch(sqlQuery & " ", "^update ([^ ]+) .*", RegexOptions.IgnoreCase) Then
                    lColl.Add(Regex.Replace(sqlQuery & " ", "^update ([^ ]+) .*", "$1", RegexOptions.IgnoreCase))
                    LogMessage(" • found tablename [" & Regex.Replace(sqlQuery & " ", "^update ([^ ]+) .*", "$1", RegexOptions.IgnoreCase) & "]", LogMessageEnum.eNormal, True)
                ElseIf Regex.IsMatch(sqlQuery & " ", "^insert into ([^ (]+)[ (].*", RegexOptions.IgnoreCase) Then
                    lColl.Add(Regex.Replace(sqlQuery & " ", "^insert into ([^ (]+)[ (].*", "$1", RegexOptions.IgnoreCase))
                    LogMessage(" • found tablename [" & Regex.Replace(sqlQuery & " ", "^insert into ([^ (]+)[ (].*", "$1", RegexOptions.IgnoreCase) & "]", LogMessageEnum.eNormal, True)
                Else
                    lErrorMessage = "[Query] Could not parse tablename(s) from query!"
                    Return False
                End If

                If lColl.Count > 0 Then

                    ' One slot more than there are names; the Collection is 1-based, so name i
                    ' goes to slot i - 1.
                    ReDim lDataTable(lColl.Count)

                    For i As Integer = 1 To lColl.Count
                        lDataTable(i - 1) = New DataTable(lColl(i))

                        ' A name without a schema entry keeps an empty table in its slot, and that
                        ' table is never added to lDataSet. A name found twice with the same
                        ' spelling is loaded twice, and the second Tables.Add throws, failing the
                        ' query through the Catch.
                        For Each nSchema As clsSchemaEntry In cSchemaInfo
                            lCurrentSchema = nSchema

                            If lCurrentSchema.TableName.ToUpper = lColl(i).ToString.ToUpper Then
                                If Not CreateDataTable(lColl(i), i - 1) Then Return False
                                If Not ImportTextfile(lColl(i), i - 1, GetEncoding(lCurrentSchema.FileEncoding, "")) Then Return False
                                lDataSet.Tables.Add(lDataTable(i - 1))

                                LogMessage(" • imported " & lDataTable(i - 1).Rows.Count.ToString & " row(s) for table [" & lColl(i).ToString & "]", LogMessageEnum.eNormal, dbAutoLog)
                                Exit For
                            End If
                        Next

                    Next

                    ' Removing the handler first keeps exactly one subscription, however many
                    ' queries run.
                    RemoveHandler DsCommand.Print, AddressOf dsCommandWriteline
                    AddHandler DsCommand.Print, AddressOf dsCommandWriteline

                    ' Anything that does not start with SELECT, after leading spaces, is run as a
                    ' write. ExportDatabase then rewrites the text file of every loaded table that
                    ' has rows or an existing file.
                    If Not Regex.IsMatch(sqlQuery, "^([ ]*)(?i:select)") Then
                        ' UPDATE, INSERT, DELETE
                        lIsNonquery = True
                        lAffectedRecords = DsCommand.ExecuteNonQuery(sqlQuery, lDataSet)

                        If lAffectedRecords < 0 Then lAffectedRecords = 0

                        ' A failed export returns False after the in-memory change and the count
                        ' are already set, so the Finally still publishes that count.
                        If ExportDatabase() Then
                        Else
                            Return False
                        End If
                    Else
                        ' SELECT
                        lResultTable = DsCommand.ExecuteToTable(sqlQuery, lDataSet)

                        If Not lResultTable Is Nothing Then
                            lAffectedRecords = lResultTable.Rows.Count
                        Else
                            lAffectedRecords = 0
                        End If

                        lIsNonquery = False
                    End If

                    If lAffectedRecords < 0 Then lAffectedRecords = 0

                    Dim dtTimeSpan As TimeSpan = Now.Subtract(_ft)
                    ' The whole span. 1 min 2.345 s gives 62345.
                    lLastTimeDuration = CInt(dtTimeSpan.TotalMilliseconds)

                    Return True

                Else
                    lErrorMessage = "[Query] Could not resolve any tables from query!"
                    Return False
                End If

            Else
                LogMessage(">>> Query: database not open!", LogMessageEnum.eError, True)
                Return False
            End If

        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        Finally
            ' Runs on every exit, including early returns and exceptions. lAffectedRecords is
            ' reset at the start, so a failed query gives 0.
            gLastAffectedRecordsCount = lAffectedRecords
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Always fails with a message; this driver produces no XML.
    ''' </summary>
    Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean) As Boolean

        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False

    End Function

    ''' <summary>
    ''' Returns the last SELECT result; it is Nothing before the first SELECT.
    ''' </summary>
    Function Read() As DataTable

        Return lResultTable

    End Function

    ''' <summary>
    ''' After a Query this holds the loaded tables as the statement left them. An assigned DataSet
    ''' is replaced by the next Query.
    ''' </summary>
    Property ReadDataset() As DataSet
        Get
            Return lDataSet
        End Get
        Set(ByVal value As DataSet)
            lDataSet = value
        End Set
    End Property

    ''' <summary>
    ''' Always fails with a message; stored procedures are not available here.
    ''' </summary>
    Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean

        lErrorMessage = "The Text-driver doesn's support running Stored Procedures!"
        Return False

    End Function

    Public Sub New()

    End Sub

End Class
