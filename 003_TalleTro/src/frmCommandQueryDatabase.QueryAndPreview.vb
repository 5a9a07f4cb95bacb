' Lets a user explore a database preset's tables, columns and internal functions, build SQL by
' typing list items into two query editors, run the query, show the result and export it. Queries
' go through the remote server session when a remote server other than "localhost" is connected,
' and otherwise through a clsDatabase kept in the form field localDatabase. lOpenDatabase must run
' before local work, because it sets both lPreset and localDatabase. ExecutePreview stores its
' result in lDataSet and the last successful query text in lQuery. The refresh, logging,
' spreadsheet export and database export steps later read these fields.
Imports System.Type
Imports System.Data.SqlClient
Imports ComponentFactory.Krypton.Toolkit
Imports GemBox.Spreadsheet

Partial Public Class frmCommandQueryDatabase
    Inherits System.Windows.Forms.Form

#Region "Browser"
    ''' <summary>
    ''' Fills listColumns with the column names of strTable for the current handle. Remotely, the
    ''' server's LoadColumns returns the schema rows. Locally, they come from
    ''' localDatabase.SchemaColumns. Either way, the names are read from the COLUMN_NAME field of
    ''' the first table.
    ''' </summary>
    Private Sub LoadColumns(ByVal strTable As String)
        ' The busy cursor is reset and the status text cleared in the Finally block, so both are
        ' restored on success and on any exception.
        Call MainCursorBusy()
        Try
            listColumns.Items.Clear()
            listColumns.Refresh()
            Dim ds As New DataSet
            ' Each status change is followed by StatusStrip1.Refresh so the text is painted before
            ' the blocking call that follows runs on the UI thread.
            sbInfo.Text = "Connecting, please wait..."
            StatusStrip1.Refresh()
            ' The remote path needs both the connected flag and a server name other than
            ' "localhost". A connection to "localhost" uses the local clsDatabase path.
            If (gRemoteConnected = True) And (frmMain.lRemoteServer <> "localhost") Then
                'Remote connection.
                If RemoteAlive() Then
                    ' Any one of three grants access: the administrator flag, a username equal to
                    ' ADMIN in any letter case, or the QueryDatabase right.
                    If gActiveAccount.Administrator = True Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase = True Then
                        sbInfo.Text = "Retrieving column information, please wait..."
                        StatusStrip1.Refresh()
                        ' Resolves the handle to its preset and turns it into the database string
                        ' that the server call expects.
                        Dim lDB As String = GetDBinfo(GetPresetDatabase(cmbHandle.Text, True))
                        ds = frmMain.server.LoadColumns(frmMain.serverSessionID, lDB, strTable).Copy
                    Else
                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    RemoteDie()
                End If
            Else
                'Local connection.
                If lOpenDatabase(cmbHandle.Text) = True Then
                    sbInfo.Text = "Retrieving column information, please wait..."
                    StatusStrip1.Refresh()
                    ' The schema table is copied before it is added, because a DataTable that
                    ' already belongs to another DataSet cannot be added to a second one.
                    ds.Tables.Add(localDatabase.SchemaColumns(strTable).Copy)
                    ' The local connection is closed once the schema is read, and the field is
                    ' then set to Nothing. Later local queries in ExecutePreview therefore reopen
                    ' through lOpenDatabase.
                    localDatabase.Close()
                End If
                localDatabase = Nothing
            End If
            ' Each name is added only if it is not already in the list. If two schema rows share a
            ' COLUMN_NAME, the list shows it once.
            For i As Integer = 0 To (ds.Tables(0).Rows.Count - 1)
                If listColumns.Items.Contains(ds.Tables(0).Rows(i).Item("COLUMN_NAME").ToString) = False Then
                    listColumns.Items.Add(ds.Tables(0).Rows(i).Item("COLUMN_NAME").ToString)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load Columns", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Call MainCursorDefault()
            sbInfo.Text = ""
        End Try
    End Sub
#End Region

#Region "Query Builder"
    ''' <summary>
    ''' Reloads the table list for the handle currently chosen in cmbHandle.
    ''' </summary>
    Private Sub cmdGetDatabaseInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetDatabaseInfo.Click
        LoadTables(cmbHandle.Text)
    End Sub

    ''' <summary>
    ''' Resolves the handle to a preset, creates a new clsDatabase in localDatabase and opens it
    ''' through the preset. It returns True on success. On failure it shows a message and falls
    ''' through to the Boolean default of False. When the open fails, the message text comes from
    ''' gDatabaseError. Exceptions are shown and also yield False.
    ''' </summary>
    Private Function lOpenDatabase(ByVal strHandle As String) As Boolean
        Try
            Dim lError As String = ""
            ' lPreset is a form field. ExecutePreview later switches on lPreset.dbDriver, so it
            ' must be set here before any local query runs.
            lPreset = GetPresetDatabase(strHandle, True)
            If lPreset IsNot Nothing Then
                ' Each call replaces the localDatabase reference with a new instance.
                ' ExecutePreview closes an open previous instance before calling this.
                localDatabase = New clsDatabase
                If PresetOpenDatabase(lPreset, localDatabase) = True Then
                    Return True
                Else
                    lError = gDatabaseError
                End If
            End If
            MessageBox.Show(lError, "lOpenDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "lOpenDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Escapes text for keystroke sending by wrapping each of the characters + ^ % ~ [ ] ( ) in
    ''' braces so they are typed literally. For example, "SUM(x)+1" becomes "SUM(x){+}1" after the
    ''' plus, then "SUM{(}x){+}1", then "SUM{(}x{)}{+}1". The braces it inserts are not in the
    ''' special list, so no character is escaped twice.
    ''' </summary>
    Private Function SendReplace(ByVal strData As String) As String
        'This function replaces the special characters for sendkeys with their consecutive keystrokes.
        Dim strSpecial As String, i As Integer
        strSpecial = "+^%~[]()"
        ' The loop counts from 1, so the current character is taken with Substring(i - 1, 1).
        For i = 1 To strSpecial.Length
            strData = Replace(strData, strSpecial.Substring(i - 1, 1), "{" & strSpecial.Substring(i - 1, 1) & "}")
        Next
        Return strData
    End Function

    ''' <summary>
    ''' Choosing a saved query runs it at once, but only when the chosen handle is a valid database
    ''' preset.
    ''' </summary>
    Private Sub cmbQueries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbQueries.SelectedIndexChanged
        If isValidDBpreset(cmbHandle.Text) Then
            ExecutePreview(cmbHandle.Text, cmbQueries.Text)
        Else
            MessageBox.Show("No valid input handle selected!")
        End If
    End Sub

    ''' <summary>
    ''' Runs strQuery against the handle and shows the outcome. On the navigator page with index 1
    ''' it uses gridPreview and tsPreviewInfo; on other pages it uses gridBatch and lblInfo, except
    ''' in the remote path, which always uses gridPreview. A result set is shown as rows; a
    ''' non-query statement is shown as an affected-record count. After a local run, the query may
    ''' also be written to the log table. Callers include the saved-query combo, the refresh button,
    ''' the table menu and the Run button.
    ''' </summary>
    Friend Function ExecutePreview(ByVal strHandle As String, ByVal strQuery As String) As Boolean
        Try
            ' The result defaults to True, and only a failed open, a failed query or an error sets
            ' it to False. An empty query just clears the preview and returns True.
            ExecutePreview = True
            ' Previous results and messages are cleared, and the query is copied into the
            ' interactive box, before anything is run. The box therefore shows the text even if
            ' the run fails.
            gridPreview.DataSource = Nothing
            tsPreviewInfo.Text = ""
            lblInfo.Text = ""
            txtInteractive.Text = strQuery
            ' An empty query stops here, so the busy cursor and the status reset below are both
            ' skipped for it.
            If strQuery <> "" Then
                MainCursorBusy()
                If (gRemoteConnected = True) And (frmMain.lRemoteServer <> "localhost") Then
                    'Remote connection.
                    If RemoteAlive() Then
                        If gActiveAccount.Administrator = True Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase = True Then
                            Dim lDB As String = GetDBinfo(GetPresetDatabase(cmbHandle.Text, True))
                            sbInfo.Text = "Executing query, please wait..."
                            StatusStrip1.Refresh()
                            ' The first table of the server result is copied into a new lDataSet,
                            ' which the export handlers read. An empty result leaves lDataSet as
                            ' it was.
                            Dim lDS As DataSet = frmMain.server.QueryDatabase(frmMain.serverSessionID, lDB, strQuery)
                            If lDS.Tables(0).Rows.Count > 0 Then
                                lDataSet = New DataSet
                                lDataSet.Tables.Add(lDS.Tables(0).Copy)
                                gridPreview.DataSource = lDataSet.Tables(0)
                                tsPreviewInfo.Text = "Result contains " & gridPreview.Rows.Count.ToString & " records"
                            Else
                                gridPreview.DataSource = Nothing
                                tsPreviewInfo.Text = "Result contains 0 records"
                            End If
                            ' After the query, a separate server task fetches any message the
                            ' query produced. A non-empty message is shown as a warning and
                            ' unbinds the grid, but lDataSet keeps the rows.
                            Dim strMessage As String = frmMain.server.Task(frmMain.serverSessionID, "querydatabasemessage", Nothing)
                            If strMessage <> "" Then
                                MessageBox.Show(strMessage, "QueryDatabase Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                gridPreview.DataSource = Nothing
                            End If
                        Else
                            MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        RemoteDie()
                    End If
                Else
                    'Local connection.
                    sbInfo.Text = "Connecting, please wait..."
                    StatusStrip1.Refresh()
                    Dim lOK As Boolean = False
                    ' In recordset mode the query runs against data already loaded in
                    ' localDatabase, so no connection is opened. Otherwise any open connection is
                    ' closed and the handle is reopened, which also refreshes lPreset.
                    If chkQueryRecordSet.Checked Then
                        lOK = True
                    Else
                        If localDatabase IsNot Nothing AndAlso localDatabase.isOpen = True Then
                            localDatabase.Close()
                        End If
                        lOK = lOpenDatabase(strHandle)
                    End If
                    If lOK Then
                        sbInfo.Text = "Executing query, please wait..."
                        StatusStrip1.Refresh()
                        'Possible semicolon removal.
                        If strQuery.Substring(strQuery.Length - 1, 1) = ";" Then
                            strQuery = strQuery.Substring(0, strQuery.Length - 1)
                        End If
                        If chkQueryRecordSet.Checked Then
                            Dim dt As New DataTable
                            ' A text-file preset supplies its data through Read, while every other
                            ' driver supplies the first table of ReadDataset. In both cases a copy
                            ' is taken, because ReadDataset's tables are cleared next.
                            Select Case lPreset.dbDriver
                                Case modDatabaseObjects.DatabaseDriver.dbText
                                    'TextFile.
                                    dt = localDatabase.Read.Copy
                                Case Else
                                    Dim ds As New DataSet
                                    dt = localDatabase.ReadDataset.Tables(0).Copy
                            End Select
                            ' The copy is renamed to the handle and becomes the only table in
                            ' ReadDataset before QueryRecordset runs.
                            dt.TableName = strHandle

                            'Overwrite Readdataset with the obterel dataset. A rather unusual way of doing things.
                            localDatabase.ReadDataset.Tables.Clear()
                            localDatabase.ReadDataset.Tables.Add(dt)

                            Dim dt2 As DataTable = localDatabase.QueryRecordset(strQuery)
                            ' In this mode, success is judged by an empty ErrorMessage rather than
                            ' by a return value.
                            If localDatabase.ErrorMessage = "" Then
                                ' A non-query statement shows only the affected-record count, on
                                ' whichever grid and label belong to the selected navigator page.
                                If localDatabase.isNonQuery = True Then
                                    'A non-query statement was executed.
                                    If navMain.SelectedIndex = 1 Then
                                        gridPreview.DataSource = Nothing
                                        tsPreviewInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                    Else
                                        gridBatch.DataSource = Nothing
                                        lblInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                    End If
                                Else
                                    lDataSet = New DataSet
                                    lDataSet.Tables.Add(dt2)
                                    If lDataSet.Tables.Count > 0 Then
                                        If navMain.SelectedIndex = 1 Then
                                            ' Results over 5000 rows ask for confirmation first.
                                            ' At 5001 rows the prompt appears; at 5000 it does
                                            ' not. Answering No leaves lDataSet filled but the
                                            ' grid unbound.
                                            If lDataSet.Tables(0).Rows.Count > 5000 Then
                                                If MessageBox.Show("The result contains " & lDataSet.Tables(0).Rows.Count.ToString & " records!" & vbCrLf & vbCrLf & "Are you sure you want to display the result?", "Display Result", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                                    gridPreview.DataSource = lDataSet.Tables(0)
                                                    tsPreviewInfo.Text = "Result contains " & gridPreview.Rows.Count.ToString & " records"
                                                End If
                                            Else
                                                gridPreview.DataSource = lDataSet.Tables(0)
                                                tsPreviewInfo.Text = "Result contains " & gridPreview.Rows.Count.ToString & " records"
                                            End If
                                        Else
                                            If lDataSet.Tables(0).Rows.Count > 5000 Then
                                                If MessageBox.Show("The result contains " & lDataSet.Tables(0).Rows.Count.ToString & " records!" & vbCrLf & vbCrLf & "Are you sure you want to display the result?", "Display Result", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                                    gridBatch.DataSource = lDataSet.Tables(0)
                                                    lblInfo.Text = "Result contains " & gridBatch.Rows.Count.ToString & " records"
                                                End If
                                            Else
                                                gridBatch.DataSource = lDataSet.Tables(0)
                                                lblInfo.Text = "Result contains " & gridBatch.Rows.Count.ToString & " records"
                                            End If
                                        End If
                                    Else
                                        If navMain.SelectedIndex = 1 Then
                                            gridPreview.DataSource = Nothing
                                            tsPreviewInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                        Else
                                            gridBatch.DataSource = Nothing
                                            lblInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                        End If
                                    End If
                                End If
                                ' lQuery keeps the last successful statement with its semicolon
                                ' removed. The refresh button reruns it, and the logging step
                                ' below records it. A failure sets it to empty.
                                lQuery = strQuery
                            Else
                                MessageBox.Show(localDatabase.ErrorMessage, "ExecutePreview", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                lQuery = ""
                                ExecutePreview = False
                            End If
                        Else
                            Dim strXMLMarker As String = ""
                            ' The XML marker is appended only when the XML option is checked and
                            ' the open database uses the SQL Server driver. clsDatabase.Query
                            ' receives it as part of the query text.
                            If chkXML.Checked And localDatabase.dbDriver = DatabaseDriver.dbSQLserver Then
                                strXMLMarker = ":::XMLDATA:::"
                            End If
                            If localDatabase.Query(strQuery & strXMLMarker) Then
                                If localDatabase.DatabaseIsNonQuery = True Then
                                    'A non-query statement was executed.
                                    If navMain.SelectedIndex = 1 Then
                                        gridPreview.DataSource = Nothing
                                        tsPreviewInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                    Else
                                        gridBatch.DataSource = Nothing
                                        lblInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                    End If
                                Else
                                    lDataSet = New DataSet
                                    ' Text-file results are copied from Read. For other drivers,
                                    ' lDataSet is pointed at localDatabase.ReadDataset itself when
                                    ' it has any table, so both fields refer to the same DataSet
                                    ' object.
                                    Select Case lPreset.dbDriver
                                        Case DatabaseDriver.dbText
                                            Dim dt2 As DataTable = localDatabase.Read.Copy
                                            lDataSet.Tables.Add(dt2)
                                        Case Else
                                            If localDatabase.ReadDataset.Tables.Count > 0 Then
                                                lDataSet = localDatabase.ReadDataset
                                            End If
                                    End Select
                                    ' A statement that returned no table is reported by its
                                    ' affected-record count instead of by rows.
                                    If lDataSet.Tables.Count > 0 Then
                                        If navMain.SelectedIndex = 1 Then
                                            If lDataSet.Tables(0).Rows.Count > 5000 Then
                                                If MessageBox.Show("The result contains " & lDataSet.Tables(0).Rows.Count.ToString & " records!" & vbCrLf & vbCrLf & "Are you sure you want to display the result?", "Display Result", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                                    gridPreview.DataSource = lDataSet.Tables(0)
                                                    tsPreviewInfo.Text = "Result contains " & gridPreview.Rows.Count.ToString & " records"
                                                End If
                                            Else
                                                gridPreview.DataSource = lDataSet.Tables(0)
                                                tsPreviewInfo.Text = "Result contains " & gridPreview.Rows.Count.ToString & " records"
                                            End If
                                        Else
                                            If lDataSet.Tables(0).Rows.Count > 5000 Then
                                                If MessageBox.Show("The result contains " & lDataSet.Tables(0).Rows.Count.ToString & " records!" & vbCrLf & vbCrLf & "Are you sure you want to display the result?", "Display Result", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                                    gridBatch.DataSource = lDataSet.Tables(0)
                                                    lblInfo.Text = "Result contains " & gridBatch.Rows.Count.ToString & " records"
                                                End If
                                            Else
                                                gridBatch.DataSource = lDataSet.Tables(0)
                                                lblInfo.Text = "Result contains " & gridBatch.Rows.Count.ToString & " records"
                                            End If
                                        End If
                                    Else
                                        If navMain.SelectedIndex = 1 Then
                                            gridPreview.DataSource = Nothing
                                            tsPreviewInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                        Else
                                            gridBatch.DataSource = Nothing
                                            lblInfo.Text = "Records affected by query: " & localDatabase.DatabaseAffectedRecords.ToString
                                        End If
                                    End If
                                End If
                                lQuery = strQuery
                            Else
                                MessageBox.Show(localDatabase.ErrorMessage, "ExecutePreview", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                lQuery = ""
                                ExecutePreview = False
                            End If
                        End If

                        ' Logging runs only when both gLogQueries and gInfo.DBO are set. It runs
                        ' after the query whether or not the query succeeded; after a failure,
                        ' lQuery is empty.
                        If gLogQueries = True And gInfo.DBO = True Then
                            ' The next entry number is the highest LogEntry plus one. If the
                            ' highest is 41, the new entry is 42. It stays 1 when the log table is
                            ' empty or the read fails.
                            Dim iOrder As Integer = 1
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).Query("SELECT LogEntry FROM " & gConfiguration.LogQueryTable & " ORDER BY LogEntry DESC") Then
                                If CType(gDatabase.Item("LOGGING"), clsDatabase).ReadDataset.Tables(0).Rows.Count > 0 Then
                                    iOrder = CType(gDatabase.Item("LOGGING"), clsDatabase).ReadDataset.Tables(0).Rows(0).Item("LogEntry") + 1
                                End If
                            End If
                            If CType(gDatabase.Item("LOGGING"), clsDatabase).isOpen = True Then
                                ' The timestamp is formatted as dd-MMM-yyyy HH:mm:ss. Single
                                ' quotes in the query are doubled so the text fits inside a quoted
                                ' literal; "it's" is stored as "it''s".
                                If CType(gDatabase.Item("LOGGING"), clsDatabase).Query("INSERT INTO " & gConfiguration.LogQueryTable & " (LogEntry, fldTimestamp, fldQuery) VALUES ('" & iOrder.ToString & "','" & Now.ToString("dd-MMM-yyyy HH:mm:ss") & "','" & Replace(lQuery, "'", "''") & "')") = False Then
                                    ' A failed insert turns query logging off for the rest of the
                                    ' session, so the same error is not shown after every later
                                    ' query.
                                    gLogQueries = False
                                    MessageBox.Show("ERROR in Log2Database: " & CType(gDatabase.Item("LOGGING"), clsDatabase).ErrorMessage, "ExecutePreview", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If
                        End If
                    Else
                        ' lOpenDatabase already showed why the open failed, so only the False
                        ' result is set here.
                        ExecutePreview = False
                    End If
                End If
                ' The cursor and status are reset only inside the non-empty-query branch, since
                ' the busy cursor is set only there.
                MainCursorDefault()
                sbInfo.Text = ""
            End If
        Catch ex As Exception
            ' The Catch block restores the cursor and status itself, because the normal reset
            ' above is skipped when an exception is thrown.
            MainCursorDefault()
            sbInfo.Text = ""
            MessageBox.Show(ex.Message, "ExecutePreview", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ExecutePreview = False
        End Try
    End Function

    ''' <summary>
    ''' The query editor gets focus before the text is sent, so the typed statement lands in
    ''' txtQuery. The navigator then switches to the query page.
    ''' </summary>
    Private Sub mnuAddToQueryStatements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddToQueryStatements.Click
        txtQuery.Focus()
        ' The statement passes through SendReplace so that characters such as + and ( are typed
        ' literally.
        mySendKeys(SendReplace(listStatements.SelectedItem))
        navMain.SelectedPage = pageQuery
    End Sub

    Private Sub mnuAddToQueryTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddToQueryTables.Click
        txtQuery.Focus()
        ' A trailing space separates the inserted name from whatever is typed next.
        mySendKeys(listTables.SelectedItem & " ")
        navMain.SelectedPage = pageQuery
    End Sub

    Private Sub mnuAddToQueryColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddToQueryColumns.Click
        txtQuery.Focus()
        ' A single column is typed with a trailing space. Several columns are typed one per line
        ' with commas between them. Selecting A, B and C sends "A," plus a carriage return, then
        ' "B," plus a carriage return, then "C".
        If listColumns.SelectedItems.Count = 1 Then
            mySendKeys(listColumns.SelectedItem & " ")
        Else
            Dim i As Integer
            ' The loop stops at Count - 2 so that the last column, sent below, gets no comma.
            For i = 0 To listColumns.SelectedItems.Count - 2
                mySendKeys(listColumns.SelectedItems(i) & "," & vbCr)
            Next
            mySendKeys(listColumns.SelectedItems(listColumns.SelectedItems.Count - 1))
        End If
        navMain.SelectedPage = pageQuery
    End Sub

    Private Sub mnuAddToQueryFunctions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddToQueryFunctions.Click
        txtQuery.Focus()
        mySendKeys(listFunctions.SelectedItem & " ")
        navMain.SelectedPage = pageQuery
    End Sub

    Private Sub tsQueryUppercase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsQueryUppercase.Click
        ' Changes only the selected text in the editor's first view to upper case.
        txtQuery.Views(0).SelectedText = txtQuery.Views(0).SelectedText.ToUpper
    End Sub

    Private Sub tsQueryLowercase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsQueryLowercase.Click
        txtQuery.Views(0).SelectedText = txtQuery.Views(0).SelectedText.ToLower
    End Sub

    Private Sub tsPreviewRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsPreviewRefresh.Click
        ' Refresh reruns lQuery, the last successful statement, rather than the combo's text, and
        ' only while a saved query is selected. When lQuery is empty, the preview is simply
        ' cleared.
        If cmbQueries.SelectedIndex <> -1 Then
            ExecutePreview(cmbHandle.Text, lQuery)
        End If
    End Sub

    Private Sub tsPreviewMoveToFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsPreviewMoveToFirst.Click
        ' Moves to the first cell of the first row. The row-count guard stops an index error on an
        ' empty grid.
        If gridPreview.Rows.Count > 0 Then gridPreview.CurrentCell = gridPreview.Rows(0).Cells(0)
    End Sub

    Private Sub tsPreviewMoveToLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsPreviewMoveToLast.Click
        If gridPreview.Rows.Count > 0 Then gridPreview.CurrentCell = gridPreview.Rows(gridPreview.Rows.Count - 1).Cells(0)
    End Sub

    Private Sub picDestination_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        ' The combo's selection is saved before Focus and restored after it, so focusing the
        ' control does not change what is selected. The popup menu is then shown at the click
        ' point.
        Dim ssBegin, ssPrevious As Integer
        ssBegin = cmbDestination.SelectionStart
        ssPrevious = cmbDestination.SelectionLength
        cmbDestination.Focus()
        cmbDestination.SelectionStart = ssBegin
        cmbDestination.SelectionLength = ssPrevious
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Fills listFunctions and FunctionDescription from INTERNAL_FUNCTIONS for one group, ordered
    ''' by function name, using the INTERNAL preset. Both are filled row by row in the same order.
    ''' List index i therefore matches Collection item i + 1, since a VB Collection counts from 1.
    ''' </summary>
    Private Sub LoadFunctions(ByVal strGroup As String)
        Try
            listFunctions.Items.Clear()
            lblFunctionDescription.Text = ""
            FunctionDescription = New Collection
            Dim dbInternalFunctions As clsDatabase
            If isValidDBpreset("INTERNAL") = True Then
                dbInternalFunctions = New clsDatabase
                If PresetOpenDatabase(gDatabasePresets.Item("INTERNAL"), dbInternalFunctions) = True Then
                    ' Both the preset open and the Open call must return True before the query
                    ' runs.
                    If dbInternalFunctions.Open Then
                        ' Quotes in the group name are doubled so it stays a single string
                        ' literal.
                        If dbInternalFunctions.Query("SELECT * FROM INTERNAL_FUNCTIONS WHERE strGroup='" & Replace(strGroup, "'", "''") & "' ORDER BY strFunction") Then
                            Dim rowFunction As DataRow
                            For Each rowFunction In dbInternalFunctions.ReadDataset.Tables(0).Rows
                                listFunctions.Items.Add(rowFunction.Item("strFunction").ToString)
                                FunctionDescription.Add(rowFunction.Item("strDescription").ToString)
                            Next
                            ' The connection is closed only on the path where the query succeeded.
                            dbInternalFunctions.Close()
                            dbInternalFunctions = Nothing
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load Functions", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbFunctions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFunctions.SelectedIndexChanged
        LoadFunctions(cmbFunctions.Text)
    End Sub

    Private Sub mnuSelectTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectTable.Click
        ' The trailing semicolon added here is removed by ExecutePreview before a local run.
        ExecutePreview(cmbHandle.Text, "SELECT * FROM " & listTables.SelectedItem & ";")
    End Sub

    Private Sub cmdRunQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRunQuery.Click
        ' Runs whatever is currently in the interactive box against the chosen handle.
        ExecutePreview(cmbHandle.Text, txtInteractive.Text)
    End Sub

    Private Sub mnuStatementAdd2Interactive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStatementAdd2Interactive.Click
        txtInteractive.Focus()
        mySendKeys(SendReplace(listStatements.SelectedItem))
    End Sub

    Private Sub mnuTablesAdd2Interactive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTablesAdd2Interactive.Click
        txtInteractive.Focus()
        mySendKeys(listTables.SelectedItem & " ")
    End Sub

    Private Sub mnuColumnsAdd2Interactive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuColumnsAdd2Interactive.Click
        txtInteractive.Focus()
        ' Unlike the query editor, several selected columns are typed on one line, each followed
        ' by a comma and a space, including the last one. Columns A and B are sent as "A, B, ".
        If listColumns.SelectedItems.Count = 1 Then
            mySendKeys(listColumns.SelectedItem & " ")
        Else
            For Each strColumn As String In listColumns.SelectedItems
                mySendKeys(strColumn & ", ")
            Next
        End If
    End Sub

    Private Sub mnuFunctionsAdd2Interactive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFunctionsAdd2Interactive.Click
        txtInteractive.Focus()
        mySendKeys(listFunctions.SelectedItem & " ")
    End Sub

    Private Sub tsPreviewAutosizeColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsPreviewAutosizeColumns.Click
        ' Checked fills the grid width; unchecked sizes columns to their content. The choice is
        ' saved under the company and short product name, in the Config section.
        If tsPreviewAutosizeColumns.Checked = True Then
            gridPreview.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Else
            gridPreview.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End If
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "AutoFillColumns", tsPreviewAutosizeColumns.Checked.ToString)
    End Sub

    Private Sub tsPreviewToggleInteractive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsPreviewToggleInteractive.Click
        ' The setting is saved, and then the interactive panel's visibility follows the checked
        ' state.
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ShowInteractiveQuery", tsPreviewToggleInteractive.Checked.ToString)
        navInteractive.Visible = tsPreviewToggleInteractive.Checked
    End Sub

    Private Sub tsExport2Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsExport2Excel.Click
        Try
            ' Export runs only when lDataSet holds a first table that has rows. The whole DataSet
            ' is passed to Output2Spreadsheet, along with the file chosen in the dialog.
            If lDataSet.Tables.Count > 0 Then
                If lDataSet.Tables(0).Rows.Count > 0 Then
                    With Me.SaveFileDialog1
                        .Filter = "Spreadsheet files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                        .FileName = "QueryDatabaseOutput"
                        .OverwritePrompt = True
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            MainCursorBusy()
                            ' The form is repainted after the dialog closes, so the export runs
                            ' without the dialog's image left on screen.
                            Refresh()
                            Output2Spreadsheet(lDataSet, .FileName)
                            MainCursorDefault()
                        End If
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export2Text", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsOutput2Database_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsOutput2Database.Click
        Try
            If lDataSet.Tables.Count > 0 Then
                If lDataSet.Tables(0).Rows.Count > 0 Then
                    ' The other form receives the same lDataSet reference and is then shown
                    ' modally.
                    frmQueryOutput2Database.localDataset = lDataSet
                    frmQueryOutput2Database.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export2Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

End Class
