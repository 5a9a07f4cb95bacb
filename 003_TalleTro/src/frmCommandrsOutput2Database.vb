''' <summary>
''' Dialog that collects settings for writing a command's result set into a database table and
''' stores them in gData as one string joined by a separator. On load it fills the pick lists from
''' the database presets and the conversion tables. It then restores earlier choices from garrData,
''' whose index order matches the field order cmdOk_Click writes into gData. The two retrieve
''' buttons open the selected destination preset through lOpenDatabase, read schema tables or
''' columns into the combo boxes, and close the connection again. Checkbox and option handlers
''' enable dependent controls only when their setting applies, and the picture-box handlers focus a
''' field before showing the shared context menu.
''' </summary>
Public Class frmCommandrsOutput2Database
    ''' <summary>
    ''' Late-bound holder for whichever driver wrapper lOpenDatabase creates. It is typed Object so
    ''' the same calls (Open, SchemaTables, Close) work across all wrapper classes. It is reset to
    ''' Nothing after each retrieve, so every open starts with a fresh instance.
    ''' </summary>
    Private localDatabase As Object = New Object

    ''' <summary>
    ''' Lists are filled before saved values are applied. garrData positions follow the gData
    ''' layout: 0 source handle, 1 destination handle, 2 table, 3 mode, 4 truncate, 5 record-number
    ''' column, 6 start value, 7 conversion table, 8 datatype, 9-14 flags and replace text, 15 query
    ''' file, 16 save-only flag.
    ''' </summary>
    Private Sub frmCommandrsOutput2Database_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' "[SourceType]" is the first choice and the default; the other entries are fixed
            ' column type names offered to the user.
            Me.cmbDatatype.Items.Clear()
            Me.cmbDatatype.Items.Add("[SourceType]")
            Me.cmbDatatype.Items.Add("VarChar(255)")
            Me.cmbDatatype.Items.Add("VarChar(1024)")
            Me.cmbDatatype.Items.Add("VarChar(MAX)")
            Me.cmbDatatype.Items.Add("Char(255)")
            Me.cmbDatatype.Items.Add("Memo")
            Me.cmbDatatype.Text = "[SourceType]"
            Me.cmbInputHandle.Items.Clear()
            Me.cmbOutputHandle.Items.Clear()
            Me.cmbDestinationTable.Items.Clear()
            Me.cmbRecnum.Items.Clear()
            ' Both handle lists come from the same presets by dbName, so source and destination
            ' can be any configured preset, including the same one.
            For Each myDBpreset As Object In gDatabasePresets
                Me.cmbInputHandle.Items.Add(myDBpreset.dbName)
                Me.cmbOutputHandle.Items.Add(myDBpreset.dbName)
            Next
            Me.cmbConversionTable.Items.Clear()
            For Each myConversionTable As String In GetConversionTables()
                Me.cmbConversionTable.Items.Add(myConversionTable)
            Next
            ' "[None]" is set as text only, not added as an item; a saved value at index 7
            ' overrides it.
            Me.cmbConversionTable.Text = "[None]"
            If garrData(0) <> "" Then Me.cmbInputHandle.Text = garrData(0)
            If garrData(1) <> "" Then Me.cmbOutputHandle.Text = garrData(1)
            If garrData(2) <> "" Then Me.cmbDestinationTable.Text = garrData(2)
            ' Only the exact string "APPEND" selects append mode; an empty value or anything else,
            ' including "CREATE", falls back to create.
            Select Case garrData(3)
                Case "APPEND"
                    Me.optAppend.Checked = True
                Case Else
                    Me.optCreate.Checked = True
            End Select
            ' Flag fields rely on implicit String-to-Boolean conversion, so the "1"/"0" strings
            ' written by cmdOk_Click become True/False; an empty entry keeps the designer default.
            If garrData(4) <> "" Then Me.chkTruncate.Checked = garrData(4)
            If garrData(5) <> "" Then Me.cmbRecnum.Text = garrData(5)
            If garrData(6) <> "" Then Me.txtRecnumStart.Text = garrData(6)
            If garrData(7) <> "" Then Me.cmbConversionTable.Text = garrData(7)
            If garrData(8) <> "" Then Me.cmbDatatype.Text = garrData(8)
            If garrData(9) <> "" Then Me.chkReplaceChars.Checked = garrData(9)
            If garrData(10) <> "" Then Me.txtReplaceChars.Text = garrData(10)
            If garrData(11) <> "" Then Me.chkBrackets.Checked = garrData(11)
            If garrData(12) <> "" Then Me.chkNULL.Checked = garrData(12)
            If garrData(13) <> "" Then Me.chkExportDataset.Checked = garrData(13)
            If garrData(14) <> "" Then Me.chkTrimSpaces.Checked = garrData(14)
            ' The query file is copied even when empty, unlike the other fields.
            Me.txtQueryFile.Text = garrData(15)
            If garrData(16) <> "" Then Me.chkSaveOnly.Checked = garrData(16)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in the order source, destination, table, and stop at the first empty one, so only
    ''' one error icon shows at a time. Checks that pass clear their earlier error.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        '--- Check if everything is filled
        If Me.cmbInputHandle.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbInputHandle, "Source Handle not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbInputHandle, "")
        End If
        If Me.cmbOutputHandle.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbOutputHandle, "Destination Handle not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbOutputHandle, "")
        End If
        ' The table is required only when Export dataset is off, matching
        ' chkExportDataset_CheckedChanged disabling the table controls.
        If Me.chkExportDataset.Checked = False Then
            If Me.cmbDestinationTable.Text = "" Then
                Me.ErrorProvider1.SetError(Me.cmbDestinationTable, "Destination Table not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(Me.cmbDestinationTable, "")
            End If
        End If
        '--- Everything filled, so assemble the data 
        gData = Me.cmbInputHandle.Text & MASTER_SEP_5
        gData = gData & Me.cmbOutputHandle.Text & MASTER_SEP_5
        gData = gData & Me.cmbDestinationTable.Text & MASTER_SEP_5
        ' Mode is written as the literal "CREATE" or "APPEND", while Load only tests for "APPEND".
        If Me.optCreate.Checked = True Then gData = gData & "CREATE" & MASTER_SEP_5 Else gData = gData & "APPEND" & MASTER_SEP_5
        If Me.chkTruncate.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5
        gData = gData & Me.cmbRecnum.Text & MASTER_SEP_5
        gData = gData & Me.txtRecnumStart.Text & MASTER_SEP_5
        gData = gData & Me.cmbConversionTable.Text & MASTER_SEP_5
        gData = gData & Me.cmbDatatype.Text & MASTER_SEP_5
        If Me.chkReplaceChars.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5
        gData = gData & Me.txtReplaceChars.Text & MASTER_SEP_5
        If Me.chkBrackets.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5
        If Me.chkNULL.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5
        If Me.chkExportDataset.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5
        If Me.chkTrimSpaces.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5
        gData = gData & Me.txtQueryFile.Text & MASTER_SEP_5
        ' No separator follows the last field, so splitting on the separator yields one part per
        ' field as long as no text field contains it.
        If Me.chkSaveOnly.Checked Then gData = gData & "1" Else gData = gData & "0"

        ' Setting DialogResult closes a form shown with ShowDialog, and gData is already complete
        ' at this point. Validation failures exit before here, so the dialog stays open.
        Me.DialogResult = DialogResult.OK    'Fire an OK
    End Sub

#Region "Open/Close Database"

    ''' <summary>
    ''' Builds a driver wrapper from the named preset and opens it. It returns True only when Open
    ''' succeeds; each failure path shows a message box and reaches End Function, which returns
    ''' False.
    ''' </summary>
    Private Function lOpenDatabase(ByVal strHandle As String) As Boolean
        Try
            Dim strError As String = ""
            ' GetPresetDatabase returning Nothing skips straight to the error box.
            Dim myDatabase = GetPresetDatabase(strHandle, True)
            If Not myDatabase Is Nothing Then
                ' Each driver gets only the properties its wrapper uses. Both Oracle variants and
                ' OLEDB take the preset's dbDB as DataSource, while ODBC uses dbDSN.
                Select Case myDatabase.dbDriver
                    Case DatabaseDriver.dbOdbc
                        Me.localDatabase = New DatabaseODBC
                        Me.localDatabase.DataSource = myDatabase.dbDSN
                        Me.localDatabase.Username = myDatabase.dbUID
                        Me.localDatabase.Password = myDatabase.dbPWD
                        Me.localDatabase.Database = myDatabase.dbDB
                    Case DatabaseDriver.dbSQLserver
                        Me.localDatabase = New DatabaseSQLSERVER
                        Me.localDatabase.Server = myDatabase.dbServer
                        Me.localDatabase.Database = myDatabase.dbDB
                        Me.localDatabase.Username = myDatabase.dbUID
                        Me.localDatabase.Password = myDatabase.dbPWD
                        Me.localDatabase.UseLogonIdentity = myDatabase.dbUseLogonIdentity
                        Me.localDatabase.PersisSecurityInfo = myDatabase.dbPersistSecurityInfo
                    Case DatabaseDriver.dbOracleOLEDB
                        Me.localDatabase = New DatabaseORACLEoledb
                        Me.localDatabase.DataSource = myDatabase.dbDB
                        Me.localDatabase.Username = myDatabase.dbUID
                        Me.localDatabase.Password = myDatabase.dbPWD
                        Me.localDatabase.TrustedConnection = myDatabase.dbTrustedConnection
                    Case DatabaseDriver.dbOracle
                        Me.localDatabase = New DatabaseORACLE
                        Me.localDatabase.DataSource = myDatabase.dbDB
                        Me.localDatabase.Username = myDatabase.dbUID
                        Me.localDatabase.Password = myDatabase.dbPWD
                    Case DatabaseDriver.dbMYSQL
                        Me.localDatabase = New DatabaseMYSQL
                        Me.localDatabase.Server = myDatabase.dbServer
                        Me.localDatabase.Database = myDatabase.dbDB
                        Me.localDatabase.Username = myDatabase.dbUID
                        Me.localDatabase.Password = myDatabase.dbPWD
                    Case DatabaseDriver.dbOLEDB
                        Me.localDatabase = New DatabaseOLEDB
                        Me.localDatabase.DataSource = myDatabase.dbDB
                    Case DatabaseDriver.dbOracleMS
                        Me.localDatabase = New DatabaseORACLEmicrosoft
                        Me.localDatabase.DataSource = myDatabase.dbDB
                        Me.localDatabase.Username = myDatabase.dbUID
                        Me.localDatabase.Password = myDatabase.dbPWD
                End Select
                ' Timeouts apply to every driver, so they are set once after the Select.
                Me.localDatabase.ConnectionTimeout = myDatabase.dbConnectionTimeout
                Me.localDatabase.QueryTimeout = myDatabase.dbQueryTimeout
                If Me.localDatabase.Open() Then
                    Return True
                Else
                    ' The wrapper's ErrorMessage becomes the text of the error box below.
                    strError = Me.localDatabase.ErrorMessage
                End If
            End If
            MessageBox.Show(strError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub optAppend_CheckedChanged(sender As Object, e As EventArgs) Handles optAppend.CheckedChanged
        ' Truncate only applies when appending to an existing table, so it is enabled only in
        ' append mode.
        Me.chkTruncate.Enabled = Me.optAppend.Checked
    End Sub

#Region "Enable/Disable gather tables"

    ''' <summary>
    ''' Both selection and typed text re-check the handle, so the retrieve buttons follow either way
    ''' of changing it. These handlers and chkExportDataset_CheckedChanged both set the buttons'
    ''' Enabled, and whichever runs last decides.
    ''' </summary>
    Private Sub cmbOutputHandle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOutputHandle.SelectedIndexChanged
        Me.cmdRetrieveTables.Enabled = isValidDBpreset(Me.cmbOutputHandle.Text)
        Me.cmdRetrieveColumns.Enabled = isValidDBpreset(Me.cmbOutputHandle.Text)
    End Sub
    Private Sub cmbOutputHandle_TextChanged(sender As Object, e As EventArgs) Handles cmbOutputHandle.TextChanged
        Me.cmdRetrieveTables.Enabled = isValidDBpreset(Me.cmbOutputHandle.Text)
        Me.cmdRetrieveColumns.Enabled = isValidDBpreset(Me.cmbOutputHandle.Text)
    End Sub

#End Region

    ''' <summary>
    ''' Lists the destination preset's tables. blnOpened records whether a Close is still owed, so
    ''' the catch closes only a connection that is actually open.
    ''' </summary>
    Private Sub cmdRetrieveTables_Click(sender As Object, e As EventArgs) Handles cmdRetrieveTables.Click
        Dim blnOpened As Boolean = False
        Try
            MainCursorBusy()
            Me.cmbDestinationTable.Items.Clear()
            If Me.lOpenDatabase(Me.cmbOutputHandle.Text) Then
                blnOpened = True
                Dim dataTable As DataTable = Me.localDatabase.SchemaTables()
                For i As Integer = 0 To dataTable.Rows.Count - 1
                    ' This is a substring test: a TABLE_TYPE of "TABLE" or "SYSTEM TABLE" is
                    ' listed, but "VIEW" is not.
                    If dataTable.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") Then
                        Me.cmbDestinationTable.Items.Add(dataTable.Rows(i).Item("TABLE_NAME").ToString())
                    End If
                Next
                Me.localDatabase.Close(True)
                blnOpened = False
                ' Selecting index 0 fills the table text, which cmdRetrieveColumns_Click then uses
                ' as its filter.
                If Me.cmbDestinationTable.Items.Count > 0 Then
                    Me.cmbDestinationTable.SelectedIndex = 0
                End If
            End If
            Me.localDatabase = Nothing
        Catch ex As Exception
            Try
                If blnOpened Then Me.localDatabase.Close(True)
            Catch
            End Try
            Me.localDatabase = Nothing
        Finally
            ' The cursor is restored on every path, including a failed open.
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Same open/close pattern as cmdRetrieveTables_Click, but it fills the record-number list with
    ''' the columns of the table currently named in cmbDestinationTable.
    ''' </summary>
    Private Sub cmdRetrieveColumns_Click(sender As Object, e As EventArgs) Handles cmdRetrieveColumns.Click
        Dim blnOpened As Boolean = False
        Try
            MainCursorBusy()
            Me.cmbRecnum.Items.Clear()
            If Me.lOpenDatabase(Me.cmbOutputHandle.Text) Then
                blnOpened = True
                Dim dataTable As DataTable = Me.localDatabase.SchemaColumns()
                For Each row As DataRow In dataTable.Rows
                    ' Rows of other tables are skipped, so an empty or unmatched table name leaves
                    ' the list empty.
                    If row("TABLE_NAME").ToString = Me.cmbDestinationTable.Text Then
                        Me.cmbRecnum.Items.Add(row("COLUMN_NAME").ToString)
                    End If
                Next
                Me.localDatabase.Close(True)
                blnOpened = False
                If Me.cmbRecnum.Items.Count > 0 Then
                    Me.cmbRecnum.SelectedIndex = 0
                End If
            End If
            Me.localDatabase = Nothing
        Catch ex As Exception
            Try
                If blnOpened Then Me.localDatabase.Close(True)
            Catch
            End Try
            Me.localDatabase = Nothing
        Finally
            MainCursorDefault()
        End Try
    End Sub

#Region "Mouse-Down, popup-menu's"

    ''' <summary>
    ''' Focusing the combo box can change its text selection, so the selection is saved first and
    ''' restored after. The shared menu then opens at the click point relative to the picture box;
    ''' the other combo-box handlers below follow the same pattern.
    ''' </summary>
    Private Sub picInputHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picInputHandle.MouseDown
        With Me.cmbInputHandle
            Dim intSelStart = .SelectionStart
            Dim intSelLength = .SelectionLength
            .Focus()
            .SelectionStart = intSelStart
            .SelectionLength = intSelLength
        End With
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    Private Sub picOutputHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputHandle.MouseDown
        With Me.cmbOutputHandle
            Dim intSelStart = .SelectionStart
            Dim intSelLength = .SelectionLength
            .Focus()
            .SelectionStart = intSelStart
            .SelectionLength = intSelLength
        End With
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    Private Sub picDestinationTable_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationTable.MouseDown
        With Me.cmbDestinationTable
            Dim intSelStart = .SelectionStart
            Dim intSelLength = .SelectionLength
            .Focus()
            .SelectionStart = intSelStart
            .SelectionLength = intSelLength
        End With
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    Private Sub picConversionTable_MouseDown(sender As Object, e As MouseEventArgs) Handles picConversionTable.MouseDown
        With Me.cmbConversionTable
            Dim intSelStart = .SelectionStart
            Dim intSelLength = .SelectionLength
            .Focus()
            .SelectionStart = intSelStart
            .SelectionLength = intSelLength
        End With
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    Private Sub picRecnum_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecnum.MouseDown
        With Me.cmbRecnum
            Dim intSelStart = .SelectionStart
            Dim intSelLength = .SelectionLength
            .Focus()
            .SelectionStart = intSelStart
            .SelectionLength = intSelLength
        End With
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Text boxes are only focused, without saving their selection.
    ''' </summary>
    Private Sub picRecnumStart_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecnumStart.MouseDown
        Me.txtRecnumStart.Focus()
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    Private Sub picDatatype_MouseDown(sender As Object, e As MouseEventArgs) Handles picDatatype.MouseDown
        With Me.cmbDatatype
            Dim intSelStart = .SelectionStart
            Dim intSelLength = .SelectionLength
            .Focus()
            .SelectionStart = intSelStart
            .SelectionLength = intSelLength
        End With
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    Private Sub picReplaceChars_MouseDown(sender As Object, e As MouseEventArgs) Handles picReplaceChars.MouseDown
        Me.txtReplaceChars.Focus()
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

#End Region

    Private Sub chkReplaceChars_CheckedChanged(sender As Object, e As EventArgs) Handles chkReplaceChars.CheckedChanged
        ' The replacement text and its picture box are usable only while character replacement is
        ' on.
        Me.txtReplaceChars.Enabled = Me.chkReplaceChars.Checked
        Me.picReplaceChars.Enabled = Me.chkReplaceChars.Checked
    End Sub

    Private Sub frmCommandrsOutput2Database_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Initial focus goes to Cancel rather than the first input.
        Me.cmdCancel.Focus()
    End Sub

    Private Sub chkExportDataset_CheckedChanged(sender As Object, e As EventArgs) Handles chkExportDataset.CheckedChanged
        ' Export dataset makes the destination table and record-number settings irrelevant, so
        ' their controls are disabled; cmdOk_Click skips the table check in the same case.
        picDestinationTable.Enabled = Not chkExportDataset.Checked
        cmbDestinationTable.Enabled = Not chkExportDataset.Checked
        cmdRetrieveTables.Enabled = Not chkExportDataset.Checked
        picRecnum.Enabled = Not chkExportDataset.Checked
        cmbRecnum.Enabled = Not chkExportDataset.Checked
        cmdRetrieveColumns.Enabled = Not chkExportDataset.Checked
        picRecnumStart.Enabled = Not chkExportDataset.Checked
        txtRecnumStart.Enabled = Not chkExportDataset.Checked
    End Sub

    Private Sub picQueryFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picQueryFile.MouseDown
        Me.txtQueryFile.Focus()
        Dim oContext As ContextMenuStrip = ContextPopupMenu(Me)
        oContext.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Browse button that picks the query file through a save dialog.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        With Me.SaveFileDialog1
            ' The existing path seeds the dialog only if it is non-empty and has no invalid path
            ' characters, since the Path methods reject those. Both operands of And are evaluated,
            ' but IndexOfAny on an empty string just returns -1.
            If Me.txtQueryFile.Text <> "" And Me.txtQueryFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtQueryFile.Text)
                .FileName = IO.Path.GetFileName(Me.txtQueryFile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "SQL files (*.sql)|*.sql|All files (*.*)|*.*"
            ' The text changes only when the user confirms; Cancel leaves the previous path.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtQueryFile.Text = .FileName
            End If
        End With
    End Sub
End Class
