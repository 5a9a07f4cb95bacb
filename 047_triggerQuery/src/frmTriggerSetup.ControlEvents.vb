' Handles the control events of the trigger setup form. Clicking the small icon beside an input
' focuses that input and pops up the shared context menu there. The logon check boxes enable or
' disable the credential fields, and the browse buttons fill paths from file and folder dialogs.
' Each keystroke in the schema folder box reloads the section names from schema.ini into a combo,
' and the schema properties dialog triggers a reload that keeps the earlier pick. The test button
' saves the settings and runs the trigger query once.
Imports System.IO
Imports ExportDLL
Imports ActiproSoftware.SyntaxEditor
Imports System.Text.RegularExpressions
Imports ComponentFactory.Krypton.Toolkit
Partial Friend Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

#Region "Control Updates"
    ''' <summary>
    ''' Each icon MouseDown below follows one pattern: focus the matching input, then show the menu
    ''' from modPopupMenus at the click point. e.Location is relative to the icon, and Show takes a
    ''' point relative to that same control, so the menu opens where the mouse went down.
    ''' </summary>
    Private Sub picSQLserver_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSQLserver.MouseDown
        Me.txtSQLserver.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picSQLusername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSQLusername.MouseDown
        Me.txtSQLusername.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picSQLcatalog_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSQLcatalog.MouseDown
        Me.txtSQLcatalog.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picSQLpassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSQLpassword.MouseDown
        Me.txtSQLpassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picOracleDatasource_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOracleDatasource.MouseDown
        Me.txtOracleDatasource.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picOracleUsername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOracleUsername.MouseDown
        Me.txtOracleUsername.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picOraclePassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOraclePassword.MouseDown
        Me.txtOraclePassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picMDB_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picMDB.MouseDown
        Me.txtMDB.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picNumrec_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picNumrec.MouseDown
        Me.txtNumrec.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub
    Private Sub picColName_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picColName.MouseDown
        Me.txtColName.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picColData_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picColData.MouseDown
        Me.txtColData.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The inverted check state drives Enabled for the username and password label, icon and box.
    ''' Text already typed is kept and only greyed out.
    ''' </summary>
    Private Sub chkSQLserverUseLogon_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSQLserverUseLogon.CheckedChanged
        Me.lblSQLusername.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.picSQLusername.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.txtSQLusername.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.lblSQLpassword.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.picSQLpassword.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.txtSQLpassword.Enabled = Not Me.chkSQLserverUseLogon.Checked
    End Sub

    Private Sub picConnectionTimeout_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picConnectionTimeout.MouseDown
        Me.txtConnectionTimeout.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picQueryTimeout_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picQueryTimeout.MouseDown
        Me.txtQueryTimeout.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub
    Private Sub cmdBrowseMDB_Click(sender As Object, e As System.EventArgs) Handles cmdBrowseMDB.Click
        With OpenFileDialog
            ' GetDirectoryName throws on illegal path characters under .NET Framework. Text
            ' holding any of them opens the dialog with no starting folder or name.
            If Me.txtMDB.Text <> "" And Me.txtMDB.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtMDB.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtMDB.Text)
            Else
                ' OpenFileDialog is a form-level component that keeps its FileName between uses,
                ' so it is cleared here to avoid offering an earlier pick.
                .FileName = ""
            End If
            ' The first filter entry, *.mdb, is the one the dialog shows by default.
            .Filter = "MS-Access files (*.mdb)|*.mdb|All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtMDB.Text = .FileName
            End If
        End With
    End Sub
#End Region
    Private Sub cmdTest_Click(sender As Object, e As System.EventArgs) Handles cmdTest.Click
        Me.Cursor = Cursors.WaitCursor
        txtStatusInfo.Text = "Running trigger, please wait..."
        ' TriggerQuery runs on the UI thread and blocks message handling, so the status bar is
        ' repainted now; otherwise the wait text would not appear until the run ends.
        sbStatus.Refresh()
        ' Settings are saved before the run starts, and the shared gData is what TriggerQuery
        ' receives. Its Boolean result is shown both in the status bar and in a message box.
        SaveSettings(True)
        Dim tr As Boolean = modQuery.TriggerQuery(gData)
        Me.Cursor = Cursors.Default
        txtStatusInfo.Text = "Trigger result: " & tr.ToString
        MessageBox.Show(tr.ToString, "Trigger Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmbHandle_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbHandle.SelectedIndexChanged
        LoadPresetInfo()
    End Sub

    ''' <summary>
    ''' Scans the presets in order and takes the first whose dbName equals the combo text, showing
    ''' its description and driver. When nothing matches, the preset panel is hidden.
    ''' </summary>
    Private Sub LoadPresetInfo()
        Dim c As clsDBpreset
        For Each c In gDatabasePresets
            If c.dbName = cmbHandle.Text Then
                lblDescription.Text = c.dbDescription
                lblDriver.Text = c.dbDriver.ToString
                panelPreset.Visible = True
                Exit Sub
            End If
        Next
        panelPreset.Visible = False
    End Sub

    ''' <summary>
    ''' TextChanged and SelectedIndexChanged both call LoadPresetInfo, so typed names and list picks
    ''' are both covered. A pick may run it twice, which only rewrites the same labels.
    ''' </summary>
    Private Sub cmbHandle_TextChanged(sender As Object, e As System.EventArgs) Handles cmbHandle.TextChanged
        LoadPresetInfo()
    End Sub

    ''' <summary>
    ''' Same pattern as the SQL Server logon box, applied to the Oracle credential fields; their
    ''' values are kept while disabled.
    ''' </summary>
    Private Sub chkOracleTrusted_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkOracleTrusted.CheckedChanged
        Me.txtOracleUsername.Enabled = Not Me.chkOracleTrusted.Checked
        Me.picOracleUsername.Enabled = Not Me.chkOracleTrusted.Checked
        Me.lblOracleUsername.Enabled = Not Me.chkOracleTrusted.Checked
        Me.picOraclePassword.Enabled = Not Me.chkOracleTrusted.Checked
        Me.txtOraclePassword.Enabled = Not Me.chkOracleTrusted.Checked
        Me.lblOraclePassword.Enabled = Not Me.chkOracleTrusted.Checked
    End Sub
    ''' <summary>
    ''' Items are cleared before the file check, so a missing schema.ini leaves the combo empty. A
    ''' read error shows a message box and keeps whatever entries were added before it. Because the
    ''' folder box calls this on every text change, the reload runs on each keystroke.
    ''' </summary>
    Private Sub LoadSchemaEntries()
        'Read schema.ini from the directory and populate the combo
        Dim re As String = ""
        Dim l As String
        Try
            cmbTextSchemaEntry.Items.Clear()
            If modCommon.FileExists(Me.txtSchemaFolder.Text & "\schema.ini") Then
                Using sr As New StreamReader(Me.txtSchemaFolder.Text & "\schema.ini")
                    While Not sr.EndOfStream
                        l = sr.ReadLine
                        re = ""
                        ' Only lines starting with '[' count as section headers; other lines, such
                        ' as column definitions, are skipped.
                        If Regex.IsMatch(l, "^\[(.*)\]") Then
                            ' Example: '[Orders.TXT]' matches .txt case-insensitively and becomes
                            ' 'Orders', while '[Customers]' has no .txt and becomes 'Customers'.
                            If Regex.IsMatch(l, "\.txt", RegexOptions.IgnoreCase) Then
                                'This is a filename
                                re = Regex.Replace(l, "^\[(.*)\.txt\]", "$1", RegexOptions.IgnoreCase)
                            Else
                                re = Regex.Replace(l, "^\[(.*)\]", "$1")
                            End If
                            re = modDatabaseObjects.CheckFixSchemaName(re)
                            cmbTextSchemaEntry.Items.Add(re)
                        End If
                    End While
                End Using
                ' '[All]' is inserted at index 0 and selected only when at least one section was
                ' found. A file with no headers leaves the combo empty and unselected.
                If cmbTextSchemaEntry.Items.Count > 0 Then
                    cmbTextSchemaEntry.Items.Insert(0, "[All]")
                    cmbTextSchemaEntry.SelectedItem = cmbTextSchemaEntry.Items(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The entry list is reloaded only when the properties dialog closes with OK.
    ''' </summary>
    Private Sub cmdSchemaProperties_Click(sender As Object, e As System.EventArgs) Handles cmdSchemaProperties.Click
        Dim oldSelect As String = ""
        Dim f As New Form, s As String
        Dim o As frmSchemaProperties = New frmSchemaProperties
        ' The folder is stored in the shared gSchemaFolder before the dialog opens, so anything
        ' reading it while the dialog is shown sees the current text.
        gSchemaFolder = Me.txtSchemaFolder.Text

        If o.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The current pick is captured before the reload, because the reload clears the items
            ' and selects '[All]'. Example: if 'Orders' was selected and is still listed
            ' afterwards, it is restored; otherwise '[All]' stays selected.
            If Me.cmbTextSchemaEntry.SelectedItem IsNot Nothing Then
                oldSelect = Me.cmbTextSchemaEntry.Text
            End If
            LoadSchemaEntries()
            If Not oldSelect = "" Then
                If Me.cmbTextSchemaEntry.Items.Contains(oldSelect) Then
                    Me.cmbTextSchemaEntry.Text = oldSelect
                End If
            End If
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        o.Dispose()
    End Sub

    Private Sub txtSchemaFolder_TextChanged(sender As Object, e As System.EventArgs) Handles txtSchemaFolder.TextChanged
        LoadSchemaEntries()
    End Sub
    Private Sub cmdBrowseTextfile_Click(sender As Object, e As System.EventArgs) Handles cmdBrowseTextfile.Click
        With FolderBrowserDialog1
            ' Same guard as the MDB browse: GetDirectoryName would throw on illegal path characters.
            If Me.txtSchemaFolder.Text <> "" And Me.txtSchemaFolder.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = System.IO.Path.GetDirectoryName(Me.txtSchemaFolder.Text)
            Else
                ' An empty SelectedPath lets the dialog start at its default location.
                .SelectedPath = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Setting the text raises TextChanged, which reloads the schema entries for the
                ' new folder.
                Me.txtSchemaFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub picSchemaFolder_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSchemaFolder.MouseDown
        Me.txtSchemaFolder.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picQuery_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picQuery.MouseDown
        Me.rtQuery.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picXML_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picXML.MouseDown
        Me.txtXMLfile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picMysqlDatabase_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlDatabase.MouseDown
        Me.txtMysqlDatabase.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picMysqlPassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlPassword.MouseDown
        Me.txtMysqlPassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picMysqlServer_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlServer.MouseDown
        Me.txtMysqlServer.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picMysqlUsername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlUsername.MouseDown
        Me.txtMysqlUsername.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picOLEDBconnectstring_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOLEDBconnectstring.MouseDown
        Me.txtOLEDBconnectstring.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As System.EventArgs) Handles KryptonLinkLabel1.LinkClicked
        ' Process.Start passes the web address to the shell, which opens it in the default
        ' browser.
        System.Diagnostics.Process.Start("http://www.connectionstrings.com/")
    End Sub


    ''' <summary>
    ''' The text selection is saved before Focus and restored after it, so the range the user had
    ''' selected in the combo survives the focus change before the menu opens.
    ''' </summary>
    Private Sub picHandle_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown
        Dim c As KryptonComboBox = Me.cmbHandle
        Dim s As Integer = c.SelectionStart
        Dim l As Integer = c.SelectionLength
        c.Focus()
        c.SelectionStart = s
        c.SelectionLength = l
        modPopupMenus.ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

End Class
