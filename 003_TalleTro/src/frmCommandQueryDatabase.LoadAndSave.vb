' Edits the settings of a QueryDatabase step, or runs queries interactively when no step data is
' supplied, and lets the user browse tables of a chosen database handle. Load picks the mode from
' garrData: when it is set, its eleven entries fill the controls, and cmdOk_Click writes the same
' eleven fields back into gData, in the same order, joined by MASTER_SEP_5. UpdateHandle runs
' whenever the handle changes and switches both editors between the XML and SQL lexers, enabling
' the database-info button and interactive page only for a valid preset. Shown opens the
' query-logging database and FormClosed closes it, both governed by the shared gLogQueries flag.
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frmCommandQueryDatabase
    Inherits System.Windows.Forms.Form

    Private Sub mySendKeys(ByVal strKeys As String)

        ' SendWait blocks until the keystrokes have been processed, so code after this call sees
        ' their effect.
        SendKeys.SendWait(strKeys)


    End Sub

    Private Sub frmCommandQueryDatabase_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Closes the logging handle only when Shown managed to open it and set gLogQueries.
        If gLogQueries Then dbCloseHandle("LOGGING")

    End Sub

    Private Sub frmCommandQueryDatabase_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Repaints first so the form is visible before the logging database is opened.
        Me.Refresh()

        If gInfo.DBO Then

            ' gLogQueries is only reassigned when gInfo.DBO is true; otherwise it keeps whatever
            ' value it already had.
            If gConfiguration.LogQueries = True And gConfiguration.Log2Database = True Then
                gLogQueries = OpenLogDatabase()
            Else
                gLogQueries = False
            End If

        End If

        cmdCancel.Focus()

    End Sub

    Private Sub frmCommandQueryDatabase_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' Handlers go on the inner ListBox of each list control, not on the wrapper controls.
            AddHandler listStatements.ListBox.DoubleClick, AddressOf listStatements_DoubleClick
            AddHandler listTables.ListBox.SelectedIndexChanged, AddressOf listTables_SelectedIndexChanged
            AddHandler listStatements.ListBox.MouseDown, AddressOf listStatements_MouseDown
            AddHandler listTables.ListBox.DoubleClick, AddressOf listTables_DoubleClick
            AddHandler listTables.ListBox.MouseDown, AddressOf listTables_MouseDown
            AddHandler listColumns.ListBox.DoubleClick, AddressOf listColumns_DoubleClick
            AddHandler listColumns.ListBox.MouseDown, AddressOf listColumns_MouseDown
            AddHandler listFunctions.ListBox.DoubleClick, AddressOf listFunctions_DoubleClick
            AddHandler listFunctions.ListBox.MouseDown, AddressOf listFunctions_MouseDown
            AddHandler listFunctions.ListBox.SelectedIndexChanged, AddressOf listFunctions_SelectedIndexChanged

            ' The setting is compared as the string "True", so any other stored value selects
            ' AllCells sizing.
            If GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "AutoFillColumns", "True") = "True" Then
                gridPreview.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                tsPreviewAutosizeColumns.Checked = True
            Else
                gridPreview.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                tsPreviewAutosizeColumns.Checked = False
            End If

            ' The stored "1" or "0" string is converted implicitly to Boolean by VB, so "1" shows
            ' the page and "0" hides it.
            navInteractive.Visible = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ShowInteractiveQuery", "1")
            tsPreviewToggleInteractive.Checked = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ShowInteractiveQuery", "1")

            lblFunctionDescription.Text = ""

            localDatabase = Nothing

            ' If the lexer file is missing, both editors keep their current language and no error
            ' is raised.
            If modCommonAll.FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then

                txtQuery.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])
                txtInteractive.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])

            End If

            cmbHandle.Items.Clear()
            cmbDestination.Items.Clear()

            Dim objDBpreset As Object

            For Each objDBpreset In gDatabasePresets

                cmbHandle.Items.Add(objDBpreset.dbName)
                cmbDestination.Items.Add(objDBpreset.dbName)

            Next

            ' A non-empty garrData means an existing step is being edited; its indices 0 to 10
            ' match the field order written by cmdOk_Click.
            If garrData Is Nothing = False Then

                Me.Text = "QueryDatabase Properties"

                picDestination.Visible = True
                lblDestination.Visible = True
                cmbDestination.Visible = True
                chkIgnoreErrors.Visible = True

                If garrData(0) <> "" Then cmbHandle.Text = garrData(0)
                ' Both MASTER_SEP_6 and MASTER_SEP_8 are turned into line breaks, while
                ' cmdOk_Click only writes MASTER_SEP_8 back.
                txtQuery.Text = Replace(garrData(1), MASTER_SEP_6, vbCrLf)
                txtQuery.Text = Replace(txtQuery.Text, MASTER_SEP_8, vbCrLf)
                ' Empty entries leave the control's designer default; non-empty "1"/"0" strings
                ' are converted to Boolean.
                If garrData(2) <> "" Then chkIgnoreErrors.Checked = garrData(2)
                If garrData(3) <> "" Then cmbDestination.Text = garrData(3)
                If garrData(4) <> "" Then txtSQLscript.Text = garrData(4)
                If garrData(5) <> "" Then chkQueryRecordSet.Checked = garrData(5)
                If garrData(6) <> "" Then chkSave2Handle.Checked = garrData(6)
                If garrData(7) <> "" Then txtSave2Handle.Text = garrData(7)
                ' The name is copied even when empty, unlike the other fields.
                txtName.Text = garrData(8)
                If garrData(9) <> "" Then chkXML.Checked = garrData(9)
                If garrData(10) <> "" Then chkJSON.Checked = garrData(10)

            Else

                Me.Text = "QueryDatabase • Interactive"

                picDestination.Visible = False
                lblDestination.Visible = False
                cmbDestination.Visible = False
                ' In interactive mode these boxes are both unchecked and disabled, so an OK here
                ' would serialize them as "0".
                chkIgnoreErrors.Enabled = False
                chkIgnoreErrors.Checked = False
                chkSave2Handle.Enabled = False
                chkSave2Handle.Checked = False

            End If

            chkSorted.Checked = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SortedColumns", "1")

            Me.WindowState = FormWindowState.Maximized

            ' Zero means no splitter position was stored; a non-numeric value makes Integer.Parse
            ' throw, which jumps to the Catch and skips the remaining setup below.
            If Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SplitterRunBatch", "0")) <> 0 Then

                Me.splitBatch.SplitterDistance = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SplitterRunBatch", "0"))

            End If

            Me.navMain.SelectedPage = Me.pageQuery

            Me.SplitContainer2.SplitterDistance = 550

            ' Runs after garrData is loaded, so a step saved with both flags set opens with both
            ' cleared.
            If chkXML.Checked = True And chkJSON.Checked = True Then

                MessageBox.Show("[XML-Output Compatible] and [JSON-Output Compatible] can't be enabled at the same time!" & vbNewLine & vbNewLine & "Both options will be disabled!", "ATTENTION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                chkXML.Checked = False
                chkJSON.Checked = False

            End If


        Catch ex As Exception

            MessageBox.Show(ex.Message, "Load", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Validates with ErrorProvider and leaves the dialog open on failure; a query or an SQL script
    ''' is enough, but a handle is always required.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If cmbHandle.Text = "" Then

            ErrorProvider1.SetError(cmbHandle, "Database Handle not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(cmbHandle, "")

        End If

        If txtQuery.Text = "" And txtSQLscript.Text = "" Then

            ErrorProvider1.SetError(txtQuery, "Query not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtQuery, "")

        End If


        ' With handle "DB1", query "SELECT 1", only Ignore Errors checked and other fields empty,
        ' gData becomes DB1,SELECT 1,1,,,0,0,,,0,0 with MASTER_SEP_5 in place of each comma:
        ' eleven fields, ten separators, none after the last.
        gData = cmbHandle.Text & MASTER_SEP_5
        ' Line breaks become MASTER_SEP_8 so a multi-line query stays inside one field; Load
        ' reverses this.
        gData = gData & Replace(txtQuery.Text, vbCrLf, MASTER_SEP_8) & MASTER_SEP_5

        If chkIgnoreErrors.Checked = True Then

            gData = gData & "1" & MASTER_SEP_5

        Else

            gData = gData & "0" & MASTER_SEP_5

        End If

        gData = gData & cmbDestination.Text & MASTER_SEP_5
        gData = gData & txtSQLscript.Text & MASTER_SEP_5

        If chkQueryRecordSet.Checked = True Then

            gData = gData & "1" & MASTER_SEP_5

        Else

            gData = gData & "0" & MASTER_SEP_5

        End If

        If chkSave2Handle.Checked = True Then

            gData = gData & "1" & MASTER_SEP_5

        Else

            gData = gData & "0" & MASTER_SEP_5

        End If

        gData = gData & txtSave2Handle.Text & MASTER_SEP_5

        gData = gData & txtName.Text & MASTER_SEP_5

        If chkXML.Checked Then

            gData = gData & "1" & MASTER_SEP_5

        Else

            gData = gData & "0" & MASTER_SEP_5

        End If

        If chkJSON.Checked Then

            gData = gData & "1"

        Else

            gData = gData & "0"

        End If

        ' Setting DialogResult closes a modal dialog; the caller reads gData only on OK.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub navMain_SelectedPageChanged(sender As Object, e As EventArgs) Handles navMain.SelectedPageChanged

        ' The preset's driver decides whether GetQueries splits the text using XML rules.
        Dim dbPreset As clsDBpreset = GetPresetDatabase(cmbHandle.Text, True)
        Dim blnXML As Boolean = False

        If dbPreset Is Nothing = False Then

            If dbPreset.dbDriver = DatabaseDriver.dbXML Then blnXML = True

        End If

        Select Case navMain.SelectedIndex

            ' Page 1 lists the split queries in a combo box; page 2 lists them as checked items,
            ' all checked by default; other pages do nothing.
            Case 1

                Dim colQueries As Collection = GetQueries(txtQuery.Text, True, blnXML)

                cmbQueries.Items.Clear()

                If Not colQueries Is Nothing Then

                    For Each strQuery In colQueries

                        cmbQueries.Items.Add(strQuery)

                    Next

                End If

            Case 2

                listQueries.Items.Clear()

                ' Returns before GetQueries is called on empty text, whereas page 1 instead guards
                ' against a Nothing result.
                If txtQuery.Text = "" Then Exit Sub

                For Each strQuery As String In GetQueries(txtQuery.Text, True, blnXML)

                    listQueries.Items.Add(strQuery)
                    listQueries.SetItemChecked(listQueries.Items.Count - 1, True)

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Three outcomes: a valid preset with the XML driver loads the XML lexer; a valid preset of
    ''' any other driver loads SQL; an invalid handle or missing preset loads SQL and disables
    ''' database info.
    ''' </summary>
    Private Sub UpdateHandle(strHandle As String)

        Try

            If isValidDBpreset(strHandle) Then

                cmdGetDatabaseInfo.Enabled = True
                Dim dbPreset As clsDBpreset = GetPresetDatabase(strHandle, True)

                If Not dbPreset Is Nothing Then

                    If dbPreset.dbDriver = DatabaseDriver.dbXML Then

                        If FileExists(Application.StartupPath & "\Lexer.XML.xml") Then

                            txtQuery.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.XML.xml", LanguageLoadBehavior.[Default])
                            txtInteractive.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.XML.xml", LanguageLoadBehavior.[Default])

                        End If

                    Else

                        If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then

                            txtQuery.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])
                            txtInteractive.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])

                        End If

                    End If

                Else

                    cmdGetDatabaseInfo.Enabled = False

                    If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then

                        txtQuery.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])
                        txtInteractive.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])

                    End If

                End If

            Else

                cmdGetDatabaseInfo.Enabled = False

                If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then

                    txtQuery.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])
                    txtInteractive.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", LanguageLoadBehavior.[Default])

                End If

            End If

            ' The interactive page follows the database-info button, so it is usable only for a
            ' handle that resolves to a preset.
            navInteractive.Enabled = cmdGetDatabaseInfo.Enabled

        Catch ex As Exception

            MessageBox.Show(ex.Message, "UpdateHandle", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub cmbHandle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHandle.SelectedIndexChanged

        ' Both selection and typing call UpdateHandle, so the lexer and buttons track every change
        ' of the handle text.
        UpdateHandle(cmbHandle.Text)

    End Sub

    Private Sub cmbHandle_TextChanged(sender As Object, e As EventArgs) Handles cmbHandle.TextChanged

        UpdateHandle(cmbHandle.Text)

    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown

        With cmbHandle

            ' Saves and restores the selection around Focus so the text the user had selected is
            ' still selected when the popup menu appears.
            Dim selectionStart = .SelectionStart
            Dim selectionLength = .SelectionLength

            .Focus()

            .SelectionStart = selectionStart
            .SelectionLength = selectionLength

        End With

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picQuery_MouseDown(sender As Object, e As MouseEventArgs) Handles picQuery.MouseDown

        txtQuery.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' Fills listTables from a remote server when connected to a non-localhost server, otherwise
    ''' from a locally opened database, then keeps only table rows; listColumns is cleared as well.
    ''' </summary>
    Private Sub LoadTables(strHandle As String)

        Dim dsTables As DataSet

        MainCursorBusy()

        Try

            listTables.Items.Clear()
            listTables.Refresh()

            listColumns.Items.Clear()
            listColumns.Refresh()

            dsTables = New DataSet

            sbInfo.Text = "Connecting, please wait..."
            StatusStrip1.Refresh()

            If gRemoteConnected And My.Forms.frmMain.lRemoteServer <> "localhost" Then

                If RemoteAlive() Then

                    ' Remote table loading needs administrator rights, the username ADMIN in any
                    ' case, or the QueryDatabase permission; otherwise dsTables stays empty.
                    If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase Then

                        sbInfo.Text = "Retrieving table information, please wait..."
                        StatusStrip1.Refresh()

                        Dim strDBinfo As String = GetDBinfo(GetPresetDatabase(strHandle, True))

                        ' Copy gives the form its own DataSet rather than the one returned by the
                        ' server call.
                        dsTables = My.Forms.frmMain.server.LoadTables(My.Forms.frmMain.serverSessionID, strDBinfo).Copy

                    Else

                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End If

                Else

                    RemoteDie()

                End If

            Else

                ' The local path reads the handle from cmbHandle.Text, not from strHandle.
                Dim dbPreset As clsDBpreset = GetPresetDatabase(cmbHandle.Text, True)

                If lOpenDatabase(cmbHandle.Text) Then

                    If dbPreset IsNot Nothing AndAlso dbPreset.dbDriver = DatabaseDriver.dbXML Then

                        ' For an XML preset only the file name of dbDB is listed and no schema is
                        ' read, so the filter loop below has nothing to do.
                        listTables.Items.Add(IO.Path.GetFileName(dbPreset.dbDB))

                    Else

                        sbInfo.Text = "Retrieving table information, please wait..."
                        StatusStrip1.Refresh()

                        ' The schema table is copied before localDatabase is closed on the
                        ' following lines.
                        dsTables.Tables.Add(localDatabase.SchemaTables.Copy)

                    End If

                    localDatabase.Close()

                End If

                ' Reset even when opening failed, so later code never sees a stale connection.
                localDatabase = Nothing

            End If

            If dsTables.Tables.Count > 0 Then

                For intRow As Integer = 0 To dsTables.Tables(0).Rows.Count - 1

                    ' Contains matches any type with TABLE in it, e.g. "TABLE", "BASE TABLE" or
                    ' "SYSTEM TABLE", while "VIEW" rows are skipped; duplicate names are added
                    ' once.
                    If dsTables.Tables(0).Rows(intRow).Item("TABLE_TYPE").ToString.Contains("TABLE") Then

                        If listTables.Items.Contains(dsTables.Tables(0).Rows(intRow).Item("TABLE_NAME").ToString) = False Then

                            listTables.Items.Add(dsTables.Tables(0).Rows(intRow).Item("TABLE_NAME").ToString)

                        End If

                    End If

                Next

            End If

            MainCursorDefault()
            sbInfo.Text = ""

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Load Tables", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            ' The Finally resets the cursor and status text even when an exception was shown
            ' above.
            MainCursorDefault()
            sbInfo.Text = ""

        End Try

    End Sub

End Class
