''' <summary>
''' Serves a set of text files as a small database whose layout comes from a schema.ini file. Set
''' SchemaFolder, then call Open, which parses schema.ini into one schema entry per section and a
''' flat table-and-column listing. Query pulls table names out of the SQL text and builds one
''' DataTable per name from its schema entry and data file. It then hands the SQL and those tables
''' to QueryADataSet.DsCommand; for any statement that is not a select, it writes every loaded table
''' back to its file. Read or ReadDataset return the result, and Close releases it. Failures go to
''' ErrorMessage with a bracketed method prefix and a False or Nothing return, not an exception.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(False)>
Friend Class DatabaseTEXT
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    ''' <summary>
    ''' Set True only by a successful Open and cleared by Close; Query refuses to run while it is
    ''' False.
    ''' </summary>
    Private lOpen As Boolean = False
    ''' <summary>
    ''' Folder holding schema.ini and one &lt;table&gt;.txt file per table; every path is built as
    ''' this value, a backslash, then the file name.
    ''' </summary>
    Private lSchemaFolder As String = ""
    Private lTable As String = ""
    ''' <summary>
    ''' Never cleared on success, so after a call that returns True it may still hold the message of
    ''' an earlier failure.
    ''' </summary>
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    ''' <summary>
    ''' Milliseconds taken by the last Query that returned True; each Query resets it to 0 first.
    ''' </summary>
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False
    Private lReadOpen As Boolean = False
    ''' <summary>
    ''' One row per column of every schema.ini section, all with TABLE_TYPE "TABLE"; Open recreates
    ''' it and AddSchemaTable fills it.
    ''' </summary>
    Private lSchemaTable As DataTable
    ''' <summary>
    ''' Rebuilt by each Query with one slot per table name found in the SQL, plus one trailing slot
    ''' that stays Nothing.
    ''' </summary>
    Private lDataTable() As DataTable
    ''' <summary>
    ''' After a select, holds a copy of the result table; after any other statement it stays the
    ''' empty DataSet that Query created.
    ''' </summary>
    Private lDataSet As DataSet
    Private lResultTable As DataTable
    ''' <summary>
    ''' One clsSchemaEntry per schema.ini section, in file order; lookups scan it and compare
    ''' upper-cased names.
    ''' </summary>
    Private cSchemaInfo As New Collection
    ''' <summary>
    ''' Query sets this as its loop variable, and CreateDataTable and ImportTextfile read it, so
    ''' both must run only after that loop has matched the table they are given.
    ''' </summary>
    Private lCurrentSchema As clsSchemaEntry

    ''' <summary>
    ''' One schema.ini section. Format holds the upper-cased Format value, reduced to "DELIMITED"
    ''' for Delimited(x); Separator is only set in that case.
    ''' </summary>
    Private Class clsSchemaEntry
        Public TableName As String
        Public FileEncoding As String
        Public FileEncodingOut As String
        Public Separator As String
        Public Format As String
        ''' <summary>
        ''' clsColumn items in the order their Col lines appear in the section; the number after
        ''' "Col" is not used for ordering.
        ''' </summary>
        Public Columns As New Collection
    End Class

    ''' <summary>
    ''' colDataSize is the fourth word of a Col line, the Width value; it is 1 when the line has
    ''' fewer words.
    ''' </summary>
    Private Class clsColumn
        Public colName As String
        Public colDataType As String
        Public colDataSize As Integer
    End Class

    ReadOnly Property LastDuration() As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property

    ''' <summary>
    ''' True after a Query that ran a non-select statement, False after a select.
    ''' </summary>
    ReadOnly Property isNonQuery() As Boolean
        Get
            Return lIsNonquery
        End Get
    End Property

    ''' <summary>
    ''' Row count of a select result, or the count returned for any other statement, clamped to at
    ''' least 0.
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

    ''' <summary>
    ''' Returns the listing built by Open itself, not a copy, so changes made by a caller show up in
    ''' later calls; it is Nothing before the first Open.
    ''' </summary>
    ReadOnly Property SchemaTables() As DataTable
        Get
            Try
                Return lSchemaTable
            Catch ex As Exception
                lErrorMessage = "[SchemaTables] " & ex.Message
            End Try
            Return New DataTable("empty")
        End Get
    End Property

    ''' <summary>
    ''' Filters the Open listing by exact, case-sensitive table name, so "orders" finds nothing for
    ''' a section named "Orders". The default "" returns an empty table with the three columns.
    ''' Before Open the listing is Nothing, the loop throws, and an empty table with no columns
    ''' comes back with ErrorMessage set.
    ''' </summary>
    ReadOnly Property SchemaColumns(Optional ByVal strTable As String = "") As DataTable
        Get
            Try
                Dim dtSchemaColumns As New DataTable("Columns")
                dtSchemaColumns.Columns.Add("TABLE_TYPE")
                dtSchemaColumns.Columns.Add("TABLE_NAME")
                dtSchemaColumns.Columns.Add("COLUMN_NAME")

                For Each dr As DataRow In lSchemaTable.Rows
                    If dr("TABLE_NAME").ToString = strTable Then
                        Dim drColumns As DataRow = dtSchemaColumns.NewRow
                        drColumns("TABLE_TYPE") = "TABLE"
                        drColumns("TABLE_NAME") = strTable
                        drColumns("COLUMN_NAME") = dr("COLUMN_NAME")
                        dtSchemaColumns.Rows.Add(drColumns)
                    End If
                Next
                Return dtSchemaColumns
            Catch ex As Exception
                lErrorMessage = "[SchemaColumns] " & ex.Message
            End Try
            Return New DataTable("empty")
        End Get
    End Property

    ''' <summary>
    ''' Must be set before Open, which reads schema.ini from here; Query reads and writes the data
    ''' files in the same folder.
    ''' </summary>
    WriteOnly Property SchemaFolder() As String
        Set(ByVal Value As String)
            lSchemaFolder = Value
        End Set
    End Property

    WriteOnly Property Table() As String
        Set(ByVal strTable As String)
            lTable = strTable
        End Set
    End Property

    ReadOnly Property isOpen() As Boolean
        Get
            Return lOpen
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

    End Sub

    Sub CommitTransaction()

    End Sub

    Sub RollbackTransaction()

    End Sub

    ''' <summary>
    ''' The listing is recreated before GetSchemaInfo runs because AddSchemaTable adds rows to it
    ''' while sections are parsed; calling Open again replaces both the listing and the schema
    ''' entries.
    ''' </summary>
    Function Open() As Boolean
        Try
            lSchemaTable = New DataTable("Tables")
            lSchemaTable.Columns.Add("TABLE_TYPE")
            lSchemaTable.Columns.Add("TABLE_NAME")
            lSchemaTable.Columns.Add("COLUMN_NAME")

            ' On a parse failure the error comes from GetSchemaInfo and isOpen keeps its previous
            ' value.
            cSchemaInfo = GetSchemaInfo()
            If cSchemaInfo Is Nothing Then
                Return False
            End If
            lOpen = True
            Return True
        Catch jj As Exception
            lErrorMessage = "[Open] " & jj.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads schema.ini line by line. Each line that begins with "[" starts a section whose
    ''' attribute lines follow it. Returns Nothing, with ErrorMessage set, if the file cannot be
    ''' read or any line fails to parse.
    ''' </summary>
    Private Function GetSchemaInfo() As Collection
        Try
            'test access to share on server
            If lSchemaFolder.StartsWith("\\") Then
                ' For a UNC folder, schema.ini is opened once and closed at once before the real
                ' read.
                Using fsLockfile As New IO.FileStream(lSchemaFolder & "\schema.ini", IO.FileMode.Open, IO.FileAccess.Read)

                End Using
            End If
        Catch ex As Exception
            ' Any failure of that probe only costs a one-second wait; the read below still runs
            ' and reports its own error.
            System.Threading.Thread.Sleep(1000)
        End Try
        'try to open files

        Try
            ' Local collection that Open stores into the field; the field is only replaced once
            ' parsing has finished.
            Dim cSchemaInfo As New Collection
            '[schema.ini]
            'ColNameHeader=False | True | Yes | No | 1 | 0
            'Format=TabDelimited | Delimited(char)|FixedLength
            'MaxScanRows=<Number of rows to consider for data type inference>
            'CharacterSet=ANSI | OEM | Code_Page
            'Col<ColumnNumber>=<Column Name> <Type> [Width <width>]

            Using srSchema As New System.IO.StreamReader(lSchemaFolder & "\schema.ini", System.Text.Encoding.Default)
                While Not srSchema.EndOfStream
                    Dim s As String = srSchema.ReadLine
                    ' A header such as "[Orders.txt]" or "[Orders.TXT]" gives the name "Orders",
                    ' and "[Orders]" gives "Orders" as well.
                    If Text.RegularExpressions.Regex.IsMatch(s, "^\[.+\]") Then
                        Dim lSchema As New clsSchemaEntry

                        If Text.RegularExpressions.Regex.IsMatch(s, "\.txt", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                            lSchema.TableName = System.Text.RegularExpressions.Regex.Replace(s, "^\[(.+)\.txt\]", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                        Else
                            lSchema.TableName = System.Text.RegularExpressions.Regex.Replace(s, "^\[(.+)\]", "$1")
                        End If
                        lSchema.TableName = CheckFixSchemaName(lSchema.TableName)
                        ' Attribute lines are read until the next header, a blank line or the end
                        ' of the file. Lines after a blank line in the same section are skipped,
                        ' because the outer loop only acts on lines that begin with "[".
                        Do Until srSchema.EndOfStream
                            ' Peek stops before the next header is consumed, so the outer loop
                            ' still reads it and starts the next section.
                            If srSchema.Peek = AscW("["c) Then Exit Do
                            s = srSchema.ReadLine

                            If s = "" Or Text.RegularExpressions.Regex.IsMatch(s, "^\[") Then
                                Exit Do
                            Else
                                ' The greedy first group splits at the last "=": "Col1=Name Char
                                ' Width 10" gives "Col1" and "Name Char Width 10". A line with no
                                ' "=" comes back whole in both values.
                                Dim sAttr As String = System.Text.RegularExpressions.Regex.Replace(s, "(.*)=(.*)", "$1")
                                Dim sVal As String = System.Text.RegularExpressions.Regex.Replace(s, "(.*)=(.*)", "$2")
                                Select Case sAttr.ToUpper

                                    Case "FORMAT"
                                        ' "Delimited(;)" becomes Format "DELIMITED" with Separator
                                        ' ";", the separator taken from the original-case value;
                                        ' "TabDelimited" stays "TABDELIMITED".
                                        lSchema.Format = sVal.ToUpper
                                        If Left(lSchema.Format, 9) = "DELIMITED" Then
                                            lSchema.Separator = System.Text.RegularExpressions.Regex.Replace(sVal, ".*\((.*)\)", "$1")
                                            lSchema.Format = "DELIMITED"
                                        End If
                                    Case "ENCODING"
                                        lSchema.FileEncoding = sVal
                                    Case "ENCODINGOUT"
                                        lSchema.FileEncodingOut = sVal
                                    Case Else
                                        ' Any attribute whose name starts with COL, in any case,
                                        ' is read as a column. Its value needs at least two
                                        ' space-separated words, name then type, or the index
                                        ' throws and the whole parse fails.
                                        If Left(sAttr, 3).ToUpper = "COL" Then
                                            Dim lColumn As New clsColumn
                                            ' "CustNo Char Width 10" gives name CustNo, type Char,
                                            ' size 10. Words are split on single spaces, so a
                                            ' double space shifts the positions, and a fourth word
                                            ' that is not a number makes CInt throw.
                                            lColumn.colName = sVal.Split(" "c)(0)
                                            lColumn.colDataType = sVal.Split(" "c)(1)
                                            If sVal.Split(" "c).Length >= 4 Then
                                                lColumn.colDataSize = CInt(sVal.Split(" "c)(3))
                                            Else
                                                lColumn.colDataSize = 1
                                            End If
                                            lSchema.Columns.Add(lColumn)
                                        End If

                                End Select
                            End If
                        Loop
                        ' The entry's own name is passed, so the name check inside AddSchemaTable
                        ' always passes. Its result is ignored, and a section with no columns is
                        ' still kept in the collection.
                        AddSchemaTable(lSchema.TableName, lSchema)
                        cSchemaInfo.Add(lSchema)
                    End If
                End While
            End Using
            Return cSchemaInfo
        Catch jj As Exception
            lErrorMessage = "[GetSchemaInfo] " & jj.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds one listing row per column of the entry. When there are no columns it only sets
    ''' ErrorMessage and still returns True.
    ''' </summary>
    Private Function AddSchemaTable(ByVal strTable As String, ByRef lSchemaInfo As clsSchemaEntry) As Boolean
        Try
            If lSchemaInfo.TableName = strTable Then
                If lSchemaInfo.Columns.Count > 0 Then
                    For Each lColumn As clsColumn In lSchemaInfo.Columns
                        Dim drSchema As DataRow = lSchemaTable.NewRow
                        drSchema("TABLE_TYPE") = "TABLE"
                        drSchema("TABLE_NAME") = strTable
                        drSchema("COLUMN_NAME") = lColumn.colName
                        lSchemaTable.Rows.Add(drSchema)
                    Next
                Else
                    lErrorMessage = "[AddSchemaTable][" & strTable & "] No columns found in schema.ini!"
                    Return True
                End If
            Else
                lErrorMessage = "[AddSchemaTable][" & strTable & "] schema.ini not found!"
                Return False
            End If
            Return True
        Catch ex As Exception
            lErrorMessage = "[AddSchemaTable][" & strTable & "] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the DataTable in the given slot with one typed column per schema column. For
    ''' example, Char and LongChar map to String, Currency and Single to Single, and Short to Int16.
    ''' A type not listed here gets no column.
    ''' </summary>
    Private Function CreateDataTable(ByVal strTable As String, ByVal tableID As Integer) As Boolean
        Try
            ' Table names are compared without regard to case, in the same way as in Query's
            ' lookup.
            If lCurrentSchema.TableName.ToUpper = strTable.ToUpper Then
                If lCurrentSchema.Columns.Count > 0 Then
                    lDataTable(tableID) = New DataTable(strTable)
                    For Each lColumn As clsColumn In lCurrentSchema.Columns
                        Select Case lColumn.colDataType.ToUpper
                            Case "CHAR"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.String"))
                            Case "INTEGER"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.Int32"))
                            Case "FLOAT"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.Double"))
                            Case "DATE"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.DateTime"))
                            Case "BIT"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.Boolean"))
                            Case "BYTE"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.Byte"))
                            Case "CURRENCY"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.Single"))
                            Case "LONGCHAR"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.String"))
                            Case "SHORT"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.Int16"))
                            Case "SINGLE"
                                lDataTable(tableID).Columns.Add(lColumn.colName, System.Type.GetType("System.Single"))
                        End Select
                    Next
                Else
                    lErrorMessage = "[CreateDataTable][" & strTable & "] No columns found in schema.ini!"
                    ' An entry with no columns sets ErrorMessage but returns True, so Query goes
                    ' on to import into the table already in that slot.
                    Return True
                End If
            Else
                lErrorMessage = "[CreateDataTable][" & strTable & "] does not exist in schema.ini!"
                Return False
            End If
            Return True
        Catch ex As Exception
            lErrorMessage = "[CreateDataTable][" & strTable & "] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the table in the given slot from &lt;table&gt;.txt, one row per non-blank line. A
    ''' missing file returns True and leaves the table empty.
    ''' </summary>
    Private Function ImportTextfile(ByVal strTable As String, ByVal tableID As Integer, ByVal fileEncoding As System.Text.Encoding) As Boolean
        Try

            If modMain.FileExists(lSchemaFolder & "\" & strTable & ".txt") Then
                Using srTextfile As New IO.StreamReader(lSchemaFolder & "\" & strTable & ".txt", fileEncoding)
                    Dim aRowData() As String
                    Dim iColumn As Integer = 0
                    ' Separator comes from Delimited(x); TabDelimited uses a tab instead.
                    Dim sDellimiter As String = lCurrentSchema.Separator
                    If lCurrentSchema.Format.ToUpper = "TABDELIMITED" Then
                        sDellimiter = vbTab
                    End If
                    Do Until srTextfile.EndOfStream
                        Dim sRowData As String = srTextfile.ReadLine
                        If sRowData <> "" Then
                            Select Case lCurrentSchema.Format.ToUpper
                                Case "FIXEDLENGTH"
                                    iColumn = 0
                                    Dim iStartPosition As Integer = 0
                                    ' Has one element more than there are columns. Fixed-length
                                    ' fields are consecutive slices, each starting at the sum of
                                    ' the widths before it.
                                    ReDim aRowData(lCurrentSchema.Columns.Count)
                                    For Each lColumn As clsColumn In lCurrentSchema.Columns
                                        ' With widths 5 and 3, "ABCDEFGH" gives "ABCDE" and "FGH".
                                        ' A short line "ABCDEF" gives "ABCDE" and "F", and "ABC"
                                        ' gives "ABC" and "" through the branch below.
                                        If sRowData.Length >= iStartPosition And sRowData.Length >= iStartPosition + lColumn.colDataSize Then
                                            aRowData(iColumn) = sRowData.Substring(iStartPosition, lColumn.colDataSize)
                                        ElseIf sRowData.Length > iStartPosition + 1 And iStartPosition + 1 + lColumn.colDataSize > sRowData.Length And sRowData.Length >= iStartPosition + (sRowData.Length - iStartPosition) + 2 Then
                                            If iStartPosition = 0 Then
                                                aRowData(iColumn) = sRowData
                                            Else
                                                aRowData(iColumn) = sRowData.Substring(iStartPosition, sRowData.Length - iStartPosition + 1)
                                            End If
                                        ElseIf iStartPosition + lColumn.colDataSize > sRowData.Length Then
                                            If iStartPosition = 0 Then
                                                If sRowData.Length > 0 Then
                                                    aRowData(iColumn) = sRowData
                                                End If
                                            ElseIf sRowData.Length > iStartPosition Then
                                                If sRowData.Length - iStartPosition > lColumn.colDataSize Then
                                                    aRowData(iColumn) = sRowData.Substring(iStartPosition, lColumn.colDataSize)
                                                Else
                                                    aRowData(iColumn) = sRowData.Substring(iStartPosition, sRowData.Length - iStartPosition)
                                                End If
                                            Else
                                                aRowData(iColumn) = ""
                                            End If
                                        End If
                                        iStartPosition = iStartPosition + lColumn.colDataSize
                                        iColumn = iColumn + 1
                                    Next
                                Case Else
                                    ' No quoting is recognised, so every occurrence of the
                                    ' separator splits a field; matching uses text comparison.
                                    aRowData = Split(sRowData, sDellimiter, -1, CompareMethod.Text)
                                    ' Fields beyond the schema columns are dropped and missing
                                    ' ones become Nothing: with three columns, "a;b" gives "a",
                                    ' "b", Nothing and one spare slot.
                                    ReDim Preserve aRowData(lCurrentSchema.Columns.Count)
                            End Select
                            iColumn = 0
                            Dim drData As DataRow = lDataTable(tableID).NewRow()
                            ' Fields are assigned to schema columns by position, in the order of
                            ' the Col lines.
                            For Each lColumn As clsColumn In lCurrentSchema.Columns
                                Dim Result As Object = Nothing
                                Select Case lColumn.colDataType.ToUpper
                                    Case "CHAR"
                                        ' Character fields are stored as read, without trimming.
                                        drData(lColumn.colName) = aRowData(iColumn)
                                    Case "INTEGER"
                                        ' A blank or non-numeric field leaves the column unset. A
                                        ' value TryParse rejects but IsNumeric accepts goes
                                        ' through CInt, so "12.5" is stored as 12 under
                                        ' round-half-to-even.
                                        If IsNumeric(aRowData(iColumn)) Then
                                            If Integer.TryParse(Trim(aRowData(iColumn)), Result) Then
                                                drData(lColumn.colName) = Convert.ToInt32(Trim(aRowData(iColumn)))
                                            Else
                                                drData(lColumn.colName) = CInt(Trim(aRowData(iColumn)))
                                            End If
                                        End If
                                    Case "FLOAT"
                                        ' Same pattern as for integers, with Double; parsing
                                        ' follows the current culture.
                                        If IsNumeric(aRowData(iColumn)) Then
                                            If Double.TryParse(Trim(aRowData(iColumn)), Result) Then
                                                drData(lColumn.colName) = Convert.ToDouble(Trim(aRowData(iColumn)))
                                            Else
                                                drData(lColumn.colName) = CDbl(Trim(aRowData(iColumn)))
                                            End If
                                        End If
                                    Case "DATE"
                                        ' IsDate checks the raw field and the value is converted
                                        ' after trimming, both using the current culture.
                                        If IsDate(aRowData(iColumn)) Then
                                            drData(lColumn.colName) = Convert.ToDateTime(Trim(aRowData(iColumn)))
                                        End If
                                    Case "BIT"
                                        ' BIT and BYTE are set only when the field is not blank. An
                                        ' invalid value throws here, the whole import fails, and
                                        ' Query returns False.
                                        If Trim(aRowData(iColumn)) <> "" Then drData(lColumn.colName) = Convert.ToBoolean(Trim(aRowData(iColumn)))
                                    Case "BYTE"
                                        If Trim(aRowData(iColumn)) <> "" Then drData(lColumn.colName) = Convert.ToByte(Trim(aRowData(iColumn)))
                                    Case "CURRENCY"
                                        ' Currency values are stored as Single, the same column
                                        ' type CreateDataTable gives them.
                                        If IsNumeric(aRowData(iColumn)) Then
                                            If Single.TryParse(Trim(aRowData(iColumn)), Result) Then
                                                drData(lColumn.colName) = Convert.ToSingle(Trim(aRowData(iColumn)))
                                            Else
                                                drData(lColumn.colName) = CSng(Trim(aRowData(iColumn)))
                                            End If
                                        End If
                                    Case "LONGCHAR"
                                        drData(lColumn.colName) = aRowData(iColumn)
                                    Case "SHORT"
                                        If IsNumeric(aRowData(iColumn)) Then
                                            If Int16.TryParse(Trim(aRowData(iColumn)), Result) Then
                                                drData(lColumn.colName) = Convert.ToInt16(Trim(aRowData(iColumn)))
                                            Else
                                                drData(lColumn.colName) = CShort(Trim(aRowData(iColumn)))
                                            End If
                                        End If
                                    Case "SINGLE"
                                        If IsNumeric(aRowData(iColumn)) Then
                                            If Single.TryParse(Trim(aRowData(iColumn)), Result) Then
                                                drData(lColumn.colName) = Convert.ToSingle(Trim(aRowData(iColumn)))
                                            Else
                                                drData(lColumn.colName) = CSng(Trim(aRowData(iColumn)))
                                            End If
                                        End If
                                End Select
                                ' Advanced once per schema column, so the columns stay aligned
                                ' with the fields by position.
                                iColumn = iColumn + 1
                            Next
                            lDataTable(tableID).Rows.Add(drData)
                        End If
                    Loop
                End Using
            Else
                ' A missing data file counts as an empty table, not as an error.
                Return True
            End If
            Return True
        Catch ex As Exception
            lErrorMessage = "[ImportTextfile][" & strTable & "] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Every table with rows or an existing file is written back in full, so an emptied table leaves
    ''' an empty file. The old file is deleted first, then recreated.
    ''' </summary>
    Private Function ExportDatabase() As Boolean
        Try
            ' Each slot of the table array is visited. The trailing Nothing slot is skipped, and
            ' so is any table Query did not add to the in-memory DataSet, which covers names
            ' missing from schema.ini.
            For Each dt As DataTable In lDataTable
                If dt Is Nothing OrElse dt.DataSet Is Nothing Then Continue For
                Dim lSchema As New clsSchemaEntry
                ' Names are compared here without regard to case, as in Query. If nothing matches, lSchema
                ' keeps the last entry the loop visited.
                For Each lSchema In cSchemaInfo
                    If lSchema.TableName.ToUpper = dt.TableName.ToUpper Then
                        Exit For
                    End If
                Next
                If dt.Rows.Count > 0 OrElse modMain.FileExists(lSchemaFolder & "\" & dt.TableName & ".txt") Then
                    If modMain.FileExists(lSchemaFolder & "\" & dt.TableName & ".txt") Then
                        System.IO.File.Delete(lSchemaFolder & "\" & dt.TableName & ".txt")
                    End If
                    ' The file is written with the entry's FileEncoding, the same setting used for
                    ' reading; ENCODINGOUT is stored in the entry, but this writer does not use
                    ' it.
                    Using swRecord As IO.StreamWriter = New IO.StreamWriter(lSchemaFolder & "\" & dt.TableName & ".txt", False, GetEncoding(lSchema.FileEncoding, ""))
                        For Each dr As DataRow In dt.Rows
                            Dim sRecord As String = ""
                            For Each lColumn As clsColumn In lSchema.Columns
                                ' Format is compared exactly, relying on the upper-casing done
                                ' during parsing; for any other format each row is written as an
                                ' empty line.
                                Select Case lSchema.Format
                                    Case "DELIMITED"
                                        ' Fields are joined with the separator without quoting,
                                        ' and a DBNull value writes an empty field.
                                        sRecord = sRecord & dr(lColumn.colName).ToString() & lSchema.Separator
                                    Case "TABDELIMITED"
                                        sRecord = sRecord & dr(lColumn.colName).ToString() & vbTab
                                    Case "FIXEDLENGTH"
                                        Dim sColumn As String = dr(lColumn.colName).ToString()
                                        ' Values shorter than the width are padded with spaces on
                                        ' the right, so width 5 turns "AB" into "AB   "; longer
                                        ' values are written in full, not cut.
                                        If sColumn.Length < lColumn.colDataSize Then
                                            For x As Integer = 1 To lColumn.colDataSize - sColumn.Length
                                                sColumn = sColumn & " "
                                            Next
                                        End If
                                        sRecord = sRecord & sColumn
                                End Select
                            Next
                            Select Case lSchema.Format
                                Case "DELIMITED"
                                    ' Removes the separator left after the last field: "a;b;"
                                    ' becomes "a;b".
                                    sRecord = Left(sRecord, sRecord.Length - lSchema.Separator.Length)
                                Case "TABDELIMITED"
                                    sRecord = Left(sRecord, sRecord.Length - vbTab.Length)
                            End Select
                            swRecord.WriteLine(sRecord)
                        Next
                    End Using
                End If
            Next
            Return True
        Catch ex As Exception
            lErrorMessage = "[ExportDatabase] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' On Error Resume Next lets each release step run even if an earlier one throws. After Close,
    ''' Query fails until Open is called again.
    ''' </summary>
    Sub Close()
        On Error Resume Next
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
        lOpen = False
    End Sub

    ''' <summary>
    ''' Every call reloads each named table from its file, so nothing is cached between queries. Any
    ''' previous result is dropped.
    ''' </summary>
    Function Query(ByVal sqlQuery As String) As Boolean
        Try
            If lOpen = True Then
                lLastTimeDuration = 0
                ' Wall-clock start time used for LastDuration.
                Dim dtQueryStart As DateTime = Now
                lDataSet = New DataSet
                Dim tables As New Collection
                Dim dsCreateTables As New DataSet
                lDataTable = Nothing
                lResultTable = New DataTable("Result")

                ' The patterns are tried in order and the first that matches decides. A space is
                ' appended so a name at the very end still has whitespace after it: "select * from
                ' orders where id=1" gives "orders", and "from a join b on ..." gives "a" and "b".
                If System.Text.RegularExpressions.Regex.IsMatch(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(on|join|where))", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                    For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(on|join|where))", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                        tables.Add(m.Value.TrimEnd(";"c))
                        LogMessage(" • found tablename [" & m.Value.TrimEnd(";"c) & "]", LogMessageEnum.eNormal, True)
                    Next
                ElseIf System.Text.RegularExpressions.Regex.IsMatch(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(.*))", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                    For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(sqlQuery & " ", "(?<=(from|join)\s)[^\s]*(?=\s(.*))", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                        tables.Add(m.Value.TrimEnd(";"c))
                        LogMessage(" • found tablename [" & m.Value.TrimEnd(";"c) & "]", LogMessageEnum.eNormal, True)
                    Next
                ElseIf System.Text.RegularExpressions.Regex.IsMatch(sqlQuery & " ", "^update ([^ ]+) .*", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                    ' "update orders set x=1" gives "orders".
                    tables.Add(System.Text.RegularExpressions.Regex.Replace(sqlQuery & " ", "^update ([^ ]+) .*", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase))
                    LogMessage(" • found tablename [" & System.Text.RegularExpressions.Regex.Replace(sqlQuery & " ", "^update ([^ ]+) .*", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "]", LogMessageEnum.eNormal, True)
                ElseIf System.Text.RegularExpressions.Regex.IsMatch(sqlQuery & " ", "^insert into ([^ (]+)[ (].*", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                    ' "insert into orders(a,b) values ..." gives "orders", since the name stops at
                    ' a space or an opening parenthesis.
                    tables.Add(System.Text.RegularExpressions.Regex.Replace(sqlQuery & " ", "^insert into ([^ (]+)[ (].*", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase))
                    LogMessage(" • found tablename [" & System.Text.RegularExpressions.Regex.Replace(sqlQuery & " ", "^insert into ([^ (]+)[ (].*", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "]", LogMessageEnum.eNormal, True)
                Else
                    lErrorMessage = "[Query] Could not parse tablename(s) from query!"
                    Return False
                End If

                If tables.Count > 0 Then
                    ' The upper bound is the table count, so the array has one extra slot, which
                    ' stays Nothing; table number n lives in slot n-1.
                    ReDim lDataTable(tables.Count)
                    'populate database-copy if it doesn't contain all files from the query
                    For dtID As Integer = 1 To tables.Count
                        'add table-object; columns for all fields in schema.ini are added by CreateDataTable
                        lDataTable(dtID - 1) = New DataTable(CStr(tables(dtID)))
                        'add data to tables if table is found in schema.ini
                        For Each lCurrentSchema In cSchemaInfo
                            ' Case-insensitive match; the first matching section wins. A name with
                            ' no section keeps its empty placeholder table and is never added to
                            ' the DataSet.
                            If lCurrentSchema.TableName.ToUpper = tables(dtID).ToString.ToUpper Then
                                If CreateDataTable(CStr(tables(dtID)), dtID - 1) = False Then
                                    Return False
                                End If
                                ' The data file is read with the section's ENCODING setting.
                                If ImportTextfile(CStr(tables(dtID)), dtID - 1, GetEncoding(lCurrentSchema.FileEncoding, "")) = False Then
                                    Return False
                                End If
                                dsCreateTables.Tables.Add(lDataTable(dtID - 1))
                                LogMessage(" • imported " & lDataTable(dtID - 1).Rows.Count.ToString() & " row(s) for table [" & tables(dtID).ToString() & "]", LogMessageEnum.eNormal, gAutoLog)
                                Exit For
                            End If
                        Next
                    Next

                    ' Only a statement that begins with optional spaces and then "select", in any
                    ' case, counts as a query. Anything else, including one that begins with a tab
                    ' or line break, takes the write-back path.
                    If Text.RegularExpressions.Regex.IsMatch(sqlQuery, "^([ ]*)(?i:select)") = False Then
                        lIsNonquery = True
                        ' A negative count from the command is stored as 0.
                        lAffectedRecords = QueryADataSet.DsCommand.ExecuteNonQuery(sqlQuery, dsCreateTables)
                        If lAffectedRecords < 0 Then
                            lAffectedRecords = 0
                        End If

                        'save everything again
                        If ExportDatabase() = False Then
                            ' Every loaded table is written back even when no row was affected. A
                            ' write failure returns False, and tables already rewritten stay
                            ' rewritten.
                            Return False
                        End If
                    Else
                        ' lResultTable keeps the command's table for Read, while ReadDataset gets
                        ' a copy; a Nothing result leaves the fresh empty Result table in place.
                        lResultTable = QueryADataSet.DsCommand.ExecuteToTable(sqlQuery, dsCreateTables)
                        If lResultTable IsNot Nothing Then
                            'copy all rows to real dataset if there are any
                            lAffectedRecords = lResultTable.Rows.Count
                            lDataSet.Tables.Add(lResultTable.Copy)
                        Else
                            lAffectedRecords = 0
                        End If
                        lIsNonquery = False
                    End If
                    If lAffectedRecords < 0 Then
                        lAffectedRecords = 0
                    End If
                    ' The working DataSet is disposed once the statement has run and any
                    ' write-back is done; only the result table and its copy outlive the call.
                    dsCreateTables.Dispose()

                    Dim span As TimeSpan = Now.Subtract(dtQueryStart)
                    ' The whole span is counted. A run of 1 min 2.5 s gives 62500 ms.
                    lLastTimeDuration = CInt(span.TotalMilliseconds)
                    Return True
                Else
                    lErrorMessage = "[Query] Could not resolve any tables from query!"
                    Return False
                End If
            Else
                ' This path logs the error but does not set ErrorMessage.
                LogMessage(">>> Query: database not open!", LogMessageEnum.eError, True)
                Return False
            End If
        Catch ex As Exception
            ' Any exception, including one from the command or the file I/O, ends up here;
            ' LastDuration then stays 0.
            lErrorMessage = "[Query] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Always returns False with ErrorMessage set; text files have no XML export here.
    ''' </summary>
    Function XMLoutput(ByVal XMLfile As String) As Boolean
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
    End Function

    ''' <summary>
    ''' Result table of the last select. After another kind of statement it is the empty Result
    ''' table Query created, and before the first Query it is Nothing.
    ''' </summary>
    Function Read() As DataTable
        Return lResultTable
    End Function

    ''' <summary>
    ''' After a select it holds one table, a copy of the result; callers may replace it, and Query
    ''' overwrites it on each call.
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
    ''' Always returns False with ErrorMessage set, whatever the arguments.
    ''' </summary>
    Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        lErrorMessage = "The Text-driver doesn's support running Stored Procedures!"
        Return False
    End Function
End Class
