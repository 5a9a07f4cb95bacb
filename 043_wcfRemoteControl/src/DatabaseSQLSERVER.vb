Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Text
Imports System.IO

''' <summary>
''' Keeps this class out of COM type libraries and registration.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(False)>
Class DatabaseSQLSERVER


#Region "Class Variables"
    '<summary>
    ' Database connection object
    '</summary>
    Private WithEvents dbCon As SqlClient.SqlConnection
    ''' <summary>
    ''' Set by BeginTransaction and attached to every Query command; while it is Nothing, queries
    ''' run outside any transaction.
    ''' </summary>
    Private dbTrans As System.Data.SqlClient.SqlTransaction

    '<summary>
    ' Database adapter object
    '</summary>
    Dim dbAdapter As New SqlDataAdapter

    '<summary>
    ' Database command object
    '</summary>
    Private WithEvents dbCommand As SqlCommand

    '<summary>
    ' Database dataset object, this will be used to store the table data from a select query.
    '</summary>
    Private dbDataset As DataSet

    '<summary>
    ' Variable to store database connection timeout.
    '</summary>
    Private dbConnectTimeout As Int32 = 30

    '<summary>
    ' Variable to store database query timeout.
    '</summary>
    Private dbQueryTimeout As Int32 = 300

    '<summary>
    ' Variable to store whether this database should use the logon identity. Set true if you want to use a Trusted Connection
    '</summary>
    Dim dbUseLogonIdentity As Boolean = True

    '<summary>
    ' Variable to store whether the Persist Security Info parameter is passed through in the database connection string
    '</summary>
    Dim dbPersistSecurityInfo As Boolean = False

    '<summary>
    ' Variable to store the open state of the database.
    '</summary>
    Private lOpen As Boolean = False

    '<summary>
    ' Variable to store the server of this database.
    '</summary>
    Private lServer As String = ""

    '<summary>
    ' Variable to store the Username for this database.
    '</summary>
    Private lUsername As String = ""

    '<summary>
    ' Variable to store the Password for this database.
    '</summary>
    Private lPassword As String = ""

    '<summary>
    ' Variable to store the name of the database to be opened.
    '</summary>
    Private lDatabase As String = ""

    '<summary>
    ' Variable to store error messages caught by this class.
    '</summary>
    Private lErrorMessage As String = ""

    '<summary>
    ' Variable to store the number of affected records for inserts/deletes.
    '</summary>
    Private lAffectedRecords As Integer = 0

    '<summary>
    ' Variable to store whether last query executed was nonQuery
    '</summary>
    Private lIsNonquery As Boolean

    '<summary>
    ' Variable to store the duration of the last time query or nonquery was executed.
    '</summary>
    Private lLastTimeDuration As Integer

    ''' <summary>
    ''' True only between a successful BeginTransaction and the next Commit or Rollback; Open resets
    ''' it.
    ''' </summary>
    Private lTransaction As Boolean = False


#End Region
#Region "Class Properties"
    '<summary>
    ' Read-Only Property to return the number of milliseconds the last query or nonquery execution took.
    '</summary>
    Public ReadOnly Property LastDuration() As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property

    '<summary>
    ' Returns true if last query was a Non-Select Query.
    '</summary>
    Public ReadOnly Property isNonQuery() As Boolean
        Get
            Return lIsNonquery
        End Get
    End Property

    '<summary>
    ' Read-Only Property to return the number of records affected by an SQL statement.
    '</summary>
    Public ReadOnly Property AffectedRecords() As Integer
        Get
            Return lAffectedRecords
        End Get
    End Property

    '<summary>
    ' Property to set the Error Message Property.
    '</summary>
    Public Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
        Set(ByVal Value As String)
            lErrorMessage = Value
        End Set
    End Property

    Public ReadOnly Property SchemaTables As DataTable
        Get
            ' GetSchema needs an open connection; before Open, dbCon is Nothing and this throws.
            Return dbCon.GetSchema(Data.SqlClient.SqlClientMetaDataCollectionNames.Tables)
        End Get
    End Property

    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            If tableName = "" Then
                SchemaColumns = dbCon.GetSchema(Data.SqlClient.SqlClientMetaDataCollectionNames.Columns)
            Else
                ' The Columns restrictions are catalog, owner, table and column, so index 2 limits
                ' the result to one table in any schema.
                SchemaColumns = dbCon.GetSchema(Data.SqlClient.SqlClientMetaDataCollectionNames.Columns, New String(3) {Nothing, Nothing, tableName, Nothing})
            End If
        End Get
    End Property

    '<summary>
    ' Property to get the SQL Connection object so that queries can be run against the database connection.
    '</summary>
    Public ReadOnly Property Connection() As SqlConnection
        Get
            Return dbCon
        End Get
    End Property

    '<summary>
    ' Property to set the server that this database will be opening.
    '</summary>
    Public WriteOnly Property Server() As String
        Set(ByVal Value As String)
            lServer = Value
        End Set
    End Property

    '<summary>
    ' Property to set the Username for this database.
    '</summary>
    Public WriteOnly Property Username() As String
        Set(ByVal Value As String)
            lUsername = Value
        End Set
    End Property

    '<summary>
    ' Property to set the Password for this database.
    '</summary>
    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            lPassword = Value
        End Set
    End Property

    '<summary>
    ' Property to set the name of the database to be opened.
    '</summary>
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            lDatabase = Value
        End Set
    End Property

    '<summary>
    ' Property is true if database is open.
    '</summary>
    Public ReadOnly Property isOpen() As Boolean
        Get
            Return lOpen
        End Get
    End Property

    '<summary>
    ' Property to set whether to use the logon identity in the database connection string.
    '</summary>
    Public WriteOnly Property UseLogonIdentity() As Boolean
        Set(ByVal Value As Boolean)
            dbUseLogonIdentity = Value
        End Set
    End Property

    '<summary>
    ' Property to set whether to pass the 'Persist Security Info' parameter in the database connection string. This value should be set before calling the Open() method.
    '</summary>
    Public WriteOnly Property PersisSecurityInfo() As Boolean
        Set(ByVal Value As Boolean)
            dbPersistSecurityInfo = Value
        End Set
    End Property

    '<summary>
    ' Property that sets the database connection timeout.
    '</summary>
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property

    '<summary>
    ' Property that sets the database query timeout.
    '</summary>
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property
#End Region
#Region "Class Methods"
    Function BeginTransaction() As Boolean
        Try
            ' Fails if the connection is not open or a transaction is already pending, because
            ' SqlClient does not allow parallel transactions.
            dbTrans = dbCon.BeginTransaction()
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
        Return lTransaction
    End Function
    Function CommitTransaction() As Boolean
        Try
            dbTrans.Commit()
            CommitTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        ' Cleared even when Commit throws, so the flag only means a transaction was begun and not
        ' yet ended.
        lTransaction = False
    End Function

    Sub RollbackTransaction()
        Try
            dbTrans.Rollback()
        Catch ex As Exception
            lErrorMessage = ex.Message
        End Try
        lTransaction = False
    End Sub

    '<summary>
    ' Function to open the database using the properties assigned to this class.
    '</summary>
    Public Function Open() As Boolean

        Try
            ' A new connection never carries a transaction over from an earlier one.
            lTransaction = False

            lLastTimeDuration = 0
            Dim StartDate As Date = System.DateTime.Now
            Dim strNewConnection As String

            strNewConnection = _
                "Connection Timeout=" & dbConnectTimeout.ToString & ";" & _
                "Data Source=" & lServer & ";" & _
                "Initial Catalog=" & lDatabase & ";"

            If dbPersistSecurityInfo = True Then
                strNewConnection &= "Persist Security Info=True;"
            Else
                strNewConnection &= "Persist Security Info=False;"
            End If

            If dbUseLogonIdentity = True Then
                ' With integrated security the stored username and password are not put into the
                ' connection string.
                strNewConnection &= "Integrated Security=True;"
            Else
                ' Added through the builder, which quotes a value that holds a ';' or a quote.
                Dim csb As New SqlConnectionStringBuilder(strNewConnection)
                csb.UserID = lUsername
                csb.Password = lPassword
                strNewConnection = csb.ConnectionString
            End If

            dbCon = New SqlConnection(strNewConnection)
            dbCon.Open()

            Dim diff As TimeSpan = DateAndTime.Now.Subtract(StartDate)
            ' Worked example: 2 seconds and 345 ms gives 2345 ms.
            lLastTimeDuration = CInt(diff.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            Return False
        End Try
        ' Only reached after a successful Open, so isOpen stays False when opening fails.
        lOpen = True
        Return True

    End Function

    '<summary>
    ' Function to close the database.
    '</summary>
    Public Sub Close()

        ' Any object here may be Nothing or already disposed; Resume Next lets the remaining steps
        ' and the lOpen reset still run.
        On Error Resume Next

        dbTrans.Dispose()
        dbAdapter.Dispose()
        dbDataset.Clear()
        dbDataset.Dispose()
        dbCon.Close()
        dbCon.Dispose()
        lOpen = False

    End Sub
    ''' <summary>
    ''' For Query the count comes from this event rather than from Fill; it fires once per completed
    ''' statement, so with several statements the last one wins.
    ''' </summary>
    Private Sub dbCommand_StatementCompleted(sender As Object, e As StatementCompletedEventArgs) Handles dbCommand.StatementCompleted
        lAffectedRecords = e.RecordCount
    End Sub

    '<summary>
    ' Function to run a select query and fill the dataset with its result.
    '</summary>
    Public Function Query(ByVal sqlQuery As String) As Boolean

        Try
            lLastTimeDuration = 0
            Dim StartDate As Date = System.DateTime.Now
            dbCommand = New SqlCommand(sqlQuery, dbCon)
            lIsNonquery = False

            dbAdapter.SelectCommand = dbCommand
            dbAdapter.SelectCommand.CommandTimeout = dbQueryTimeout
            ' SqlClient rejects a command on a connection with a pending local transaction unless
            ' the command carries that transaction.
            dbAdapter.SelectCommand.Transaction = dbTrans


            dbDataset = New DataSet()

            dbAdapter.Fill(dbDataset)

            ' Callers never see a negative count.
            If lAffectedRecords < 0 Then
                lAffectedRecords = 0
            End If

            Dim diff As TimeSpan = DateAndTime.Now.Subtract(StartDate)
            lLastTimeDuration = CInt(diff.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        End Try
        Return True

    End Function

    '<summary>
    ' Exports xml file Function
    '</summary>
    Public Function XMLoutput(ByVal XMLfile As String) As Boolean
        Dim tempfile As String = Nothing
        Dim xmlDoc As XmlDocument
        Try

            ' Needs a prior successful Query, because the XML is read from its SelectCommand;
            ' without one this throws and returns False.
            ModMain.LogMessage(" • exporting...", LogMessageEnum.eNormal, gAutoLog)
            'Export using a temporary file, otherwise we don't have well-formatted xml
            tempfile = System.IO.Path.GetTempFileName
            Using writer As XmlWriter = XmlWriter.Create(tempfile)
                ' ExecuteXmlReader runs the select a second time, so its SQL must return XML, for
                ' example with FOR XML.
                Using xmlRdr As XmlReader = dbAdapter.SelectCommand.ExecuteXmlReader
                    writer.WriteNode(xmlRdr, False)
                End Using
            End Using

            'read xml data from temp file
            ModMain.LogMessage(" • formatting XML data...", LogMessageEnum.eNormal, gAutoLog)
            xmlDoc = New XmlDocument
            Using rdr = New StreamReader(tempfile, Encoding.Default)
                xmlDoc.LoadXml(rdr.ReadToEnd)
            End Using

            ModMain.LogMessage(" • saving XML System.IO.File...", LogMessageEnum.eNormal, gAutoLog)
            xmlDoc.Save(XMLfile)
            'Once the data is processed, we can delete the temporary file.
            System.IO.File.Delete(tempfile)
            Return True

        Catch ex As Exception
            lErrorMessage = "[XMLoutput] " & ex.Message
            Return False
        Finally
            If tempfile IsNot Nothing Then
                Try
                    System.IO.File.Delete(tempfile)
                Catch
                End Try
            End If
        End Try

    End Function 'XMLoutput

    '<summary>
    ' Retrieves or sets the DataSet object holding the result of the last query.
    '</summary>
    Property ReadDataset() As DataSet
        Get
            Return dbDataset
        End Get
        Set(ByVal Value As DataSet)
            dbDataset = Value
        End Set
    End Property 'ReadDataset

    '<summary>
    ' Function to run a stored procedure.
    '</summary>
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean

        Try
            lLastTimeDuration = 0
            Dim startDate As Date = System.DateTime.Now()
            Dim cmd As New SqlClient.SqlCommand(colSPname, dbCon)
            cmd.Transaction = dbTrans
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = dbQueryTimeout

            'build command object.
            If colName.Length > 0 Then
                For i As Integer = 0 To colName.Length - 1
                    Dim ptype As SqlDbType
                    Select Case colType(i)
                        Case "Int"
                            ptype = SqlDbType.Int
                        Case Else
                            ' Enum.Parse is case-sensitive, so type names must match SqlDbType
                            ' members exactly; an unknown name throws.
                            ptype = [Enum].Parse(GetType(SqlDbType), colType(i))
                    End Select

                    cmd.Parameters.Add(colName(i), ptype, Convert.ToInt32(colSize(i)))
                    ' Direction names must match ParameterDirection members exactly, for example
                    ' "Input" or "Output".
                    cmd.Parameters.Item(colName(i)).Direction = [Enum].Parse(GetType(ParameterDirection), colDirection(i))
                    If colDirection(i) = "Input" Then
                        LogMessage("add parameter " & colName(i) & "=" & colValue(i), LogMessageEnum.eNormal, gAutoLog)
                        ' The type names listed below get a converted value; any other input
                        ' type is sent the string as given.
                        Select Case colType(i)
                            Case "Char"
                                cmd.Parameters.Item(colName(i)).Value = colValue(i)
                            Case "Date"
                                ' Parsed with the current culture's date format.
                                cmd.Parameters.Item(colName(i)).Value = Convert.ToDateTime(colValue(i))
                            Case "Decimal"
                                cmd.Parameters.Item(colName(i)).Value = CType(colValue(i), Decimal)
                            Case "Double"
                                cmd.Parameters.Item(colName(i)).Value = CType(colValue(i), Double)
                            Case "Int"
                                cmd.Parameters.Item(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "Numeric"
                                ' Numeric values go through Convert.ToInt32, so they must be whole
                                ' numbers within the Int32 range.
                                cmd.Parameters.Item(colName(i)).Value = Convert.ToInt32(colValue(i))
                            Case "VarChar"
                                cmd.Parameters.Item(colName(i)).Value = colValue(i)
                            Case Else
                                cmd.Parameters.Item(colName(i)).Value = colValue(i)
                        End Select
                    End If
                Next
            End If

            'Execute the Stored Procedure
            lIsNonquery = True
            ' Returns -1 when the procedure sets NOCOUNT ON.
            lAffectedRecords = cmd.ExecuteNonQuery
            Dim diff As TimeSpan = DateAndTime.Now.Subtract(startDate)
            lLastTimeDuration = CInt(diff.TotalMilliseconds)

            'Manage Output-values
            For i As Integer = 0 To colDirection.Length - 1
                If colDirection(i) = "Output" Then
                    LogMessage("output parameter " & colName(i) & "=" & cmd.Parameters.Item(colName(i)).Value.ToString, LogMessageEnum.eNormal, gAutoLog)
                    SetUserVar(colVariable(i), Convert.ToString(cmd.Parameters.Item(colName(i)).Value))
                End If
            Next
        Catch ex As Exception
            lErrorMessage = "[RunStoredProcedure] " & ex.Message
            Return False
        End Try
        Return True

    End Function
#End Region
#Region "Utility Functions"

    '<summary>
    ' Returns the table name as a bracketed SQL Server identifier.
    '</summary>
    Private Function QuoteTableName(ByVal strTable As String) As String
        ' Doubles any closing bracket so the name stays one identifier, for example a]b becomes
        ' [a]]b].
        Return "[" & Replace(strTable, "]", "]]") & "]"
    End Function

    '<summary>
    ' Checks that the partner table exists with the fields strServer and strInstance,
    ' and (re)creates the table if it doesn't.
    ' Only for tables with the schema of the pairing partner table.
    '</summary>
    Public Function CheckCreatePartnerTable(ByVal strTable As String) As Boolean
        Try
            Dim row As DataRow
            Dim arrFieldNames As String()
            Dim bExist As Boolean = False
            Dim bTableFound As Boolean
            ' Gives the required column names STRSERVER and STRINSTANCE, compared without regard
            ' to case.
            arrFieldNames = ("STRSERVER_STRINSTANCE").Split("_")
            Dim schema As DataTable = dbCon.GetSchema(Data.SqlClient.SqlClientMetaDataCollectionNames.Columns)
            For Each row In schema.Rows
                ' In the Columns schema, index 2 is TABLE_NAME and index 3 is COLUMN_NAME. The
                ' name match is case-sensitive and ignores the schema.
                If row(2).ToString = strTable Then
                    bExist = True
                    Exit For
                End If
            Next
            ' Remembers whether the table exists at all, since bExist is reused below for the
            ' column checks.
            bTableFound = bExist
            If bExist = True Then
                For Each field As String In arrFieldNames
                    bExist = False
                    For Each row In schema.Rows
                        If row(2).ToString = strTable AndAlso row(3).ToString().ToUpper = field.ToUpper Then
                            bExist = True
                            Exit For
                        End If
                    Next
                    If bExist = False Then
                        Exit For
                    End If
                Next
            End If
            If bExist = False Then
                ' OrElse skips the DROP for a missing table. An existing table that lacks a column
                ' is dropped with all its rows before it is recreated.
                If Not bTableFound OrElse Query("DROP TABLE " & QuoteTableName(strTable)) Then
                    ' Query returns True on success, so DDL statements can go through it.
                    If Query("CREATE TABLE " & QuoteTableName(strTable) & " ([strServer] VarChar(50), [strInstance] VarChar(2))") Then
                        ModMain.LogMessage(">>> Created Pairing Partner table [" & strTable & "]", LogMessageEnum.eNormal, True)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch Err As Exception
            ModMain.LogMessage(">>> ERROR in CheckCreatePartnerTable: " & Err.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function

    '<summary>
    ' Checks that the hashing table exists with the fields strHash, strServer and strInstance,
    ' and (re)creates the table if it doesn't.
    ' Only for tables with the schema of the pairing hashing table.
    '</summary>
    Public Function CheckCreateHashingTable(ByVal strTable As String) As Boolean
        Try
            Dim row As DataRow
            Dim arrFieldNames As String()
            Dim bExist As Boolean = False
            Dim bTableFound As Boolean
            ' Gives the required column names STRHASH, STRSERVER and STRINSTANCE.
            arrFieldNames = ("STRHASH_STRSERVER_STRINSTANCE").Split("_")
            Dim schema As DataTable = dbCon.GetSchema(Data.SqlClient.SqlClientMetaDataCollectionNames.Columns)
            For Each row In schema.Rows
                If row(2).ToString = strTable Then
                    bExist = True
                    Exit For
                End If
            Next
            bTableFound = bExist
            If bExist = True Then
                For Each field As String In arrFieldNames
                    bExist = False
                    For Each row In schema.Rows
                        If row(2).ToString = strTable AndAlso row(3).ToString().ToUpper = field.ToUpper Then
                            bExist = True
                            Exit For
                        End If
                    Next
                    If bExist = False Then
                        Exit For
                    End If
                Next
            End If
            If bExist = False Then
                ' As in CheckCreatePartnerTable, an existing table with a missing column loses its
                ' data here.
                If Not bTableFound OrElse Query("DROP TABLE " & QuoteTableName(strTable)) Then
                    If Query("CREATE TABLE " & QuoteTableName(strTable) & " ([strHash] varchar(50) not null, " & _
                             "[strServer] varchar(50), [strInstance] varchar(50), primary key (strHash))") Then
                        ModMain.LogMessage(">>> Created Pairing Hashing table [" & strTable & "]", LogMessageEnum.eNormal, True)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch Err As Exception
            ModMain.LogMessage(">>> ERROR in CheckCreateHashingTable: " & Err.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Receives PRINT output and low-severity server messages on this connection.
    ''' </summary>
    Private Sub dbCon_InfoMessage(sender As Object, e As System.Data.SqlClient.SqlInfoMessageEventArgs) Handles dbCon.InfoMessage
        If gDatabaseShowInfoMessage Then
            LogMessage(e.Message, LogMessageEnum.eNormal, gAutoLog)
        End If
    End Sub
#End Region

End Class
