' Wraps one SQL Server connection: connection settings go in through write-only properties, Open
' builds a connection string from them, and Query, RunStoredProcedure and the two table checks run
' commands on that connection with the current transaction, if any, and the QueryTimeout value.
' Query picks its result shape from a marker at the end of the SQL text: an adapter-filled
' DataSet, a JSON text buffer, or a DataTable loaded from a reader. XMLoutput and JSONoutput then
' write the result of an XML- or JSON-marked Query to a file. The Boolean methods catch failures,
' store the message in ErrorMessage behind a bracketed method name, and return False. Elapsed
' milliseconds and the affected count are kept for the last call.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class DatabaseSQLSERVER

    ''' <summary>
    ''' Created by Open and Nothing until then; every command, schema read and transaction in the
    ''' class uses this one connection.
    ''' </summary>
    Private dbCon As SqlConnection
    ''' <summary>
    ''' Replaced by each XML-marked Query and kept so that XMLoutput can run its SelectCommand
    ''' again.
    ''' </summary>
    Private dbAdapter As New SqlDataAdapter
    ''' <summary>
    ''' Filled by a JSON-marked Query, written out by JSONoutput and cleared by Close.
    ''' </summary>
    Private jsonResult As New Text.StringBuilder
    ''' <summary>
    ''' Nothing outside a transaction; BeginTransaction sets it and CommitTransaction or
    ''' RollbackTransaction clears it, and each command copies it into its Transaction property.
    ''' </summary>
    Private dbTrans As SqlTransaction
    ''' <summary>
    ''' Rebuilt by every Query, so a DataSet read through ReadDataset is only the result of the
    ''' latest call.
    ''' </summary>
    Private dbDataset As DataSet
    ''' <summary>
    ''' Seconds, written into the connection string as Connection Timeout.
    ''' </summary>
    Private dbConnectTimeout As Integer = 30
    ''' <summary>
    ''' Seconds, set as CommandTimeout on every command this class builds.
    ''' </summary>
    Private dbQueryTimeout As Integer = 300
    ''' <summary>
    ''' True selects Integrated Security; False sends the Username and Password values instead.
    ''' </summary>
    Private dbUseLogonIdentity As Boolean = True
    Private dbPersistSecurityInfo As Boolean = False

    ''' <summary>
    ''' Milliseconds taken by the last Open, Query or RunStoredProcedure; reset to 0 at the start,
    ''' so it stays 0 when the call fails before finishing.
    ''' </summary>
    Public ReadOnly Property LastDuration() As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property
    Private lLastTimeDuration As Integer
    ''' <summary>
    ''' Lets Open skip reconnecting; set by a successful Open, cleared by Close and refreshed from
    ''' the live state by isOpen.
    ''' </summary>
    Private lOpen As Boolean = False
    Private lServer As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    ''' <summary>
    ''' False after Query, True after RunStoredProcedure.
    ''' </summary>
    Public ReadOnly Property isNonQuery() As Boolean
        Get
            Return lIsNonquery
        End Get
    End Property
    Private lIsNonquery As Boolean
    ''' <summary>
    ''' For a JSON-marked Query this is 1 whatever the row count; otherwise a row count or affected
    ''' count, never negative after Query.
    ''' </summary>
    Public ReadOnly Property AffectedRecords() As Integer
        Get
            Return lAffectedRecords
        End Get
    End Property
    Public Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
        Set(ByVal Value As String)
            lErrorMessage = Value
        End Set
    End Property
    ''' <summary>
    ''' Tracks whether BeginTransaction succeeded; cleared by CommitTransaction, RollbackTransaction
    ''' and Open.
    ''' </summary>
    Private lTransaction As Boolean = False
    Public ReadOnly Property SchemaTables As DataTable
        Get
            Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Tables)
        End Get
    End Property
    ''' <summary>
    ''' With a name, the restriction array filters the Columns collection by catalog, owner, table
    ''' and column; only the table slot is filled, so every schema holding that table name matches.
    ''' </summary>
    Public ReadOnly Property SchemaColumns(Optional tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns)
            Else
                Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns,
                                   New String() {Nothing,
                                                 Nothing,
                                                 tableName,
                                                 Nothing})
            End If
        End Get
    End Property
    Public ReadOnly Property Connection() As SqlConnection
        Get
            Return dbCon
        End Get
    End Property
    Public WriteOnly Property Server() As String
        Set(ByVal Value As String)
            lServer = Value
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
    ''' Reads the connection's real state rather than trusting lOpen; any exception, such as dbCon
    ''' still being Nothing, gives False, and the result is written back to lOpen so a dropped
    ''' connection lets Open reconnect.
    ''' </summary>
    Public ReadOnly Property isOpen() As Boolean
        Get
            Try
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
    Public WriteOnly Property UseLogonIdentity() As Boolean
        Set(ByVal Value As Boolean)
            dbUseLogonIdentity = Value
        End Set
    End Property
    Public WriteOnly Property PersisSecurityInfo() As Boolean
        Set(ByVal Value As Boolean)
            dbPersistSecurityInfo = Value
        End Set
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
    ''' On failure only the message is stored and dbTrans keeps its old value, so commands carry on
    ''' without a new transaction.
    ''' </summary>
    Public Sub BeginTransaction()

        Try
            dbTrans = dbCon.BeginTransaction
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try

    End Sub
    ''' <summary>
    ''' State is cleared even when Commit throws, so later commands run outside any transaction
    ''' either way.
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
    ''' As with commit, state is cleared even when Rollback throws.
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
    ''' Returns True without touching anything when lOpen is already True; only a real connect
    ''' resets the duration and the transaction flag.
    ''' </summary>
    Public Function Open() As Boolean

        Try
            If Not lOpen Then
                lTransaction = False
                lLastTimeDuration = 0
                Dim dStartTime As Date = Now
                Dim strConnection As String
                ' With the defaults, server S and database D this starts as "Connection
                ' Timeout=30;Data Source=S;Initial Catalog=D;" and then gets "Persist Security
                ' Info=False;Integrated Security=True;".
                strConnection = "Connection Timeout=" & dbConnectTimeout.ToString & ";" &
                                "Data Source=" & lServer & ";" &
                                "Initial Catalog=" & lDatabase & ";"
                If dbPersistSecurityInfo Then
                    strConnection = strConnection & "Persist Security Info=True;"
                Else
                    strConnection = strConnection & "Persist Security Info=False;"
                End If
                If dbUseLogonIdentity Then
                    strConnection = strConnection & "Integrated Security=True;"
                Else
                    ' Added through the builder, which quotes a value that holds a ';' or a quote.
                    Dim csb As New SqlConnectionStringBuilder(strConnection)
                    csb.UserID = lUsername
                    csb.Password = lPassword
                    strConnection = csb.ConnectionString
                End If
                ' lOpen becomes True only after this Open succeeds; a failure returns False with
                ' the message prefixed "[Open] ".
                dbCon = New SqlConnection(strConnection)
                dbCon.Open()
                dbTrans = Nothing
                Dim tsDiff As TimeSpan = Now.Subtract(dStartTime)
                ' Elapsed time in milliseconds, for example 1 min 2.5 s gives 62500.
                lLastTimeDuration = CInt(tsDiff.TotalMilliseconds)
            End If
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try
        lOpen = True
        Return True

    End Function
    ''' <summary>
    ''' Releases the buffer, connection, adapter, transaction and DataSet; any exception is
    ''' swallowed and the Finally always marks the object closed.
    ''' </summary>
    Public Sub Close()

        Try
            jsonResult.Clear()
            If Not dbCon Is Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If Not dbAdapter Is Nothing Then dbAdapter.Dispose()
            If Not dbTrans Is Nothing Then dbTrans.Dispose()
            If Not dbDataset Is Nothing Then dbDataset.Dispose()
        Catch ex As Exception
        Finally
            lOpen = False
        End Try

    End Sub
    ''' <summary>
    ''' The SQL text's suffix chooses the mode; without a marker the text runs as given through a
    ''' reader.
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean

        Dim dbCommand As SqlCommand = Nothing
        Dim dbReader As SqlDataReader = Nothing
        Try

            lLastTimeDuration = 0
            lAffectedRecords = 0
            Dim dStartTime As Date = Now
            lIsNonquery = False
            ' A new DataSet is named from gInfo.ProductNameShort on every call, replacing the
            ' previous result.
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")
            If sqlQuery.EndsWith(":::XMLDATA:::") Then

                ' 13 is the length of ":::XMLDATA:::" (3 + 7 + 3), so "SELECT ... FOR XML
                ' AUTO:::XMLDATA:::" runs as "SELECT ... FOR XML AUTO".
                sqlQuery = sqlQuery.Substring(0, sqlQuery.Length - 13)
                dbAdapter = New SqlDataAdapter
                dbAdapter.SelectCommand = New SqlCommand(sqlQuery, dbCon)
                dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout
                dbAdapter.SelectCommand.Transaction = dbTrans
                ' Fill returns the number of rows it added, which becomes the affected count.
                lAffectedRecords = dbAdapter.Fill(dbDataset)
                ' Only the first table is renamed; further result sets keep the names Fill gives
                ' them.
                If dbDataset.Tables.Count > 0 Then dbDataset.Tables(0).TableName = gInfo.ProductNameShort & "_DataTable"

            ElseIf sqlQuery.EndsWith(":::JSONDATA:::") Then

                jsonResult = New Text.StringBuilder
                ' 14 is the length of ":::JSONDATA:::" (3 + 8 + 3).
                sqlQuery = sqlQuery.Substring(0, sqlQuery.Length - 14)
                dbCommand = New SqlCommand(sqlQuery, dbCon)
                dbCommand.CommandTimeout = dbQueryTimeout
                dbCommand.Transaction = dbTrans
                dbReader = dbCommand.ExecuteReader
                ' Only the first column of each row is appended, with no separator, so JSON text
                ' that SQL Server splits over several rows, as it does with long FOR JSON output,
                ' is joined back into one string.
                If dbReader.HasRows Then
                    Do While dbReader.Read
                        jsonResult.Append(dbReader.GetValue(0).ToString())
                    Loop
                Else
                    ' An empty result still gives valid JSON, an empty array.
                    jsonResult.Append("[]")
                End If
                lAffectedRecords = 1

            Else

                Dim datTable As New DataTable(gInfo.ProductNameShort & "_DataTable")
                dbCommand = New SqlCommand(sqlQuery, dbCon)
                dbCommand.CommandTimeout = dbQueryTimeout
                ' The command carries dbTrans, which is Nothing outside a transaction.
                dbCommand.Transaction = dbTrans
                dbReader = dbCommand.ExecuteReader
                ' The larger of the reader's RecordsAffected and the loaded row count is kept; for
                ' example RecordsAffected -1 with 5 loaded rows gives 5.
                lAffectedRecords = dbReader.RecordsAffected
                datTable.Load(dbReader)
                If datTable.Rows.Count > lAffectedRecords Then lAffectedRecords = datTable.Rows.Count
                dbDataset.Tables.Add(datTable)

            End If
            ' Clamps the -1 a reader or adapter may report; -1 with no rows ends as 0.
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            Dim tsDiff As TimeSpan = Now.Subtract(dStartTime)
            lLastTimeDuration = CInt(tsDiff.TotalMilliseconds)

        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        Finally
            ' Runs on failure too, so the global count holds whatever was set before the error, 0
            ' if it failed early.
            gLastAffectedRecordsCount = lAffectedRecords
            ' The reader is closed before its command is disposed, and before the next command can
            ' use the connection.
            If Not dbReader Is Nothing Then
                dbReader.Close()
                dbReader = Nothing
            End If
            If Not dbCommand Is Nothing Then dbCommand.Dispose()
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Runs the XML-marked Query's SelectCommand a second time through ExecuteXmlReader, so it
    ''' needs that Query first, an open connection and SQL that returns XML; the data goes to a temp
    ''' file first and reaches XMLfile only after the full read.
    ''' </summary>
    Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean, ByVal Encoding As String) As Boolean

        ' GetTempFileName creates the file on disk, which is why the Finally deletes it on every
        ' path.
        Dim XMLtempfile As String = Path.GetTempFileName()
        Try

            Dim xmlSettings As New XmlWriterSettings
            xmlSettings.Encoding = GetEncoding(Encoding, "")
            ' The writer owns the stream it opens on the temp file, so leaving the Using closes
            ' the file before it is read back.
            xmlSettings.CloseOutput = True
            Using xmlWrite As XmlWriter = XmlWriter.Create(XMLtempfile, xmlSettings)
                Using xmlRead As XmlReader = dbAdapter.SelectCommand.ExecuteXmlReader
                    xmlWrite.WriteNode(xmlRead, True)
                End Using
            End Using
            If bFormat Then
                LogMessage(" • formatting XML data...", LogMessageEnum.eNormal, dbAutoLog)
                Dim myDoc As XmlDocument = New XmlDocument
                ' Read back with the same encoding it was written with, then parsed and saved
                ' through XmlDocument.
                Using sr As StreamReader = New StreamReader(XMLtempfile, xmlSettings.Encoding)
                    myDoc.LoadXml(sr.ReadToEnd)
                End Using
                myDoc.Save(XMLfile)
            Else
                _FileCopy(XMLtempfile, XMLfile, True)
            End If
            Return True

        Catch ex As Exception
            lErrorMessage = "[XMLoutput] " & ex.Message
            Return False
        Finally
            If FileExists(XMLtempfile) Then File.Delete(XMLtempfile)
        End Try

    End Function
    ''' <summary>
    ''' Writes the text from the last JSON-marked Query unchanged; after Close the buffer is empty
    ''' and so is the file.
    ''' </summary>
    Public Function JSONoutput(ByVal XMLfile As String, ByVal Encoding As String) As Boolean

        Try

            System.IO.File.WriteAllText(XMLfile, jsonResult.ToString, GetEncoding(Encoding, ""))
            Return True

        Catch ex As Exception
            lErrorMessage = "[JSONoutput] " & ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Callers can also replace the DataSet; the next Query overwrites it.
    ''' </summary>
    Public Property ReadDataset As DataSet
        Get
            Return dbDataset
        End Get
        Set(ByVal value As DataSet)
            dbDataset = value
        End Set
    End Property
    ''' <summary>
    ''' The parameter arrays are parallel and indexed together; colName's length drives the loop, so
    ''' a shorter array raises an index error that ends in False.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String,
                                       ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean

        Dim dbCommand As SqlCommand = Nothing
        Try

            lLastTimeDuration = 0
            Dim dStartTime As Date = Now
            dbCommand = New SqlCommand(colSPname, dbCon)
            dbCommand.CommandType = CommandType.StoredProcedure
            dbCommand.CommandTimeout = dbQueryTimeout
            dbCommand.Transaction = dbTrans
            If colName.Length > 0 Then
                For p As Integer = 0 To colName.Length - 1
                    Dim colParamType As SqlDbType
                    ' Other type names go through Enum.Parse, which is case-sensitive, so
                    ' "VarChar" works but "varchar" throws and the call returns False.
                    Select Case colType(p)
                        Case "Int"
                            colParamType = SqlDbType.Int
                        Case Else
                            colParamType = CType(System.Enum.Parse(GetType(System.Data.SqlDbType), colType(p)), System.Data.SqlDbType)
                    End Select
                    ' colSize must hold an integer; text that does not parse throws.
                    dbCommand.Parameters.Add(colName(p), colParamType, Convert.ToInt32(colSize(p)))
                    ' Direction text must name a ParameterDirection member such as Input, Output,
                    ' InputOutput or ReturnValue.
                    dbCommand.Parameters(colName(p)).Direction = CType(System.Enum.Parse(GetType(System.Data.ParameterDirection), colDirection(p)), System.Data.ParameterDirection)
                    ' Only Input parameters get a value; types not listed below get the text as
                    ' given.
                    If colDirection(p) = "Input" Then
                        LogMessage("add parameter " & colName(p) & "=" & colValue(p), LogMessageEnum.eNormal, dbAutoLog)
                        Select Case colType(p)
                            Case "Char"
                                dbCommand.Parameters(colName(p)).Value = colValue(p)
                            Case "Date"
                                ' Convert.ToDateTime, Decimal.Parse and Double.Parse read the text
                                ' with the current culture, so "1,5" and "1.5" can parse
                                ' differently on different machines.
                                dbCommand.Parameters(colName(p)).Value = Convert.ToDateTime(colValue(p))
                            Case "Decimal"
                                dbCommand.Parameters(colName(p)).Value = Decimal.Parse(colValue(p))
                            Case "Double"
                                dbCommand.Parameters(colName(p)).Value = Double.Parse(colValue(p))
                            Case "Int"
                                dbCommand.Parameters(colName(p)).Value = Convert.ToInt32(colValue(p))
                            Case "Numeric"
                                ' Numeric values go through Convert.ToInt32, so the text must be a
                                ' whole number.
                                dbCommand.Parameters(colName(p)).Value = Convert.ToInt32(colValue(p))
                            Case "VarChar"
                                dbCommand.Parameters(colName(p)).Value = colValue(p)
                            Case Else
                                dbCommand.Parameters(colName(p)).Value = colValue(p)
                        End Select
                    End If
                Next
            End If
            lIsNonquery = True
            ' ExecuteNonQuery returns the rows changed, or -1 for statements other than INSERT,
            ' UPDATE and DELETE; this value is stored unclamped.
            lAffectedRecords = dbCommand.ExecuteNonQuery
            Dim tsDiff As TimeSpan = Now.Subtract(dStartTime)
            lLastTimeDuration = CInt(tsDiff.TotalMilliseconds)
            ' Output values exist only after execution; each parameter marked exactly "Output" is
            ' logged and copied by SetUserVar into the variable named in colVariable at the same
            ' index.
            For p As Integer = 0 To colDirection.Length - 1
                If colDirection(p) = "Output" Then
                    LogMessage("output parameter " & colName(p) & "=" & dbCommand.Parameters(colName(p)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)
                    SetUserVar(colVariable(p), Convert.ToString(dbCommand.Parameters(colName(p)).Value))
                End If
            Next

        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        Finally
            ' The global count is set even when the call fails.
            gLastAffectedRecordsCount = lAffectedRecords
            If Not dbCommand Is Nothing Then dbCommand.Dispose()
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Looks up strTable in the Columns schema; column 2 is TABLE_NAME, matched exactly, and column
    ''' 3 is COLUMN_NAME, matched ignoring case. A table with both columns is left alone and gives
    ''' True; a missing column causes a DROP and CREATE, which loses its rows; a missing table is
    ''' just created.
    ''' </summary>
    Public Function CheckCreatePartnerTable(ByVal strTable As String) As Boolean
        Try

            Dim blnFound As Boolean = False
            ' Splitting gives the two required column names STRSERVER and STRINSTANCE.
            Dim lstFound() As String = "STRSERVER_STRINSTANCE".Split(New Char() {"_"c})
            Dim dbTable As DataTable = dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns)
            Dim dbRow As DataRow
            For Each dbRow In dbTable.Rows
                If dbRow(2).ToString = strTable Then
                    blnFound = True
                    Exit For
                End If
            Next
            Dim blnTableExists As Boolean = blnFound
            If blnFound Then

                ' Stops at the first required column not found, leaving blnFound False.
                For Each myField As String In lstFound
                    blnFound = False
                    For Each dbRow In dbTable.Rows
                        If dbRow(2).ToString = strTable Then
                            If dbRow(3).ToString.ToUpper = myField.ToUpper Then
                                blnFound = True
                                Exit For
                            End If
                        End If
                    Next
                    If blnFound = False Then
                        Exit For
                    End If
                Next

            End If
            If blnFound = False Then
                ' OrElse skips the DROP when the table does not exist; a failed DROP or CREATE
                ' returns False with the text in ErrorMessage.
                If Not blnTableExists OrElse Query("DROP TABLE " & strTable) Then
                    If Query("CREATE TABLE " & strTable & " ([strServer] VarChar(50), [strInstance] VarChar(2))") Then
                        LogMessage(">>> Created Pairing Partner table [" & strTable & "]", LogMessageEnum.eNormal, True)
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
            LogMessage(">>> ERROR in CheckCreatePartnerTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same check-and-rebuild steps as CheckCreatePartnerTable, with three required columns and a
    ''' primary key on strHash.
    ''' </summary>
    Public Function CheckCreateHashingTable(ByVal strTable As String) As Boolean
        Try

            Dim blnFound As Boolean = False
            ' Splitting gives STRHASH, STRSERVER and STRINSTANCE, all of which must exist.
            Dim lstFound() As String = "STRHASH_STRSERVER_STRINSTANCE".Split(New Char() {"_"c})
            Dim dbTable As DataTable = dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns)
            Dim dbRow As DataRow
            For Each dbRow In dbTable.Rows
                If dbRow(2).ToString = strTable Then
                    blnFound = True
                    Exit For
                End If
            Next
            Dim blnTableExists As Boolean = blnFound
            If blnFound Then

                For Each myField As String In lstFound
                    blnFound = False
                    For Each dbRow In dbTable.Rows
                        If dbRow(2).ToString = strTable Then
                            If dbRow(3).ToString.ToUpper = myField.ToUpper Then
                                blnFound = True
                                Exit For
                            End If
                        End If
                    Next
                    If blnFound = False Then
                        Exit For
                    End If
                Next

            End If
            If blnFound = False Then
                If Not blnTableExists OrElse Query("DROP TABLE " & strTable) Then
                    ' strHash is the primary key, so the table takes each hash at most once.
                    If Query("CREATE TABLE " & strTable & " ([strHash] varchar(50) not null, [strServer] varchar(50), [strInstance] varchar(50), primary key (strHash))") Then
                        LogMessage(">>> Created Pairing Hashing table [" & strTable & "]", LogMessageEnum.eNormal, True)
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
            LogMessage(">>> ERROR in CheckCreateHashingTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function

End Class
