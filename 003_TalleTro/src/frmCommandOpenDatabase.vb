' Collects the settings for opening a database connection and leaves them in gData as one
' delimited record. On load it fills the DSN list, either from the local registry or, when
' connected to a remote server other than localhost, from that server. It then fills the handle
' list from gDatabasePresets and restores the previous entries from garrData. Picking or typing a
' handle that matches a preset copies that preset into the pages and locks them, while any other
' handle leaves them editable. cmdOk_Click writes the fields in the same fixed order that the load
' code reads back as garrData(0) to garrData(30), so both sides must change together.
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports ADONET = System.Data
Imports System.Xml

Partial Public Class frmCommandOpenDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cmbDSN with the key names under HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI, so only
    ''' DSNs registered for the whole machine are listed. Each level is opened from the one above
    ''' it, and the parent is closed before moving down. Any exception is swallowed, which can leave
    ''' the combo empty or only partly filled.
    ''' </summary>
    Private Sub LoadDSN()
        Try
            cmbDSN.Items.Clear()
            Dim p As RegistryKey = Registry.LocalMachine.OpenSubKey("Software")
            If Not p Is Nothing Then
                Dim q As RegistryKey = p.OpenSubKey("ODBC")
                p.Close()
                p = q
                If Not p Is Nothing Then
                    q = p.OpenSubKey("ODBC.INI")
                    p.Close()
                    p = q
                    If Not p Is Nothing Then
                        Dim subkeys2() As String = p.GetSubKeyNames
                        For Each subkey2 As String In subkeys2
                            cmbDSN.Items.Add(subkey2)
                        Next
                    End If
                End If
                ' If a level was missing, p is Nothing here and the inner Try swallows the
                ' resulting exception; after a full walk this closes the ODBC.INI key.
                Try
                    p.Close()
                Catch
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Lists the section names from schema.ini in the chosen folder. A missing file leaves the
    ''' combo empty, and read errors are shown in a message box.
    ''' </summary>
    Private Sub LoadSchemaEntries()
        Try
            cmbTextSchemaEntry.Items.Clear()
            If FileExists(Me.txtSchemaFolder.Text & "\schema.ini") = True Then

                Using objReader As New StreamReader(Me.txtSchemaFolder.Text & "\schema.ini")
                    Do While objReader.EndOfStream = False
                        Dim sLine As String = objReader.ReadLine()
                        Dim sSchemaEntry As String = ""
                        ' Only lines that begin with "[" and contain a "]" count as section
                        ' headers, so key=value lines are skipped.
                        If Regex.IsMatch(sLine, "^\[(.*)\]") = True Then
                            ' Example: "[Orders.TXT]" matches case-insensitively and becomes
                            ' "Orders", while "[Data.csv]" takes the other branch and becomes
                            ' "Data.csv".
                            If Regex.IsMatch(sLine, "\.txt", RegexOptions.IgnoreCase) = True Then
                                sSchemaEntry = Regex.Replace(sLine, "^\[(.*)\.txt\]", "$1", RegexOptions.IgnoreCase)
                            Else
                                sSchemaEntry = Regex.Replace(sLine, "^\[(.*)\]", "$1")
                            End If
                            sSchemaEntry = CheckFixSchemaName(sSchemaEntry)
                            cmbTextSchemaEntry.Items.Add(sSchemaEntry)
                        End If
                    Loop
                End Using
                ' "[All]" is added, placed first and selected only when at least one section was
                ' found, so a schema.ini without sections gives an empty list.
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
    ''' Fills the lists, then restores the last entries from garrData. The handle is set before the
    ''' page fields because setting it can lock the pages.
    ''' </summary>
    Private Sub frmCommandOpenDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The Access page is hidden, although the MS-ACCESS case below still selects it.
            Me.pageDatabaseMDB.Visible = False

            Dim objE As Object

            'all dsn name from registry
            If (gRemoteConnected = True) And (frmMain.lRemoteServer <> "localhost") Then
                cmbDSN.Items.Clear()
                ' When RemoteAlive fails, RemoteDie is called and the DSN list stays empty because
                ' it was cleared above.
                If RemoteAlive() Then
                    Dim strReply As String = frmMain.server.Task(frmMain.serverSessionID, "getdsnlist", Nothing)
                    If strReply <> "" Then
                        ' The reply is DSN names joined by MASTER_SEP_7; empty pieces, such as one
                        ' after a trailing separator, are dropped.
                        Dim a = Split(strReply, MASTER_SEP_7, -1, CompareMethod.Text)
                        For Each dsn In a
                            If dsn <> "" Then
                                cmbDSN.Items.Add(dsn)
                            End If
                        Next
                    End If
                Else

                    RemoteDie()
                End If
            Else
                LoadDSN()
            End If

            cmbHandle.Items.Clear()
            ' objE is a late-bound Object, so dbName is resolved at run time for each preset.
            For Each objE In gDatabasePresets
                cmbHandle.Items.Add(objE.dbName)
            Next

            ' Setting cmbHandle.Text raises TextChanged, which runs SelectDatabase. If the name
            ' matches a preset, navDatabase is disabled, the block below is skipped and the
            ' preset's values stay.
            If garrData(0) <> "" Then
                cmbHandle.Text = garrData(0)
            End If

            If navDatabase.Enabled = True Then
                txtDescription.Text = garrData(1)
                ' Empty timeout fields leave the boxes as they were.
                If garrData(2) <> "" Then
                    txtConnectionTimeout.Text = garrData(2)
                End If
                If garrData(3) <> "" Then
                    txtQueryTimeout.Text = garrData(3)
                End If
                ' Index 4 holds the driver tag from cmdOk_Click: the page caption uppercased, or
                ' ORACLE or MSORACLE on the Oracle page. Each Case must equal that text exactly,
                ' or no page gets selected.
                Select Case garrData(4)
                    Case "ODBC"
                        navDatabase.SelectedPage = pageDatabaseODBC
                        cmbDSN.Text = garrData(5)
                        txtODBCusername.Text = garrData(6)
                        txtODBCpassword.Text = garrData(7)
                        txtODBCdatabase.Text = garrData(8)
                    Case "SQLSERVER"
                        navDatabase.SelectedPage = pageDatabaseSQLserver
                        txtSQLserver.Text = garrData(9)
                        txtSQLcatalog.Text = garrData(10)
                        txtSQLusername.Text = garrData(11)
                        txtSQLpassword.Text = garrData(12)
                        If garrData(13) <> "" Then
                            ' Stored flags are "1" or "0", which VB's implicit conversion turns
                            ' into True or False; the <> "" guards avoid converting an empty
                            ' string, which would throw.
                            chkSQLserverUseLogon.Checked = garrData(13)
                        End If
                        If garrData(14) <> "" Then
                            chkSQLserverPersist.Checked = garrData(14)
                        End If
                    Case "ORACLE"
                        navDatabase.SelectedPage = pageDatabaseOracle
                        txtOracleDatasource.Text = garrData(15)
                        txtOracleUsername.Text = garrData(16)
                        txtOraclePassword.Text = garrData(17)
                        ' ORACLE and MSORACLE share the same fields and differ only in this
                        ' checkbox.
                        chkMicrosoftOracleODBC.Checked = False
                    Case "MSORACLE"
                        navDatabase.SelectedPage = pageDatabaseOracle
                        txtOracleDatasource.Text = garrData(15)
                        txtOracleUsername.Text = garrData(16)
                        txtOraclePassword.Text = garrData(17)
                        chkMicrosoftOracleODBC.Checked = True
                    Case "OLEDB"
                        navDatabase.SelectedPage = pageDatabaseOLEDB
                        ' Turns the "}={" markers that cmdOk_Click put in place of line breaks
                        ' back into CR LF.
                        txtOLEDBconnectstring.Text = Replace(garrData(28), "}={", Chr(13) + Chr(10))
                    Case "MYSQL"
                        navDatabase.SelectedPage = pageDatabaseMySQL
                        txtMysqlServer.Text = garrData(24)
                        txtMysqlDatabase.Text = garrData(25)
                        txtMysqlUsername.Text = garrData(26)
                        txtMysqlPassword.Text = garrData(27)
                    Case "MS-ACCESS"
                        navDatabase.SelectedPage = pageDatabaseMDB
                        txtMDB.Text = garrData(18)
                    Case "TEXT"
                        navDatabase.SelectedPage = pageDatabaseText
                        txtSchemaFolder.Text = garrData(22)
                        ' The schema list is reloaded first, so the saved entry is restored only
                        ' if that folder's schema.ini still lists it.
                        LoadSchemaEntries()
                        If garrData(21) <> "" Then
                            If cmbTextSchemaEntry.Items.Contains(garrData(21)) = True Then
                                cmbTextSchemaEntry.Text = garrData(21)
                            End If
                        End If
                    Case "XML"
                        navDatabase.SelectedPage = pageDatabaseXML
                        txtXML.Text = garrData(23)
                        If garrData(30) <> "" Then
                            chkXMLhorizontal.Checked = garrData(30)
                        End If
                End Select
            End If
            ' These three fields are restored outside the navDatabase check, so they apply even
            ' when a preset has locked the pages.
            If garrData(19) <> "" Then txtOther.Text = Replace(garrData(19), MASTER_SEP_6, Chr(13) + Chr(10))
            If garrData(20) <> "" Then chkOracleTrusted.Checked = garrData(20)
            If garrData(29) <> "" Then chkOracleODP.Checked = garrData(29)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' With an empty handle the ErrorProvider marks the combo and the method returns without
    ''' setting DialogResult, so the dialog stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Database Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbHandle, "")
        End If


        ' Builds 31 fields separated by MASTER_SEP_5, with no separator after the last one. Every
        ' page's fields are written whichever page is selected, so each value keeps its index; for
        ' example the DSN is always field 5 and the MySQL server field 24.
        gData = cmbHandle.Text & MASTER_SEP_5
        gData = gData & txtDescription.Text & MASTER_SEP_5
        gData = gData & txtConnectionTimeout.Text & MASTER_SEP_5
        gData = gData & txtQueryTimeout.Text & MASTER_SEP_5
        ' The Oracle page writes MSORACLE or ORACLE depending on the Microsoft checkbox; every
        ' other page writes its caption in upper case.
        If navDatabase.SelectedPage.Text = "Oracle" Then
            If chkMicrosoftOracleODBC.Checked = True Then
                gData = gData & "MSORACLE" & MASTER_SEP_5
            Else
                gData = gData & "ORACLE" & MASTER_SEP_5
            End If
        Else
            gData = gData & navDatabase.SelectedPage.Text.ToUpper & MASTER_SEP_5
        End If
        gData = gData & cmbDSN.Text & MASTER_SEP_5
        gData = gData & txtODBCusername.Text & MASTER_SEP_5
        ' Each password field gets "_$PW$_" appended, and the marker becomes part of the stored
        ' field.
        gData = gData & txtODBCpassword.Text & "_$PW$_" & MASTER_SEP_5
        gData = gData & txtODBCdatabase.Text & MASTER_SEP_5
        gData = gData & txtSQLserver.Text & MASTER_SEP_5
        gData = gData & txtSQLcatalog.Text & MASTER_SEP_5
        gData = gData & txtSQLusername.Text & MASTER_SEP_5
        gData = gData & txtSQLpassword.Text & "_$PW$_" & MASTER_SEP_5
        ' Checkbox states are stored as "1" or "0", which the load code converts back to Boolean.
        If chkSQLserverUseLogon.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        If chkSQLserverPersist.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtOracleDatasource.Text & MASTER_SEP_5
        gData = gData & txtOracleUsername.Text & MASTER_SEP_5
        gData = gData & txtOraclePassword.Text & "_$PW$_" & MASTER_SEP_5
        gData = gData & txtMDB.Text & MASTER_SEP_5
        ' Line breaks in txtOther become MASTER_SEP_6, so this field carries no CR LF inside the
        ' record.
        gData = gData & Replace(txtOther.Text, Chr(13) + Chr(10), MASTER_SEP_6) & MASTER_SEP_5
        If chkOracleTrusted.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        gData = gData & Me.cmbTextSchemaEntry.Text & MASTER_SEP_5
        gData = gData & Me.txtSchemaFolder.Text & MASTER_SEP_5
        gData = gData & Me.txtXML.Text & MASTER_SEP_5

        gData = gData & Me.txtMysqlServer.Text & MASTER_SEP_5
        gData = gData & Me.txtMysqlDatabase.Text & MASTER_SEP_5
        gData = gData & Me.txtMysqlUsername.Text & MASTER_SEP_5
        gData = gData & Me.txtMysqlPassword.Text & "_$PW$_" & MASTER_SEP_5
        ' The OLE DB string uses "}={" in place of line breaks, which the load code reverses.
        gData = gData & Replace(txtOLEDBconnectstring.Text, Chr(13) + Chr(10), "}={") & MASTER_SEP_5

        If chkOracleODP.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        ' The last field is written without a trailing MASTER_SEP_5.
        If chkXMLhorizontal.Checked = True Then
            gData = gData & "1"
        Else
            gData = gData & "0"
        End If


        ' On a form shown with ShowDialog, setting DialogResult closes it, and the caller then
        ' reads gData.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Picking from the list and typing (cmbHandle_TextChanged) both run SelectDatabase, so one
    ''' pick can run it twice.
    ''' </summary>
    Private Sub cmbHandle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHandle.SelectedIndexChanged
        SelectDatabase()
    End Sub

    ''' <summary>
    ''' Looks up the handle as a preset. On a match it copies the preset into the page for its
    ''' driver and disables the pages and options; on no match it re-enables them.
    ''' </summary>
    Private Sub SelectDatabase()
        Try


            ' A Nothing result is treated as "not a preset", which leaves the fields editable.
            Dim objDB As clsDBpreset = GetPresetDatabase(Me.cmbHandle.Text, True)
            If Not objDB Is Nothing Then
                Me.txtDescription.Text = objDB.dbDescription
                Me.txtQueryTimeout.Text = objDB.dbQueryTimeout.ToString
                Me.txtConnectionTimeout.Text = objDB.dbConnectionTimeout.ToString
                Select Case objDB.dbDriver
                    Case DatabaseDriver.dbOdbc
                        navDatabase.SelectedPage = pageDatabaseODBC
                        Me.cmbDSN.Text = objDB.dbDSN
                        Me.txtODBCusername.Text = objDB.dbUID
                        Me.txtODBCpassword.Text = objDB.dbPWD
                        Me.txtODBCdatabase.Text = objDB.dbDB
                    Case DatabaseDriver.dbSQLserver
                        navDatabase.SelectedPage = pageDatabaseSQLserver
                        Me.txtSQLserver.Text = objDB.dbServer
                        Me.txtSQLcatalog.Text = objDB.dbDB
                        Me.txtSQLusername.Text = objDB.dbUID
                        Me.txtSQLpassword.Text = objDB.dbPWD
                        Me.chkSQLserverUseLogon.Checked = objDB.dbUseLogonIdentity
                        Me.chkSQLserverPersist.Checked = objDB.dbPersistSecurityInfo
                    ' Three driver values share the Oracle page and are told apart only by the
                    ' Microsoft ODBC and ODP checkboxes.
                    Case DatabaseDriver.dbOracleOLEDB
                        navDatabase.SelectedPage = pageDatabaseOracle
                        Me.txtOracleDatasource.Text = objDB.dbDB
                        Me.txtOracleUsername.Text = objDB.dbUID
                        Me.txtOraclePassword.Text = objDB.dbPWD
                        Me.chkMicrosoftOracleODBC.Checked = False
                        Me.chkOracleODP.Checked = False
                    Case DatabaseDriver.dbOracle
                        navDatabase.SelectedPage = pageDatabaseOracle
                        Me.txtOracleDatasource.Text = objDB.dbDB
                        Me.txtOracleUsername.Text = objDB.dbUID
                        Me.txtOraclePassword.Text = objDB.dbPWD
                        Me.chkMicrosoftOracleODBC.Checked = False
                        ' For this driver, dbPersistSecurityInfo carries the ODP checkbox state.
                        Me.chkOracleODP.Checked = objDB.dbPersistSecurityInfo
                    Case DatabaseDriver.dbOracleMS
                        navDatabase.SelectedPage = pageDatabaseOracle
                        Me.txtOracleDatasource.Text = objDB.dbDB
                        Me.txtOracleUsername.Text = objDB.dbUID
                        Me.txtOraclePassword.Text = objDB.dbPWD
                        Me.chkMicrosoftOracleODBC.Checked = True
                        Me.chkOracleODP.Checked = False
                        ' Only the Microsoft Oracle variant restores the trusted-connection flag.
                        Me.chkOracleTrusted.Checked = objDB.dbTrustedConnection
                    Case DatabaseDriver.dbMYSQL
                        navDatabase.SelectedPage = pageDatabaseMySQL
                        Me.txtMysqlServer.Text = objDB.dbServer
                        Me.txtMysqlDatabase.Text = objDB.dbDB
                        Me.txtMysqlUsername.Text = objDB.dbUID
                        Me.txtMysqlPassword.Text = objDB.dbPWD
                    Case DatabaseDriver.dbOLEDB
                        navDatabase.SelectedPage = pageDatabaseOLEDB
                        Me.txtOLEDBconnectstring.Text = objDB.dbDB
                    Case DatabaseDriver.dbText
                        navDatabase.SelectedPage = pageDatabaseText
                        ' The text driver keeps the schema folder in dbMDB and the schema entry in
                        ' dbDB.
                        Me.txtSchemaFolder.Text = objDB.dbMDB
                        Me.cmbTextSchemaEntry.Text = objDB.dbDB
                    Case DatabaseDriver.dbXML
                        navDatabase.SelectedPage = pageDatabaseXML
                        Me.txtXML.Text = objDB.dbDB
                        ' The XML horizontal flag is kept in dbUseLogonIdentity.
                        Me.chkXMLhorizontal.Checked = objDB.dbUseLogonIdentity
                End Select
                ' Locks the pages so a preset's settings cannot be edited from this dialog.
                Me.navDatabase.Enabled = False
                panelOptions.Enabled = False
            Else
                ' Unlocking does not clear the fields, so values copied from an earlier matching
                ' preset remain after the text stops matching.
                navDatabase.Enabled = True
                panelOptions.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in SelectDatabase", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' With the logon identity checked, the SQL Server username, password and their icons are
    ''' disabled.
    ''' </summary>
    Private Sub chkSQLserverUseLogon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSQLserverUseLogon.CheckedChanged
        txtSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
        txtSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
        picSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
        picSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
    End Sub

    Private Sub cmbHandle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHandle.TextChanged
        SelectDatabase()

    End Sub

    ''' <summary>
    ''' Opens the form's OpenFileDialog on the current .mdb path and writes the chosen file back to
    ''' txtMDB.
    ''' </summary>
    Private Sub cmdBrowseMDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseMDB.Click
        Dim objDLG As OpenFileDialog = Me.OpenFileDialog

        ' The invalid-character check keeps Path.GetDirectoryName and Path.GetFileName from
        ' throwing on a malformed path.
        If Me.txtMDB.Text <> "" And Me.txtMDB.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
            objDLG.InitialDirectory = IO.Path.GetDirectoryName(Me.txtMDB.Text)
            objDLG.FileName = IO.Path.GetFileName(Me.txtMDB.Text)
        Else
            objDLG.FileName = ""
        End If
        objDLG.Filter = "MS-Access files (*.mdb)|*.mdb|All files (*.*)|*.*"
        If objDLG.ShowDialog() = DialogResult.OK Then
            Me.txtMDB.Text = objDLG.FileName
        End If

        ' objDLG only refers to the form's dialog, so clearing it leaves the dialog itself with
        ' the form.
        objDLG = Nothing
    End Sub

    ''' <summary>
    ''' The combo's selection is saved before Focus and put back afterwards, so focusing does not
    ''' change what the user had selected.
    ''' </summary>
    Private Sub picODBCdsn_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCdsn.MouseDown

        With cmbDSN
            Dim selStart As Integer = .SelectionStart
            Dim selLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLen
        End With

        ' The menu from ContextPopupMenu opens on the clicked icon at e.Location, which is
        ' relative to that icon.
        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Does the same selection-preserving focus for the handle combo before the menu opens.
    ''' </summary>
    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown

        With cmbHandle
            Dim selStart As Integer = .SelectionStart
            Dim selLen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLen
        End With

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The text-box icons only move focus to their field before opening the same menu.
    ''' </summary>
    Private Sub picODBCusername_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCusername.MouseDown
        txtODBCusername.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picODBCpassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCpassword.MouseDown
        txtODBCpassword.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picODBCdatabase_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCdatabase.MouseDown
        txtODBCdatabase.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picSQLserver_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLserver.MouseDown
        txtSQLserver.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picSQLusername_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLusername.MouseDown
        txtSQLusername.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picSQLpassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLpassword.MouseDown
        txtSQLpassword.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The SQL database icon focuses the catalog box, txtSQLcatalog.
    ''' </summary>
    Private Sub picSQLdatabase_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLdatabase.MouseDown
        txtSQLcatalog.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picOracleDatasource_MouseDown(sender As Object, e As MouseEventArgs) Handles picOracleDatasource.MouseDown
        txtOracleDatasource.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picOracleUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picOracleUsername.MouseDown
        txtOracleUsername.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picOraclePassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picOraclePassword.MouseDown
        txtOraclePassword.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    Private Sub picMDB_MouseDown(sender As Object, e As MouseEventArgs) Handles picMDB.MouseDown
        txtMDB.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focuses the connection timeout box, then opens the menu at the click point.
    ''' </summary>
    Private Sub picConnectionTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picConnectionTimeout.MouseDown
        txtConnectionTimeout.Focus()

        Dim popup = ContextPopupMenu(Me)
        popup.Show(sender, e.Location)
    End Sub
End Class
