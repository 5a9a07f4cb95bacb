' Backs a dialog that edits one database preset held in lDatabase: the Load handler copies the
' preset into the driver page matching its driver, and SaveSettings builds a fresh clsDBpreset
' from whichever page is selected. When a remote server other than localhost is connected, DSN and
' schema lists come from server.Task calls; otherwise they come from the local machine. OK, Test
' and the tracking re-create button all validate the timeouts first and then call SaveSettings, so
' lDatabase always reflects the form before it is used. The text driver page keeps its schema
' entry list in step with the schema folder through LoadSchemaEntries.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Imports System.Text.RegularExpressions
Imports System.IO

Partial Public Class frmDatabaseProperties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the schema entry combo either from the remote "getschemaentries" reply or from the
    ''' section headers of schema.ini in the chosen folder. It always clears the list first, so
    ''' repeated calls never duplicate entries.
    ''' </summary>
    Private Sub LoadSchemaEntries()

        Try
            Me.cmbTextSchemaEntry.Items.Clear()

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim strReply As String = frmMain.server.Task(frmMain.serverSessionID, "getschemaentries", {Me.txtSchemaFolder.Text})
                    If strReply <> "" Then
                        ' The reply is one string joined with MASTER_SEP_7, and empty pieces, such
                        ' as one after a trailing separator, are skipped.
                        Dim aEntries As String() = Split(strReply, MASTER_SEP_7, -1, CompareMethod.Text)
                        For Each strEntry As String In aEntries
                            If strEntry <> "" Then Me.cmbTextSchemaEntry.Items.Add(strEntry)
                        Next
                    End If
                Else
                    RemoteDie()
                End If
            Else
                ' The folder is taken as typed, so an empty box looks for "\schema.ini" and a
                ' folder ending in a backslash gives a doubled one.
                Dim sFile As String = Me.txtSchemaFolder.Text & "\schema.ini"

                If FileExists(sFile) Then
                    Using sr As StreamReader = New StreamReader(sFile)
                        While sr.EndOfStream = False
                            Dim sLine As String = sr.ReadLine()

                            ' Only lines that start with a bracketed header count, and every other
                            ' line of schema.ini is ignored.
                            If Regex.IsMatch(sLine, "^\[(.*)\]") Then
                                ' A ".txt" header is shown without brackets or extension:
                                ' "[Orders.TXT]" becomes "Orders", while "[Orders.csv]" becomes
                                ' "Orders.csv". If ".txt" is not directly before the closing
                                ' bracket, as in "[a.txt.bak]", the replace finds no match and the
                                ' line is added unchanged, brackets included.
                                If Regex.IsMatch(sLine, "\.txt", RegexOptions.IgnoreCase) Then
                                    Me.cmbTextSchemaEntry.Items.Add(Regex.Replace(sLine, "^\[(.*)\.txt\]", "$1", RegexOptions.IgnoreCase))
                                Else
                                    Me.cmbTextSchemaEntry.Items.Add(Regex.Replace(sLine, "^\[(.*)\]", "$1"))
                                End If
                            End If
                        End While
                    End Using
                End If
            End If

            ' "[All]" is added only when at least one entry was found, and it is selected so that
            ' a fresh list always starts on it.
            If Me.cmbTextSchemaEntry.Items.Count > 0 Then
                Me.cmbTextSchemaEntry.Items.Insert(0, "[All]")
                Me.cmbTextSchemaEntry.SelectedItem = Me.cmbTextSchemaEntry.Items(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Copies lDatabase into the controls: it picks the page for dbDriver, fills that page's
    ''' fields, and hides or removes pages that the reserved handles cannot use.
    ''' </summary>
    Private Sub frmDatabaseProperties_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            Me.pageDatabaseMDB.Visible = False

            ' For a remote server the DSN list has to come from that server, because the local
            ' machine's ODBC DSNs would be wrong there.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                Me.lblSchemaFolder.Text = "Schema folder (on " & frmMain.lRemoteServer & ") :"

                Me.cmbDSN.Items.Clear()

                If RemoteAlive() Then
                    Dim strReply As String = frmMain.server.Task(frmMain.serverSessionID, "getdsnlist", Nothing)
                    If strReply <> "" Then
                        Dim aItems As String() = Split(strReply, MASTER_SEP_7, -1, CompareMethod.Text)
                        For Each strDSN As String In aItems
                            If strDSN <> "" Then Me.cmbDSN.Items.Add(strDSN)
                        Next
                    End If
                Else
                    RemoteDie()
                End If
            Else
                Me.lblSchemaFolder.Text = "Schema folder :"

                LoadDSN()
            End If

            Me.Text = "Preset Database Properties on " & frmMain.lRemoteServer

            ' The four reserved handles are never shared and their handle and description are
            ' locked, so SaveSettings writes back the same name it loaded.
            If lDatabase.dbName = "INTERNAL" Or lDatabase.dbName = "PAIRING" Or lDatabase.dbName = "LOGGING" Or lDatabase.dbName = "WEB" Then
                Me.chkShared.Checked = False
                Me.txtHandle.Enabled = False
                Me.txtDescription.Enabled = False

                Me.pageDatabaseText.Visible = False

                Select Case lDatabase.dbName
                    ' WEB, PAIRING and LOGGING are left with the not-configured, ODBC and SQL
                    ' Server pages. INTERNAL also keeps the MDB page in the collection, although
                    ' it is hidden above.
                    Case "WEB", "PAIRING", "LOGGING"
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseOracle)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseOLEDB)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseMYSQL)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseMDB)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseText)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseXML)
                    Case "INTERNAL"
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseOracle)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseOLEDB)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseMYSQL)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseText)
                        Me.navDatabase.Pages.Remove(Me.pageDatabaseXML)
                End Select
            Else
                Me.chkShared.Checked = lDatabase.isShared
            End If

            ' With no active account the button is shown. Otherwise only a user named ADMIN (any
            ' case) on localhost sees it.
            If lDatabase.dbName = "WEB" Then
                Dim bEnableTracking As Boolean = True

                If gActiveAccount IsNot Nothing Then
                    bEnableTracking = (gActiveAccount.Username.ToUpper() = "ADMIN") And (frmMain.lRemoteServer = "localhost")
                End If

                Me.cmdRecreateTracking.Visible = bEnableTracking
            Else
                Me.cmdRecreateTracking.Visible = False
            End If

            Me.txtHandle.Text = lDatabase.dbName
            Me.txtDescription.Text = lDatabase.dbDescription

            Me.txtQueryTimeout.Text = lDatabase.dbQueryTimeout.ToString
            Me.txtConnectionTimeout.Text = lDatabase.dbConnectionTimeout.ToString

            ' Each case selects a page whose caption SaveSettings later matches, so the loaded
            ' driver survives a save unchanged unless the user switches pages.
            Select Case lDatabase.dbDriver
                Case DatabaseDriver.dbNotConfigured
                    Me.navDatabase.SelectedPage = Me.pageNotConfigured
                Case DatabaseDriver.dbOdbc
                    Me.navDatabase.SelectedPage = Me.pageDatabaseODBC
                    Me.cmbDSN.Text = lDatabase.dbDSN
                    Me.txtODBCusername.Text = lDatabase.dbUID
                    Me.txtODBCpassword.Text = lDatabase.dbPWD
                    ' PasswordChar Chr(0) together with UseSystemPasswordChar False shows the
                    ' stored password as plain text.
                    If gConfiguration.ShowPasswords Then
                        Me.txtODBCpassword.UseSystemPasswordChar = False
                        Me.txtODBCpassword.PasswordChar = Chr(0)
                    End If

                    Me.txtODBCdatabase.Text = lDatabase.dbDB
                Case DatabaseDriver.dbSQLserver
                    Me.navDatabase.SelectedPage = Me.pageDatabaseSQLserver
                    Me.txtSQLserver.Text = lDatabase.dbServer
                    Me.txtSQLcatalog.Text = lDatabase.dbDB
                    Me.txtSQLusername.Text = lDatabase.dbUID
                    Me.txtSQLpassword.Text = lDatabase.dbPWD
                    If gConfiguration.ShowPasswords Then
                        Me.txtSQLpassword.UseSystemPasswordChar = False
                        Me.txtSQLpassword.PasswordChar = Chr(0)
                    End If

                    Me.chkSQLserverUseLogon.Checked = lDatabase.dbUseLogonIdentity
                    Me.chkSQLserverPersist.Checked = lDatabase.dbPersistSecurityInfo
                Case DatabaseDriver.dbOracleOLEDB
                    Me.navDatabase.SelectedPage = Me.pageDatabaseOracle
                    Me.txtOracleDatasource.Text = lDatabase.dbDB
                    Me.txtOracleUsername.Text = lDatabase.dbUID

                    Me.txtOraclePassword.Text = lDatabase.dbPWD
                    If gConfiguration.ShowPasswords Then
                        Me.txtOraclePassword.UseSystemPasswordChar = False
                        Me.txtOraclePassword.PasswordChar = Chr(0)
                    End If

                    Me.chkMicrosoftOracleODBC.Checked = False
                    Me.chkOracleODP.Checked = False

                    Me.chkOracleTrusted.Checked = lDatabase.dbTrustedConnection
                ' For dbOracle the ODP box is driven by dbPersistSecurityInfo, the same field
                ' SaveSettings fills from chkOracleODP, so dbOracle loads with ODP ticked and
                ' saves back as dbOracle.
                Case DatabaseDriver.dbOracle
                    Me.navDatabase.SelectedPage = Me.pageDatabaseOracle
                    Me.txtOracleDatasource.Text = lDatabase.dbDB
                    Me.txtOracleUsername.Text = lDatabase.dbUID

                    Me.txtOraclePassword.Text = lDatabase.dbPWD
                    If gConfiguration.ShowPasswords Then
                        Me.txtOraclePassword.UseSystemPasswordChar = False
                        Me.txtOraclePassword.PasswordChar = Chr(0)
                    End If

                    Me.chkMicrosoftOracleODBC.Checked = False
                    Me.chkOracleODP.Checked = lDatabase.dbPersistSecurityInfo

                    Me.chkOracleTrusted.Checked = lDatabase.dbTrustedConnection
                Case DatabaseDriver.dbOracleMS
                    Me.navDatabase.SelectedPage = Me.pageDatabaseOracle
                    Me.txtOracleDatasource.Text = lDatabase.dbDB
                    Me.txtOracleUsername.Text = lDatabase.dbUID

                    Me.txtOraclePassword.Text = lDatabase.dbPWD
                    If gConfiguration.ShowPasswords Then
                        Me.txtOraclePassword.UseSystemPasswordChar = False
                        Me.txtOraclePassword.PasswordChar = Chr(0)
                    End If

                    Me.chkMicrosoftOracleODBC.Checked = True
                    Me.chkOracleODP.Checked = False

                    Me.chkOracleTrusted.Checked = lDatabase.dbTrustedConnection
                Case DatabaseDriver.dbOLEDB
                    Me.navDatabase.SelectedPage = Me.pageDatabaseOLEDB
                    ' Multi-line OLEDB strings are stored on one line with "}={" in place of each
                    ' line break. This turns "A=1}={B=2" back into two lines.
                    Me.txtOLEDBconnectstring.Text = Replace(lDatabase.dbDB, "}={", vbCrLf)
                Case DatabaseDriver.dbMYSQL
                    Me.navDatabase.SelectedPage = Me.pageDatabaseMYSQL
                    Me.txtMysqlServer.Text = lDatabase.dbServer
                    Me.txtMysqlDatabase.Text = lDatabase.dbDB
                    Me.txtMysqlUsername.Text = lDatabase.dbUID

                    Me.txtMysqlPassword.Text = lDatabase.dbPWD
                    If gConfiguration.ShowPasswords Then
                        Me.txtMysqlPassword.UseSystemPasswordChar = False
                        Me.txtMysqlPassword.PasswordChar = Chr(0)
                    End If

                Case DatabaseDriver.dbText
                    Me.navDatabase.SelectedPage = Me.pageDatabaseText
                    ' Setting the folder already fires txtSchemaFolder_TextChanged, so the list is
                    ' built twice; because it clears first, the result is the same.
                    Me.txtSchemaFolder.Text = lDatabase.dbMDB
                    LoadSchemaEntries()

                    ' The stored entry is restored only if it still exists in schema.ini.
                    ' Otherwise "[All]" stays selected, or the box stays empty if there are no
                    ' entries.
                    If Me.cmbTextSchemaEntry.Items.Contains(lDatabase.dbDB) Then
                        Me.cmbTextSchemaEntry.Text = lDatabase.dbDB
                    End If
                Case DatabaseDriver.dbXML
                    Me.navDatabase.SelectedPage = Me.pageDatabaseXML
                    Me.txtXMLfile.Text = lDatabase.dbDB

                    ' For XML the horizontal option is kept in dbUseLogonIdentity.
                    Me.chkXMLhorizontal.Checked = lDatabase.dbUseLogonIdentity
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' SaveSettings throws if either timeout box does not parse as an Integer, so each caller
    ''' checks both boxes here first.
    ''' </summary>
    Private Function TimeoutsValid() As Boolean
        Dim iTimeout As Integer
        ' Both boxes are parsed into the same variable only to test them, and either failure stops
        ' the caller.
        If Not Integer.TryParse(Me.txtConnectionTimeout.Text, iTimeout) OrElse Not Integer.TryParse(Me.txtQueryTimeout.Text, iTimeout) Then
            MessageBox.Show("The timeouts must be whole numbers.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        ' SaveSettings is called with validation, so for WEB it also tests the tracking connection
        ' before the dialog closes.
        If Not TimeoutsValid() Then Exit Sub

        SaveSettings(True)

        ' We re-connecting here, to avoid that another user sees us idle / paused!
        Dim bTracking As Boolean = gConfiguration.Tracking

        ' Unticking and then restoring the main form's tracking box makes its CheckedChanged
        ' handling run again with the new settings. When tracking was off, both writes are False.
        frmMain.chkTracking.Checked = False
        frmMain.chkTracking.Checked = bTracking

        ' The flag read before the toggle is written back, so whatever the checkbox handlers did
        ' to it, the saved setting stays as it was.
        gConfiguration.Tracking = bTracking

        Me.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Replaces lDatabase with a new clsDBpreset built only from the selected page. Fields that
    ''' belong to other pages keep the new object's defaults, so switching pages drops the old
    ''' driver's values.
    ''' </summary>
    Private Sub SaveSettings(Optional ByVal bValidate As Boolean = False)

        lDatabase = New clsDBpreset

        lDatabase.isShared = Me.chkShared.Checked
        lDatabase.dbName = Me.txtHandle.Text
        lDatabase.dbDescription = Me.txtDescription.Text

        lDatabase.dbConnectionTimeout = Integer.Parse(Me.txtConnectionTimeout.Text)
        lDatabase.dbQueryTimeout = Integer.Parse(Me.txtQueryTimeout.Text)

        ' The driver is chosen by the selected page's caption in upper case, so a caption that
        ' matches no case leaves dbDriver unset here.
        Select Case Me.navDatabase.SelectedPage.Text.ToUpper
            Case "[NOT CONFIGURED]"
                lDatabase.dbDriver = DatabaseDriver.dbNotConfigured
            Case "ODBC"
                lDatabase.dbDriver = DatabaseDriver.dbOdbc
                lDatabase.dbDSN = Me.cmbDSN.Text
                lDatabase.dbUID = Me.txtODBCusername.Text
                lDatabase.dbPWD = Me.txtODBCpassword.Text
                lDatabase.dbDB = Me.txtODBCdatabase.Text
            Case "SQLSERVER"
                lDatabase.dbDriver = DatabaseDriver.dbSQLserver
                lDatabase.dbServer = Me.txtSQLserver.Text
                lDatabase.dbDB = Me.txtSQLcatalog.Text
                lDatabase.dbUID = Me.txtSQLusername.Text
                lDatabase.dbPWD = Me.txtSQLpassword.Text
                lDatabase.dbUseLogonIdentity = Me.chkSQLserverUseLogon.Checked
                lDatabase.dbPersistSecurityInfo = Me.chkSQLserverPersist.Checked
            Case "ORACLE"
                ' Oracle starts as dbOracleOLEDB and the two checkboxes may override it: MS alone
                ' gives dbOracleMS, ODP gives dbOracle, and both ticked gives dbOracle.
                lDatabase.dbDriver = DatabaseDriver.dbOracleOLEDB
                lDatabase.dbDB = Me.txtOracleDatasource.Text
                lDatabase.dbUID = Me.txtOracleUsername.Text
                lDatabase.dbPWD = Me.txtOraclePassword.Text
                lDatabase.dbTrustedConnection = Me.chkOracleTrusted.Checked
                lDatabase.dbPersistSecurityInfo = Me.chkOracleODP.Checked

                If Me.chkMicrosoftOracleODBC.Checked Then lDatabase.dbDriver = DatabaseDriver.dbOracleMS
                ' ODP is applied last, so it wins when both Oracle checkboxes are ticked. With
                ' neither ticked, the driver stays dbOracleOLEDB.
                If Me.chkOracleODP.Checked Then lDatabase.dbDriver = DatabaseDriver.dbOracle
            Case "MYSQL"
                lDatabase.dbDriver = DatabaseDriver.dbMYSQL
                lDatabase.dbServer = Me.txtMysqlServer.Text
                lDatabase.dbDB = Me.txtMysqlDatabase.Text
                lDatabase.dbUID = Me.txtMysqlUsername.Text
                lDatabase.dbPWD = Me.txtMysqlPassword.Text
            Case "OLEDB"
                lDatabase.dbDriver = DatabaseDriver.dbOLEDB
                ' This is the reverse of the Load encoding: each line break becomes "}={", so
                ' "A=1" and "B=2" on two lines become "A=1}={B=2".
                lDatabase.dbDB = Replace(Me.txtOLEDBconnectstring.Text, vbCrLf, "}={")
            Case "TEXT"
                lDatabase.dbDriver = DatabaseDriver.dbText
                lDatabase.dbDB = Me.cmbTextSchemaEntry.Text
                lDatabase.dbMDB = Me.txtSchemaFolder.Text
            Case "XML"
                lDatabase.dbDriver = DatabaseDriver.dbXML
                lDatabase.dbDB = Me.txtXMLfile.Text
                lDatabase.dbUseLogonIdentity = Me.chkXMLhorizontal.Checked
        End Select

        ' Validation does something only for the WEB handle, and only when gInfo.DBO is set. Other
        ' handles save without any check.
        If bValidate = True Then
            Select Case lDatabase.dbName
                Case "WEB"
                    If gInfo.DBO Then
                        MainCursorBusy()

                        frmMessage.lbMessage.Text = "Please wait....."
                        frmMessage.Show()
                        frmMessage.Refresh()

                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                ' The remote test sends the stored WEB preset from
                                ' gDatabasePresets, not the lDatabase just built, and any reply
                                ' other than "OK" is shown as the error text.
                                Dim strReply As String = frmMain.server.Task(frmMain.serverSessionID, "testtrackingdatabase", {GetWEBinfo(DirectCast(gDatabasePresets.Item("WEB"), clsDBpreset))})
                                If strReply <> "OK" Then
                                    MessageBox.Show(strReply, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                            Else
                                RemoteDie()
                            End If
                        Else
                            ' Locally, the test opens WEB with the new settings and closes the
                            ' handle again only when the open reports success.
                            Dim bDone As Boolean = OpenWEBDatabase(lDatabase, True, False)
                            If bDone Then dbCloseHandle("WEB")
                        End If

                        ' The wait message and busy cursor are cleared on every path through the
                        ' licensed branch, including a dead remote.
                        MessageHide(True)

                        MainCursorDefault()
                    Else
                        MessageBox.Show("You need to have the Database-option license to use Tracking!", "No License", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Using the logon identity makes the user name and password irrelevant, so they are disabled.
    ''' The values stay in the boxes and are still saved.
    ''' </summary>
    Private Sub chkSQLserverUseLogon_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSQLserverUseLogon.CheckedChanged
        Me.txtSQLusername.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.lblSQLusername.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.txtSQLpassword.Enabled = Not Me.chkSQLserverUseLogon.Checked
        Me.lblSQLpassword.Enabled = Not Me.chkSQLserverUseLogon.Checked
    End Sub

    Private Sub cmdBrowseMDB_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseMDB.Click
        With Me.OpenFileDialog
            ' The path is split only when it is non-empty and free of invalid path characters,
            ' because the Path methods throw on invalid characters.
            If Me.txtMDB.Text <> "" And Me.txtMDB.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(Me.txtMDB.Text)
                .FileName = Path.GetFileName(Me.txtMDB.Text)
            Else
                .FileName = ""
            End If
            ' The dialog is shared with the XML browse, so the filter is set again on each use.
            .Filter = "MS-Access files (*.mdb)|*.mdb|All files (*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtMDB.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves the form into lDatabase without validation and hands it to frmDatabaseTest. The status
    ''' text is cleared once that dialog closes.
    ''' </summary>
    Private Sub cmdTest_Click(sender As System.Object, e As System.EventArgs) Handles cmdTest.Click

        If Not TimeoutsValid() Then Exit Sub

        MainCursorBusy()

        Me.sbInfo.Text = "Testing connection, please wait..."
        Me.StatusStrip1.Refresh()

        SaveSettings()

        Using frm As frmDatabaseTest = New frmDatabaseTest
            frm.NoExtraTests = False
            frm.InitTest(lDatabase)
            frm.ShowDialog()
            ' lTest is cleared while the test form is still inside its Using block.
            lTest = Nothing
        End Using

        MainCursorDefault()

        Me.sbInfo.Text = ""

    End Sub

    ''' <summary>
    ''' A trusted Oracle connection disables the user name and password fields, just as the SQL
    ''' Server logon option does.
    ''' </summary>
    Private Sub chkOracleTrusted_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOracleTrusted.CheckedChanged
        Me.txtOracleUsername.Enabled = Not Me.chkOracleTrusted.Checked
        Me.lblOracleUsername.Enabled = Not Me.chkOracleTrusted.Checked
        Me.txtOraclePassword.Enabled = Not Me.chkOracleTrusted.Checked
        Me.lblOraclePassword.Enabled = Not Me.chkOracleTrusted.Checked
    End Sub

    Private Sub cmdBrowseTextfile_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseTextfile.Click
        With Me.FolderBrowserDialog
            If Me.txtSchemaFolder.Text <> "" And Me.txtSchemaFolder.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                ' GetDirectoryName of the folder text seeds the dialog with its parent, so
                ' "C:\data\schemas" opens at "C:\data".
                .SelectedPath = Path.GetDirectoryName(Me.txtSchemaFolder.Text)
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtSchemaFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' After the schema editor closes with OK, the entry list is rebuilt from the edited
    ''' schema.ini. The previous selection is put back only if it still exists.
    ''' </summary>
    Private Sub cmdSchemaProperties_Click(sender As System.Object, e As System.EventArgs) Handles cmdSchemaProperties.Click
        Using frm As frmSchemaProperties = New frmSchemaProperties
            frm.lSchemaFolder = Me.txtSchemaFolder.Text
            If frm.ShowDialog() = DialogResult.OK Then
                Dim lSelectedEntry As String = ""

                ' A typed text that is not a list item is ignored, because only SelectedItem is
                ' checked.
                If Not Me.cmbTextSchemaEntry.SelectedItem Is Nothing Then
                    lSelectedEntry = Me.cmbTextSchemaEntry.Text
                End If

                ' The rebuild resets the selection to "[All]", which is why the previous entry was
                ' captured first.
                LoadSchemaEntries()

                If lSelectedEntry <> "" Then
                    If Me.cmbTextSchemaEntry.Items.Contains(lSelectedEntry) Then
                        Me.cmbTextSchemaEntry.Text = lSelectedEntry
                    End If
                End If
            End If
        End Using
    End Sub

    Private Sub txtSchemaFolder_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSchemaFolder.TextChanged
        ' Runs on every change to the folder text, so typing a path rebuilds the list, or makes a
        ' remote call, on each keystroke.
        LoadSchemaEntries()
    End Sub

    ''' <summary>
    ''' Drops the tracking tables and reopens WEB with the settings currently on the form, either on
    ''' the remote server or locally.
    ''' </summary>
    Private Sub cmdRecreateTracking_Click(sender As System.Object, e As System.EventArgs) Handles cmdRecreateTracking.Click
        If MessageBox.Show("Are you sure you want to re-create the WEB tables?" & vbCrLf & vbCrLf & "The tables will be dropped first and all tracking configuration will be lost!", "Re-create WEB Tables", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Temporarily set the new connection properties
            If Not TimeoutsValid() Then Exit Sub
            ' SaveSettings runs without validation, so lDatabase holds the form's settings even
            ' though they are not yet confirmed with OK.
            SaveSettings()

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    ' As in the validation test, the remote request sends the stored WEB preset
                    ' from gDatabasePresets rather than lDatabase.
                    Dim strReply As String = frmMain.server.Task(frmMain.serverSessionID, "recreatetrackingtables", {GetWEBinfo(DirectCast(gDatabasePresets.Item("WEB"), clsDBpreset))})
                    If strReply = "OK" Then
                        MessageBox.Show("WEB tables have been dropped and re-created!", "WEB", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(strReply, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    RemoteDie()
                End If
            Else
                If OpenWEBDatabase(lDatabase, True, False) Then
                    ' The drops run through the handle that OpenWEBDatabase registered under "WEB"
                    ' in gDatabase. Their results are not checked, so a table that is already
                    ' missing does not stop the sequence.
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_CONFIG")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_GROUPS")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_FLOWS")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_STEPS")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_LOG")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_USERS")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_TICKETS")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_JOBS")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_JOB_FILES")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_TRACKING_REPORT")
                    DirectCast(gDatabase.Item("WEB"), clsDatabase).Query("DROP TABLE WEB_TRACKING_CONFIG")

                    ' Tracking is unticked before the handle is closed, so tracking stays off
                    ' after a re-create until the user turns it on again.
                    frmMain.chkTracking.Checked = False
                    dbCloseHandle("WEB")

                    ' Success is reported only if this second open succeeds. Otherwise the WEB
                    ' handle's ErrorMessage is shown.
                    If OpenWEBDatabase(lDatabase, True, False) Then
                        MessageBox.Show("WEB tables have been dropped and re-created!", "WEB", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(DirectCast(gDatabase.Item("WEB"), clsDatabase).ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            End If
        End If
    End Sub

    Private Sub cmdBrowseXML_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseXML.Click
        ' The shared dialog keeps the folder and file name from its last use, since only the
        ' filter and Multiselect are reset here.
        With Me.OpenFileDialog
            .Filter = "XML Files|*.xml|All Files|*.*"
            .Multiselect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtXMLfile.Text = .FileName
            End If
        End With
    End Sub


End Class
