Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions

''' <summary>
''' Writes the rows of localDataset.Tables(0) into a table chosen by the user, either by handing the
''' job to the remote server or by opening the preset database directly and issuing
''' CREATE/DELETE/INSERT statements built from the grid's columns.
''' </summary>
Public Class frmQueryOutput2Database

    ''' <summary>
    ''' Source data for the export; the caller must assign it before OK is pressed, and only its
    ''' first table is read.
    ''' </summary>
    Friend localDataset As DataSet
    ''' <summary>
    ''' Late-bound connection object (Option Strict Off) of whichever driver class lOpenDatabase
    ''' created; the export leaves it open, the retrieve handlers close it and reset it to Nothing,
    ''' and FormClosing closes it.
    ''' </summary>
    Private localDatabase
    ''' <summary>
    ''' Driver of the preset opened most recently by lOpenDatabase; every call overwrites it, and
    ''' GetDataType reads it when column types come from the source.
    ''' </summary>
    Private localDatabaseDriver As DatabaseDriver
    ''' <summary>
    ''' Connection to the INTERNAL preset, opened by LoadConversionTable to read conversion rows and
    ''' closed in FormClosing.
    ''' </summary>
    Private internalDatabase
    ''' <summary>
    ''' Ordered clsConversion entries that DataTranslate applies to every non-null value;
    ''' LoadConversionTable replaces it with a new Collection on each export.
    ''' </summary>
    Private lConversionTable As New Collection

    ''' <summary>
    ''' Closes both connections in order; any exception, such as calling Close on a field that is
    ''' still Nothing, ends the block silently and skips the lines after it.
    ''' </summary>
    Private Sub frmQueryOutput2Database_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            localDatabase.Close()
            localDatabase = Nothing
            internalDatabase.Close()
            internalDatabase = Nothing
            lConversionTable = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the option lists; the destination table and record-number lists start empty and are
    ''' filled by the Retrieve buttons.
    ''' </summary>
    Private Sub frmQueryOutput2Database_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        cmbDatatype.Items.Clear()
        ' "[SourceType]" is a marker rather than a SQL type: Output2Database checks for this exact
        ' text and then derives each column's type with GetDataType.
        cmbDatatype.Items.Add("[SourceType]")
        cmbDatatype.Items.Add("VarChar(255)")
        cmbDatatype.Items.Add("VarChar(1024)")
        cmbDatatype.Items.Add("VarChar(MAX)")
        cmbDatatype.Items.Add("Char(255)")
        cmbDatatype.Items.Add("Memo")
        cmbDatatype.Text = "[SourceType]"

        cmbOutputHandle.Items.Clear()

        cmbDestinationTable.Items.Clear()

        cmbRecnum.Items.Clear()

        ' Only preset names are listed; lOpenDatabase and GetPresetDatabase resolve the name back
        ' to its connection settings.
        For Each locPreset As clsDBpreset In gDatabasePresets
            cmbOutputHandle.Items.Add(locPreset.dbName)
        Next

        cmbConversionTable.Items.Clear()
        For Each strTable As String In GetConversionTables()
            cmbConversionTable.Items.Add(strTable)
        Next
        ' "[None]" (like an empty text) makes LoadConversionTable leave the conversion list empty,
        ' so values are written unchanged apart from token expansion.
        cmbConversionTable.Text = "[None]"

        ' In remote mode the conversion table is locked to "[None]", because the server call in
        ' Output2Database passes no conversion table argument.
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            Me.Text = Me.Text & " on " & frmMain.lRemoteServer
            cmbConversionTable.Text = "[None]"
            cmbConversionTable.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Two paths: remote sends all options and the table to the server and shows its reply, while
    ''' local opens the preset, loads the conversion table, creates or truncates the target, then
    ''' inserts one row per statement; any exception ends in the single Catch at the bottom.
    ''' </summary>
    Private Sub Output2Database()
        Try
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then

                'CHECK REMOTE CONNECTION
                If RemoteAlive() Then

                    ' Remote export is allowed for administrators, for the username ADMIN in any
                    ' letter case, or for accounts with QueryDatabase set.
                    If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase = True Then

                        ' The preset is looked up by name and serialized with GetDBinfo so the
                        ' server can open the same database itself.
                        Dim remoteDBpreset As String = GetDBinfo(GetPresetDatabase(cmbOutputHandle.Text, True))

                        ' Integer.Parse throws on an empty or non-numeric start value, which is
                        ' shown by the outer Catch before anything is sent.
                        Dim strResult As String = frmMain.server.Output2Database(frmMain.serverSessionID, remoteDBpreset, localDataset.Tables(0), Integer.Parse(txtRecnumStart.Text), optCreate.Checked, cmbDestinationTable.Text, cmbRecnum.Text, chkBrackets.Checked, chkReplaceChars.Checked, txtReplaceChars.Text, cmbDatatype.Text, chkTruncate.Checked)
                        ' The reply is split at its first colon, e.g. "ERROR:Table not found"
                        ' gives status "ERROR" and text "Table not found"; a reply with no colon
                        ' or nothing after it does not match, so both strings stay the whole reply
                        ' and the OK box is shown.
                        Dim strStatus As String = Regex.Replace(strResult, "^([^\:]+)\:(.+)", "$1", RegexOptions.Singleline)
                        Dim strOutput As String = Regex.Replace(strResult, "^([^\:]+)\:(.+)", "$2", RegexOptions.Singleline)

                        If strStatus = "ERROR" Then
                            MessageBox.Show(strOutput, "Output2Database - ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show(strOutput, "Output2Database - OK", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    Else
                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                Else
                    'REMOTING FAILED
                    RemoteDie()

                End If

            Else
                'DIRECTLY ACCESS LOCAL DATABASE

                If Not lOpenDatabase(cmbOutputHandle.Text, localDatabase) Then
                    ' lOpenDatabase has already shown its own message; this second box adds the
                    ' connection's ErrorMessage and stops before any statement runs.
                    MessageBox.Show("Could not open database!" & ControlChars.CrLf & ControlChars.CrLf & localDatabase.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Starting record number, incremented once per inserted row; a non-numeric value
                ' throws into the outer Catch.
                Dim lRecnum As Integer = Integer.Parse(txtRecnumStart.Text)
                Dim lRecordsCreated As Integer = 0

                Dim strQuery As String
                Dim lReplace As String = ""

                'LOAD THE CONVERSION TABLE 
                LoadConversionTable(cmbConversionTable.Text)

                ' Create mode builds one CREATE TABLE statement; the existing table is dropped
                ' first and that result is ignored, so a missing table does not stop creation, but
                ' an existing one loses all its rows.
                If optCreate.Checked Then
                    'CREATE THE TABLE
                    strQuery = "CREATE TABLE " & cmbDestinationTable.Text & " ("

                    ' An optional record-number column is placed first as int; the INSERT below
                    ' uses the same name and position.
                    If cmbRecnum.Text <> "" Then
                        If chkBrackets.Checked Then
                            strQuery = strQuery & "[" & cmbRecnum.Text & "] int,"
                        Else
                            strQuery = strQuery & cmbRecnum.Text & " int,"
                        End If
                    End If

                    ' Column names get the same character replacement and bracketing here as in
                    ' the INSERT column list, so both statements name identical columns.
                    For Each dataColumn As DataColumn In localDataset.Tables(0).Columns
                        'get the dataColumn.ColumnName
                        lReplace = dataColumn.ColumnName
                        'if user want to replace the chars
                        If chkReplaceChars.Checked Then
                            ' Each character typed in txtReplaceChars becomes an underscore, e.g.
                            ' "Order No." with " ." becomes "Order_No_".
                            For Each repChar As Char In txtReplaceChars.Text
                                lReplace = lReplace.Replace(repChar, "_")
                            Next

                        End If
                        'add lReplace to the SQL Querystring
                        If chkBrackets.Checked Then
                            strQuery = strQuery & "[" & lReplace & "]"
                        Else
                            strQuery = strQuery & lReplace
                        End If

                        'add Datatype to SQL Querystring
                        If cmbDatatype.Text = "[SourceType]" Then
                            ' The type is chosen per column from the DataColumn and the driver
                            ' stored by lOpenDatabase.
                            strQuery = strQuery & " " & GetDataType(dataColumn, localDatabaseDriver, "") & ","
                        Else
                            ' Any other choice in cmbDatatype is pasted as-is as the type of every
                            ' column.
                            strQuery = strQuery & " " & cmbDatatype.Text & ","
                        End If

                    Next

                    'remove last comma
                    strQuery = strQuery.Substring(0, strQuery.Length - 1) + ")"

                    'delete the table
                    localDatabase.Query("DROP TABLE " & cmbDestinationTable.Text)

                    'create the table
                    If Not localDatabase.Query(strQuery) Then
                        ' Creation failure stops the export before any rows are inserted.
                        MessageBox.Show("Could not create table!" & ControlChars.CrLf & ControlChars.CrLf & localDatabase.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    'TRUNCATE
                    If chkTruncate.Checked Then
                        ' Append mode keeps the table; with chkTruncate checked, which
                        ' optAppend_CheckedChanged enables only in append mode, all existing rows
                        ' are deleted first.
                        If Not localDatabase.Query("DELETE FROM " & cmbDestinationTable.Text) Then
                            MessageBox.Show("Could not truncate table!" & ControlChars.CrLf & ControlChars.CrLf & localDatabase.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If

                End If

                'INSERT THE RECORDS

                For Each dataRow As DataRow In localDataset.Tables(0).Rows
                    ' One INSERT per row; the column list is rebuilt for every row with the same
                    ' rules as the CREATE statement.
                    strQuery = "INSERT INTO " & cmbDestinationTable.Text & " ("

                    If cmbRecnum.Text <> "" Then
                        If chkBrackets.Checked Then
                            ' The record-number column leads the list so it lines up with the
                            ' value added first after VALUES.
                            strQuery = strQuery & "[" & cmbRecnum.Text & "],"
                        Else
                            strQuery = strQuery & cmbRecnum.Text & ","
                        End If
                    End If

                    For Each dataColumn As DataColumn In localDataset.Tables(0).Columns
                        'get the dataColumn.ColumnName
                        lReplace = dataColumn.ColumnName()
                        'if user want to replace the chars
                        If chkReplaceChars.Checked Then
                            ' Same underscore substitution as in the CREATE branch, keeping names
                            ' consistent with a table this form created.
                            For Each repChar As Char In txtReplaceChars.Text
                                lReplace = lReplace.Replace(repChar, "_")
                            Next
                        End If
                        'add lReplace to the SQL Querystring
                        If chkBrackets.Checked Then
                            ' Each name ends with a comma; the trailing one is cut off when VALUES
                            ' is appended.
                            strQuery = strQuery & "[" & lReplace & "],"
                        Else
                            strQuery = strQuery & lReplace & ","
                        End If
                    Next

                    'remove last comma
                    strQuery = strQuery.Substring(0, strQuery.Length - 1) + ") VALUES ("

                    If cmbRecnum.Text <> "" Then
                        ' The record number is sent as a quoted literal, e.g. a start of 100 gives
                        ' '100', '101', '102' for successive rows.
                        strQuery = strQuery & "'" & lRecnum.ToString & "',"
                    End If

                    ' Values are read by column name in the same column order as the name list, so
                    ' names and values pair up positionally.
                    For Each dataColumn As DataColumn In localDataset.Tables(0).Columns
                        ' Null cells become an unquoted NULL; other values go through
                        ' DataTranslate first and then have single quotes doubled, e.g. O'Brien
                        ' becomes 'O''Brien', so quotes produced by the conversion table are
                        ' escaped too.
                        If Not IsDBNull(dataRow(dataColumn.ColumnName)) Then
                            strQuery = strQuery & "'" & Replace(DataTranslate(dataRow(dataColumn.ColumnName).ToString), "'", "''") & "',"
                        Else
                            strQuery = strQuery & "NULL,"
                        End If
                    Next

                    ' Replaces the trailing comma of the value list with the closing parenthesis.
                    strQuery = strQuery.Substring(0, strQuery.Length - 1) + ")"

                    ' The first failing row stops the loop; rows already inserted remain and no
                    ' summary is shown.
                    If Not localDatabase.Query(strQuery) Then
                        MessageBox.Show("Error inserting record!" & ControlChars.CrLf & ControlChars.CrLf & localDatabase.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Counters advance only after a successful insert, so record numbers stay
                    ' consecutive.
                    lRecnum += 1
                    lRecordsCreated += 1
                Next

                ' Singular wording for exactly one row; zero rows reads "Inserted 0 records".
                If lRecordsCreated = 1 Then
                    MessageBox.Show("Inserted 1 record into " & cmbDestinationTable.Text, "Output Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Inserted " & lRecordsCreated.ToString & " records into " & cmbDestinationTable.Text, "Output Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

        Catch ex As Exception
            ' Catches parse errors, late-bound call failures and database exceptions from either
            ' path.
            MessageBox.Show("Error in Output2Database!" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region "Conversion Table Stuff"

    ''' <summary>
    ''' One search/replace pair from a conversion table row; strings are stored raw and tokens are
    ''' expanded later by DataTranslate.
    ''' </summary>
    Private Class clsConversion
        Public strINstring As String
        Public strOUTstring As String
    End Class

    ''' <summary>
    ''' Resets the collection before anything else, so entries from a previous export never survive;
    ''' then reads the enabled rows of strTable from the INTERNAL preset in OrderID order.
    ''' </summary>
    Private Sub LoadConversionTable(ByVal strTable As String)
        Try
            lConversionTable = New Collection

            'check if a conversion table is selected
            If strTable = "" Or strTable = "[None]" Then
                ' With no table chosen the collection stays empty and DataTranslate only expands
                ' tokens.
                Exit Sub
            End If

            ' Conversion tables always live in the preset named INTERNAL, whatever the export
            ' target.
            If isValidDBpreset("INTERNAL") Then
                If lOpenDatabase("INTERNAL", internalDatabase) Then

                    ' Rows are filtered on the Enabled column and sorted by OrderID, and that
                    ' order decides the order in which replacements are applied.
                    If internalDatabase.Query("SELECT * FROM " & strTable & " WHERE Enabled ORDER BY OrderID") Then

                        For Each drConversion As DataRow In internalDatabase.ReadDataset.Tables(0).Rows

                            ' Rows with a NULL inString or outString are skipped rather than
                            ' failing.
                            If Not IsDBNull(drConversion("inString")) And Not IsDBNull(drConversion("outString")) Then
                                Dim conv As New clsConversion
                                conv.strINstring = drConversion("inString").ToString
                                conv.strOUTstring = drConversion("outString").ToString
                                lConversionTable.Add(conv)
                            End If

                        Next

                    Else
                        ' On any failure the list stays empty and the export continues with
                        ' untranslated values.
                        MessageBox.Show("Could not query INTERNAL database!" & ControlChars.CrLf & ControlChars.CrLf & internalDatabase.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                Else
                    MessageBox.Show("Could not open INTERNAL database!" & ControlChars.CrLf & ControlChars.CrLf & internalDatabase.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                MessageBox.Show("INTERNAL is not a valid preset database!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Error in LoadConversionTable!" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Applies each conversion pair in order to the whole value, so later pairs see the output of
    ''' earlier ones; in both strings "[CrLf]" becomes a line break and "[Chr(n)]" for n from 1 to
    ''' 255 becomes that character, e.g. inString "[Chr(9)]" with outString ";" turns tabs into
    ''' semicolons.
    ''' </summary>
    Private Function DataTranslate(ByVal strData As String) As String
        Try

            For Each Convert As clsConversion In lConversionTable
                Dim lString As String, lReplace As String
                lReplace = Convert.strOUTstring.Replace("[CrLf]", vbCrLf)
                lString = Convert.strINstring.Replace("[CrLf]", vbCrLf)
                If lString.Contains("[Chr(") Then
                    ' The closing ")]" in each token keeps "[Chr(1)]" from matching inside
                    ' "[Chr(10)]".
                    For i As Integer = 1 To 255
                        lString = lString.Replace("[Chr(" & i.ToString & ")]", Chr(i))
                    Next
                End If

                If lReplace.Contains("[Chr(") Then
                    For i As Integer = 1 To 255
                        lReplace = lReplace.Replace("[Chr(" & i.ToString & ")]", Chr(i))
                    Next
                End If

                ' Replaces every occurrence, case-sensitively; an empty inString makes
                ' String.Replace throw, and the Catch then returns the value as translated so far.
                strData = strData.Replace(lString, lReplace)
            Next
            ' Tokens written in the data itself are also expanded, after all pairs and even when
            ' no table is loaded.
            strData = strData.Replace("[CrLf]", vbCrLf)
            If strData.Contains("[Chr(") Then
                For i As Integer = 1 To 255
                    strData = strData.Replace("[Chr(" & i.ToString & ")]", Chr(i))
                Next
            End If

        Catch ex As Exception

        End Try
        ' Any exception in the loop is swallowed and the partly translated value is returned.
        Return strData
    End Function

#End Region

    ''' <summary>
    ''' Creates the connection object for the preset's driver, copies the preset's settings into its
    ''' late-bound properties, opens it into refDatabase and returns True; on a missing preset or
    ''' failed Open it shows a message and returns False.
    ''' </summary>
    Private Function lOpenDatabase(ByVal strHandle As String, ByRef refDatabase As Object) As Boolean
        lOpenDatabase = False
        Try
            Dim strError As String = ""
            Dim lPreset As clsDBpreset = GetPresetDatabase(strHandle, True)
            If Not lPreset Is Nothing Then
                ' Recorded before opening, so the driver is updated even when Open then fails.
                localDatabaseDriver = lPreset.dbDriver
                Select Case lPreset.dbDriver
                    Case DatabaseDriver.dbOdbc
                        refDatabase = New DatabaseODBC
                        refDatabase.DataSource = lPreset.dbDSN
                        refDatabase.Username = lPreset.dbUID
                        refDatabase.Password = lPreset.dbPWD
                        refDatabase.Database = lPreset.dbDB
                    Case DatabaseDriver.dbSQLserver
                        refDatabase = New DatabaseSQLSERVER
                        refDatabase.Server = lPreset.dbServer
                        refDatabase.Database = lPreset.dbDB
                        refDatabase.Username = lPreset.dbUID
                        refDatabase.Password = lPreset.dbPWD
                        refDatabase.UseLogonIdentity = lPreset.dbUseLogonIdentity
                        refDatabase.PersisSecurityInfo = lPreset.dbPersistSecurityInfo
                    Case DatabaseDriver.dbOracleOLEDB
                        refDatabase = New DatabaseORACLEoledb
                        refDatabase.DataSource = lPreset.dbDB
                        refDatabase.Username = lPreset.dbUID
                        refDatabase.Password = lPreset.dbPWD
                        refDatabase.TrustedConnection = lPreset.dbTrustedConnection
                    Case DatabaseDriver.dbOracle
                        refDatabase = New DatabaseORACLE
                        refDatabase.DataSource = lPreset.dbDB
                        refDatabase.Username = lPreset.dbUID
                        refDatabase.Password = lPreset.dbPWD
                    Case DatabaseDriver.dbOracleMS
                        refDatabase = New DatabaseORACLEmicrosoft
                        refDatabase.DataSource = lPreset.dbDB
                        refDatabase.Username = lPreset.dbUID
                        refDatabase.Password = lPreset.dbPWD
                    Case DatabaseDriver.dbMYSQL
                        refDatabase = New DatabaseMYSQL
                        refDatabase.Server = lPreset.dbServer
                        refDatabase.Database = lPreset.dbDB
                        refDatabase.Username = lPreset.dbUID
                        refDatabase.Password = lPreset.dbPWD
                    Case DatabaseDriver.dbOLEDB
                        refDatabase = New DatabaseOLEDB
                        refDatabase.DataSource = lPreset.dbDB
                    Case DatabaseDriver.dbText
                        refDatabase = New DatabaseTEXT
                        refDatabase.Table = lPreset.dbDB
                        refDatabase.SchemaFolder = lPreset.dbMDB
                    Case DatabaseDriver.dbXML
                        refDatabase = New DatabaseXML
                        refDatabase.XMLfile = lPreset.dbDB
                        ' XML presets reuse the dbUseLogonIdentity flag as the HorizontalOutput
                        ' setting.
                        refDatabase.HorizontalOutput = lPreset.dbUseLogonIdentity
                End Select
                ' Timeouts are set for every driver; a driver value not listed above leaves
                ' refDatabase as it was passed in.
                refDatabase.ConnectionTimeout = lPreset.dbConnectionTimeout
                refDatabase.QueryTimeout = lPreset.dbQueryTimeout
                If refDatabase.Open Then
                    Return True
                Else
                    strError = refDatabase.ErrorMessage
                End If
            End If
            ' Reached when the preset name is unknown, where strError is still empty, or when Open
            ' failed.
            MessageBox.Show(strError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch Err As Exception
            MessageBox.Show(Err.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Setting DialogResult closes a modally shown form without exporting.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmbOutputHandle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutputHandle.SelectedIndexChanged
        ' Retrieving needs a resolvable preset, so both buttons follow the validity of the chosen
        ' name.
        cmdRetrieveTables.Enabled = isValidDBpreset(cmbOutputHandle.Text)
        cmdRetrieveColumns.Enabled = isValidDBpreset(cmbOutputHandle.Text)
    End Sub

    Private Sub cmbOutputHandle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutputHandle.TextChanged
        ' Repeated for typed text, which does not raise SelectedIndexChanged.
        cmdRetrieveTables.Enabled = isValidDBpreset(cmbOutputHandle.Text)
        cmdRetrieveColumns.Enabled = isValidDBpreset(cmbOutputHandle.Text)
    End Sub

    ''' <summary>
    ''' Lists the destination database's tables from its schema, remotely through the server or by
    ''' opening the preset briefly and closing it again.
    ''' </summary>
    Private Sub cmdRetrieveTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetrieveTables.Click
        Try
            MainCursorBusy()
            Dim lSchemaTable As New DataSet

            'clear the combobox         
            cmbDestinationTable.Items.Clear()

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then

                'CHECK REMOTE CONNECTION
                If RemoteAlive() Then

                    If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase = True Then

                        Dim remoteDBpreset As String = GetDBinfo(GetPresetDatabase(cmbOutputHandle.Text, True))

                        ' Copy keeps a local DataSet independent of the one returned by the server
                        ' call.
                        lSchemaTable = frmMain.server.LoadTables(frmMain.serverSessionID, remoteDBpreset).Copy

                    Else
                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    RemoteDie()
                End If

            Else
                'DIRECT ACCESS TO LOCAL DATABASE

                If lOpenDatabase(cmbOutputHandle.Text, localDatabase) Then
                    ' The schema is read, then the connection is closed and the field cleared so
                    ' the export reopens it fresh.
                    lSchemaTable = localDatabase.SchemaTables
                    localDatabase.Close()
                End If
                localDatabase = Nothing
            End If

            ' Only entries whose TABLE_TYPE contains "TABLE" are listed, e.g. "TABLE" and "SYSTEM
            ' TABLE" pass while "VIEW" does not.
            For X As Integer = 0 To lSchemaTable.Tables(0).Rows.Count - 1
                ' Only list the schema entries of type TABLE
                If lSchemaTable.Tables(0).Rows(X).Item("TABLE_TYPE").ToString.Contains("TABLE") Then
                    cmbDestinationTable.Items.Add(lSchemaTable.Tables(0).Rows(X).Item("TABLE_NAME").ToString)
                End If
            Next

            If cmbDestinationTable.Items.Count > 0 Then
                ' Preselecting the first table lets Retrieve Columns run against it straight away.
                cmbDestinationTable.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show("Error retrieving tables!" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the record-number list with the columns of the current destination table, so Retrieve
    ''' Tables or typed text must set that table first.
    ''' </summary>
    Private Sub cmdRetrieveColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetrieveColumns.Click
        Try
            MainCursorBusy()
            Dim lSchemaColumns As DataSet

            'clear the combobox
            cmbRecnum.Items.Clear()
            lSchemaColumns = New DataSet

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then

                'CHECK REMOTE CONNECTION
                If RemoteAlive() Then

                    If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase = True Then

                        Dim remoteDBpreset As String = GetDBinfo(GetPresetDatabase(cmbOutputHandle.Text, True))

                        ' The server receives the destination table name, but the rows are
                        ' filtered by name again below.
                        lSchemaColumns = frmMain.server.LoadColumns(frmMain.serverSessionID, remoteDBpreset, cmbDestinationTable.Text).Copy

                    Else
                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                Else
                    'REMOTING FAILED
                    RemoteDie()
                End If

            Else
                'DIRECT ACCESS TO CLIENT DATABASE

                If lOpenDatabase(cmbOutputHandle.Text, localDatabase) Then
                    ' Same open–read–close pattern as cmdRetrieveTables_Click.
                    lSchemaColumns = localDatabase.SchemaColumns
                    localDatabase.Close()
                End If

                localDatabase = Nothing

            End If

            For Each lRow As DataRow In lSchemaColumns.Tables(0).Rows
                ' Exact, case-sensitive comparison with the typed or chosen table name.
                If lRow("TABLE_NAME").ToString = cmbDestinationTable.Text Then
                    cmbRecnum.Items.Add(lRow("COLUMN_NAME").ToString)
                End If
            Next

            If cmbRecnum.Items.Count > 0 Then
                cmbRecnum.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show("Error retrieving columns!" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' DialogResult becomes OK after Output2Database returns whatever its outcome, which closes a
    ''' modally shown form.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        MainCursorBusy()
        Output2Database()
        MainCursorDefault()
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub chkReplaceChars_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReplaceChars.CheckedChanged
        ' The replacement characters are read only when the box is checked, so the text box
        ' follows it.
        txtReplaceChars.Enabled = chkReplaceChars.Checked
    End Sub

    Private Sub optAppend_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAppend.CheckedChanged
        ' Truncation applies only in append mode; create mode drops the table instead.
        chkTruncate.Enabled = optAppend.Checked
    End Sub
End Class
