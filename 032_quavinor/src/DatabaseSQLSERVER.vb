#Region "Imports"
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO
#End Region

<System.Runtime.InteropServices.ComVisible(False)> Friend Class DatabaseSQLSERVER

    Private dbCon As SqlConnection
    Private dbAdapter As New SqlDataAdapter
    Private jsonResult As New Text.StringBuilder
    Private dbTrans As SqlTransaction
    Private dbDataset As DataSet
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    Private dbUseLogonIdentity As Boolean = True
    Private dbPersistSecurityInfo As Boolean = False

    Private lOpen As Boolean = False
    Private lServer As String = ""
    Private lUsername As String = ""
    Private lPassword As String = ""
    Private lDatabase As String = ""
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    Private lLastTimeDuration As Integer 'duration of latest query, in milliseconds
    Private lTransaction As Boolean = False

    Public ReadOnly Property LastDuration As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property

    Public ReadOnly Property isNonQuery As Boolean
        Get
            Return lIsNonquery
        End Get
    End Property

    Public ReadOnly Property AffectedRecords As Integer
        Get
            Return lAffectedRecords
        End Get
    End Property

    Public Property ErrorMessage As String
        Get
            Return lErrorMessage
        End Get
        Set(value As String)
            lErrorMessage = value
        End Set
    End Property

    Public ReadOnly Property SchemaTables As DataTable
        Get
            Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Tables)
        End Get
    End Property

    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns)
            Else
                ' Restriction order is catalog, owner, table, column, so only the table name
                ' filters here.
                Return dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns, New String() {vbNullString, vbNullString, tableName, vbNullString})
            End If
        End Get
    End Property

    Public ReadOnly Property Connection As SqlConnection
        Get
            Return dbCon
        End Get
    End Property

    Public WriteOnly Property Server As String
        Set(value As String)
            lServer = value
        End Set
    End Property

    Public WriteOnly Property Username As String
        Set(value As String)
            lUsername = value
        End Set
    End Property

    Public WriteOnly Property Password As String
        Set(value As String)
            lPassword = value
        End Set
    End Property

    Public WriteOnly Property Database As String
        Set(value As String)
            lDatabase = value
        End Set
    End Property

    Public ReadOnly Property isOpen As Boolean
        Get
            Try
                ' Throws when dbCon is Nothing, before any Open. The Catch turns that into False.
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

    Public WriteOnly Property UseLogonIdentity As Boolean
        Set(value As Boolean)
            dbUseLogonIdentity = value
        End Set
    End Property

    Public WriteOnly Property PersisSecurityInfo As Boolean
        Set(value As Boolean)
            dbPersistSecurityInfo = value
        End Set
    End Property

    Public WriteOnly Property ConnectionTimeout As Integer
        Set(value As Integer)
            dbConnectTimeout = value
        End Set
    End Property

    Public WriteOnly Property QueryTimeout As Integer
        Set(value As Integer)
            dbQueryTimeout = value
        End Set
    End Property


    Public Sub BeginTransaction()
        Try
            dbTrans = dbCon.BeginTransaction
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
            Throw
        End Try

    End Sub

    Public Sub CommitTransaction()
        Try
            ' If BeginTransaction was never called, dbTrans is Nothing. The resulting exception
            ' sets ErrorMessage and reaches the caller; the transaction flag is reset in every
            ' case.
            dbTrans.Commit()
        Catch ex As Exception
            lErrorMessage = ex.Message
            Throw
        Finally
            'reset transaction state
            lTransaction = False
            dbTrans = Nothing
        End Try

    End Sub

    Public Sub RollbackTransaction()
        Try
            dbTrans.Rollback()
        Catch ex As Exception
            lErrorMessage = ex.Message
        Finally
            'reset transaction state
            lTransaction = False
            dbTrans = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' open a database connection
    ''' </summary>
    Public Function Open() As Boolean

        Try
            ' When lOpen is already True, no new connection is made and True is returned. Reading
            ' isOpen refreshes lOpen from the real connection state, so it can re-enable
            ' reconnecting.
            If lOpen = False Then
                'reset transaction state
                lTransaction = False

                'INIT MEASURING last query execution time
                lLastTimeDuration = 0
                Dim lStartTime As DateTime = Now

                Dim XAssemble As String
                XAssemble = "Connection Timeout=" & dbConnectTimeout.ToString() & ";Data Source=" & lServer & ";Initial Catalog=" & lDatabase & ";"
                If dbPersistSecurityInfo Then
                    XAssemble = XAssemble & "Persist Security Info=True;"
                Else
                    XAssemble = XAssemble & "Persist Security Info=False;"
                End If

                ' With integrated security, the Username and Password values are not put into the
                ' connection string.
                If dbUseLogonIdentity Then
                    XAssemble = XAssemble + "Integrated Security=True;"
                Else
                    ' Added through the builder, which quotes a value that holds a ';' or a quote.
                    Dim csb As New SqlConnectionStringBuilder(XAssemble)
                    csb.UserID = lUsername
                    csb.Password = lPassword
                    XAssemble = csb.ConnectionString
                End If

                dbCon = New SqlConnection(XAssemble)
                dbCon.Open()
                ' A new connection starts without a transaction, so Query does not pass a
                ' transaction object left over from earlier.
                dbTrans = Nothing

                'END MEASURING last query execution time
                Dim lDt As New TimeSpan
                lDt = Now.Subtract(lStartTime)
                ' Worked example: 1 min 2.5 s gives 62500 ms.
                lLastTimeDuration = CInt(lDt.TotalMilliseconds)

            End If
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try

        lOpen = True
        Return True
    End Function

    ''' <summary>
    ''' close a database connection
    ''' </summary>
    Public Sub Close()
        Try
            jsonResult.Clear()
            If dbCon IsNot Nothing Then
                dbCon.Close()
                dbCon.Dispose()
            End If
            If dbAdapter IsNot Nothing Then dbAdapter.Dispose()
            If dbTrans IsNot Nothing Then dbTrans.Dispose()
            If dbDataset IsNot Nothing Then dbDataset.Dispose()
        Catch ex As Exception
        Finally
            lOpen = False
        End Try
    End Sub

    ''' <summary>
    ''' run an arbitrary SQL query
    ''' </summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Dim currCmd As SqlCommand = Nothing
        Dim currReader As SqlDataReader = Nothing

        Try
            'INIT MEASURING last query execution time
            lLastTimeDuration = 0
            lAffectedRecords = 0
            Dim lStartTime As DateTime = Now

            lIsNonquery = False

            'init dataset
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")

            'check for to see if we return XML
            If sqlQuery.EndsWith(":::XMLDATA:::") Then
                'strip off the special char sequence
                sqlQuery = sqlQuery.Substring(0, sqlQuery.Length - 13)

                'init adapter
                dbAdapter = New SqlDataAdapter()
                ' The adapter and its SelectCommand are kept in the field after Fill, because
                ' XMLoutput re-executes this command.
                dbAdapter.SelectCommand = New SqlCommand(sqlQuery, dbCon)

                'set runtime
                dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout

                'pass transaction
                dbAdapter.SelectCommand.Transaction = dbTrans

                'fill dataset from query
                lAffectedRecords = dbAdapter.Fill(dbDataset)

                'assign dataset name
                If dbDataset.Tables.Count > 0 Then dbDataset.Tables(0).TableName = gInfo.ProductNameShort & "_DataTable"

                'check for to see if we return JSON
            ElseIf sqlQuery.EndsWith(":::JSONDATA:::") Then
                'strip off the special char sequence
                jsonResult = New Text.StringBuilder
                ' ":::JSONDATA:::" is 14 characters, so exactly the marker is cut off. The marker
                ' must be the very last text; trailing spaces send the query to the table path
                ' instead.
                sqlQuery = sqlQuery.Substring(0, sqlQuery.Length - 14)

                currCmd = New SqlCommand(sqlQuery, dbCon)
                currCmd.CommandTimeout = dbQueryTimeout
                currCmd.Transaction = dbTrans
                currReader = currCmd.ExecuteReader

                ' With no rows, "[]" is stored so JSONoutput writes an empty array rather than an
                ' empty file.
                If currReader.HasRows = False Then
                    jsonResult.Append("[]")
                Else
                    While currReader.Read()
                        ' SQL Server can return one FOR JSON result split over several rows.
                        ' Appending column 0 of each row in order rebuilds the single JSON string.
                        jsonResult.Append(currReader.GetValue(0).ToString)
                    End While
                End If

                ' Fixed at 1 for JSON results, whatever the number of rows read.
                lAffectedRecords = 1

            Else
                'check for datatable
                Dim dTable As New DataTable(String.Concat(gInfo.ProductNameShort, "_DataTable"))

                currCmd = New SqlCommand(sqlQuery, dbCon)
                currCmd.CommandTimeout = dbQueryTimeout
                'pass transaction
                currCmd.Transaction = dbTrans
                currReader = currCmd.ExecuteReader
                ' RecordsAffected is -1 for a plain SELECT and the changed-row count for
                ' INSERT/UPDATE/DELETE. The comparison below and the clamp at the end make the
                ' result a non-negative count.
                lAffectedRecords = currReader.RecordsAffected

                dTable.Load(currReader)

                'compare affected rows count with datatable rows count
                If dTable.Rows.Count > lAffectedRecords Then
                    lAffectedRecords = dTable.Rows.Count
                End If

                dbDataset.Tables.Add(dTable)
            End If

            ' Fill and RecordsAffected can yield -1. This clamp means callers never see a negative
            ' count.
            If lAffectedRecords < 0 Then lAffectedRecords = 0

            'END MEASURING last query execution time
            Dim lDt As New TimeSpan
            lDt = Now.Subtract(lStartTime)
            lLastTimeDuration = CInt(lDt.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = String.Concat("[Query] ", ex.Message)
            Return False
        Finally
            'write to global var
            gLastAffectedRecordsCount = lAffectedRecords

            'take care of objects on the way out
            If currReader IsNot Nothing Then
                currReader.Close()
                currReader = Nothing
            End If
            If currCmd IsNot Nothing Then currCmd.Dispose()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes the result of the last adapter-based Query (XML marker or open transaction) to
    ''' XMLfile. The command must return XML, e.g. a FOR XML query, because it is executed again
    ''' here through ExecuteXmlReader.
    ''' </summary>
    Public Function XMLoutput(ByVal XMLfile As String, ByVal bFormat As Boolean, ByVal Encoding As String) As Boolean
        Dim iResult As Boolean
        ' GetTempFileName creates an empty file. The Finally block deletes it whether or not the
        ' export succeeds.
        Dim sTempFile As String = Path.GetTempFileName()

        Try
            Dim sSettings As New XmlWriterSettings
            sSettings.Encoding = GetEncoding(Encoding, "")
            ' Closes the temp file stream when the Using block ends, so the file can be reread or
            ' copied below.
            sSettings.CloseOutput = True

            Using xWriter As XmlWriter = XmlWriter.Create(sTempFile, sSettings)
                ' This runs the stored SelectCommand a second time. Fill in Query already ran it
                ' once, so any side effects of the statement happen twice.
                Using xReader As XmlReader = dbAdapter.SelectCommand.ExecuteXmlReader
                    xWriter.WriteNode(xReader, True)
                End Using
            End Using

            'write formatted or raw XML data to disk
            If bFormat Then
                LogMessage(" • formatting XML data...", LogMessageEnum.eNormal, dbAutoLog)

                Dim xDoc As New XmlDocument

                'read temp XML file contents
                Using fReader As New StreamReader(sTempFile, sSettings.Encoding)
                    xDoc.LoadXml(fReader.ReadToEnd)
                End Using

                'output to file
                xDoc.Save(XMLfile)
            Else
                'copy temp file to target
                _FileCopy(sTempFile, XMLfile, True)
            End If

            iResult = True
        Catch ex As Exception
            lErrorMessage = "[XMLoutput] " & ex.Message
            iResult = False
        Finally
            If FileExists(sTempFile) Then
                File.Delete(sTempFile)
            End If
        End Try

        Return iResult
    End Function

    ''' <summary>
    ''' Writes whatever the last JSON query collected. After Close the buffer is cleared, so the
    ''' file would be empty.
    ''' </summary>
    Public Function JSONoutput(ByVal XMLfile As String, ByVal Encoding As String) As Boolean
        Try
            'write out JSON data to disk
            File.WriteAllText(XMLfile, jsonResult.ToString, GetEncoding(Encoding, ""))
            Return True
        Catch ex As Exception
            lErrorMessage = "[JSONoutput] " & ex.Message
            Return False
        End Try
    End Function

    Public Property ReadDataset() As DataSet
        Get
            'pass back dataset
            Return dbDataset
        End Get
        Set(ByVal Value As DataSet)
            'reassign dataset, eg. after swapping dataset with another database subclass
            dbDataset = Value
        End Set
    End Property

    ''' <summary>
    ''' The arrays are parallel and indexed together. colName sets how many parameters are created,
    ''' so colType, colSize, colDirection and colValue need at least that many entries. The
    ''' read-back loop walks colDirection, and colVariable is read for each "Output" entry.
    ''' </summary>
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        Dim cmd As SqlCommand = Nothing
        Try
            'INIT MEASURING last query execution time
            lLastTimeDuration = 0
            lAffectedRecords = 0
            Dim lStartTime As DateTime = Now

            'init SP
            cmd = New SqlCommand(colSPname, dbCon)
            cmd.CommandType = Data.CommandType.StoredProcedure
            cmd.CommandTimeout = dbQueryTimeout
            cmd.Transaction = dbTrans

            'init SP parameters
            Dim p As SqlParameter

            If colName.Length > 0 Then
                For i = 0 To colName.Length - 1
                    Dim t As SqlDbType
                    'special care for "Int" as it exists in 2 assemblies
                    Select Case colType(i)
                        Case "Int"
                            t = SqlDbType.Int
                        Case Else
                            'simply parse to SQL enum
                            t = [Enum].Parse(GetType(SqlDbType), colType(i))
                    End Select

                    'assign current parameter
                    p = cmd.Parameters.Add(colName(i), t, Convert.ToInt32(colSize(i)))
                    ' Direction names must match ParameterDirection members exactly, e.g. "Input"
                    ' or "Output".
                    p.Direction = [Enum].Parse(GetType(ParameterDirection), colDirection(i))

                    ' Only the exact text "Input" gets a value assigned. Only the types listed
                    ' below are converted; any other type gets the text as given.
                    If colDirection(i) = "Input" Then
                        'write to log
                        LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, dbAutoLog)

                        'construct parameter values based on type
                        Select Case colType(i)
                            Case "Char"
                                p.Value = colValue(i)
                            Case "Date"
                                p.Value = Convert.ToDateTime(colValue(i))
                            Case "Decimal"
                                p.Value = Decimal.Parse(colValue(i))
                            Case "Double"
                                p.Value = Double.Parse(colValue(i))
                            Case "Int"
                                p.Value = Convert.ToInt32(colValue(i))
                            Case "Numeric"
                                ' Numeric values go through Convert.ToInt32, so text such as "1.5"
                                ' raises FormatException and the call returns False.
                                p.Value = Convert.ToInt32(colValue(i))
                            Case "VarChar"
                                p.Value = colValue(i)
                            Case Else
                                p.Value = colValue(i)
                        End Select
                    End If
                Next
            End If

            'run SP
            lIsNonquery = True
            ' ExecuteNonQuery returns -1 when the procedure runs with SET NOCOUNT ON. This value
            ' is not clamped.
            lAffectedRecords = cmd.ExecuteNonQuery()

            'END MEASURING last query execution time
            Dim lDt As New TimeSpan
            lDt = Now.Subtract(lStartTime)
            lLastTimeDuration = CInt(lDt.TotalMilliseconds)

            'read back any output parameter values
            For i = 0 To colDirection.Length - 1
                ' Only "Output" entries are read back into user variables.
                If colDirection(i) = "Output" Then
                    'write to log
                    LogMessage("output parameter " & colName(i) & "=" & cmd.Parameters(colName(i)).Value.ToString, LogMessageEnum.eNormal, dbAutoLog)

                    'insert it in the variable database
                    SetUserVar(colVariable(i), CStr(If(IsDBNull(cmd.Parameters(colName(i)).Value), "", cmd.Parameters(colName(i)).Value)))
                End If
            Next

            Return True
        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        Finally
            'write to global var
            gLastAffectedRecordsCount = lAffectedRecords
            If Not cmd Is Nothing Then cmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns True if strTable exists with all required columns, or if it was rebuilt. The table
    ''' name is matched exactly, the column names case-insensitively, and extra columns are
    ''' accepted.
    ''' </summary>
    Public Function CheckCreatePartnerTable(strTable As String) As Boolean
        Try
            Dim cLocalColumn As DataRow
            Dim fCheckTable As Boolean = False

            'populate pairing partner local strings
            Dim sColumns() As String = "STRSERVER_STRINSTANCE".Split(New Char() {"_"c})

            'step 1: check if pairing table has all required columns
            Dim odbTable As DataTable = dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns)
            ' First pass only checks that at least one column belongs to strTable, i.e. the table
            ' exists.
            For Each cLocalColumn In odbTable.Rows
                If cLocalColumn.Item(2).ToString = strTable Then
                    fCheckTable = True
                    Exit For
                End If
            Next

            If fCheckTable Then
                'our main table exists, check for individual columns
                For Each ColName As String In sColumns
                    fCheckTable = False 'reset table check flag
                    For Each cLocalColumn In odbTable.Rows
                        If cLocalColumn.Item(2).ToString = strTable AndAlso cLocalColumn.Item(3).ToString.ToUpper = ColName.ToUpper Then
                            'SQL column found - indicating the table is okay
                            fCheckTable = True 'set table check flag
                            Exit For
                        End If
                    Next

                    'if we're here, it's because a column was missing
                    'so we preempt and trash the pairing table altogether
                    If Not fCheckTable Then Exit For
                Next
            End If

            ' Rebuilding drops the table, so any rows in it are lost.
            If Not fCheckTable Then
                'we need to create the pairing table
                'ignore all errors, just try to delete the table
                'then re-create
                Query("DROP TABLE " & strTable)

                'create local pairing partner table
                If Not Query("CREATE TABLE " & strTable & " ([strServer] VarChar(50), [strInstance] VarChar(2))") Then Return False

                'log action
                LogMessage(">>> Created Pairing Partner table [" & strTable & "]", LogMessageEnum.eNormal, True)
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckCreatePartnerTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

        'return result
        Return True
    End Function

    ''' <summary>
    ''' Same check-and-rebuild rules as CheckCreatePartnerTable, with the three hashing columns.
    ''' </summary>
    Public Function CheckCreateHashingTable(strTable As String) As Boolean
        Try
            Dim cLocalColumn As DataRow
            Dim fCheckTable As Boolean = False

            'populate pairing hashing local strings
            Dim sColumns() As String = "STRHASH_STRSERVER_STRINSTANCE".Split(New Char() {"_"c})

            'step 1: check if pairing table has all required columns
            Dim odbTable As DataTable = dbCon.GetSchema(SqlClientMetaDataCollectionNames.Columns)
            For Each cLocalColumn In odbTable.Rows
                If cLocalColumn.Item(2).ToString = strTable Then
                    fCheckTable = True
                    Exit For
                End If
            Next

            If fCheckTable Then
                'our main table exists, check for individual columns
                For Each ColName As String In sColumns
                    fCheckTable = False 'reset table check flag
                    For Each cLocalColumn In odbTable.Rows
                        If cLocalColumn.Item(2).ToString = strTable AndAlso cLocalColumn.Item(3).ToString.ToUpper = ColName.ToUpper Then
                            'SQL column found - indicating the table is okay
                            fCheckTable = True 'set table check flag
                            Exit For
                        End If
                    Next

                    'if we're here, it's because a column was missing
                    'so we preempt and trash the pairing table altogether
                    If Not fCheckTable Then Exit For
                Next
            End If

            If Not fCheckTable Then
                'we need to create the pairing table
                'ignore all errors, just try to delete the table
                'then re-create
                Query("DROP TABLE " & strTable)

                'create local pairing hashing table
                If Not Query("CREATE TABLE " & strTable & " ([strHash] varchar(50) not null, [strServer] varchar(50), [strInstance] varchar(50), primary key (strHash))") Then Return False

                'log action
                LogMessage(">>> Created Pairing Hashing table [" & strTable & "]", LogMessageEnum.eNormal, True)
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckCreateHashingTable: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

        'return result
        Return True
    End Function

End Class
