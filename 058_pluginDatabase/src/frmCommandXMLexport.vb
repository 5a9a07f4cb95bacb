' Dialog for setting up an XML export: the user picks an ODBC DSN or a SQL Server connection, an
' output file, a text encoding and a saved output configuration from the IDLIST table of the
' internal database. Load fills the lists, opens the internal database only when a machine DSN
' named XMLEXPORT exists, and restores earlier settings from the shared gData array. Ok writes the
' settings back into gData in the same index layout. The configuration combo is locked after each
' selection and unlocked only by the switch button. Rename, copy and delete work on the shared
' xmlDatabaseID and reload the list, and the XML button opens the external database around a child
' editing dialog.
Imports Microsoft.Win32
Imports System.IO

Friend Class frmCommandXMLexport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cmbDSN with the names of the subkeys under HKLM\Software\ODBC\ODBC.INI, which are the
    ''' machine-wide DSNs; DSNs stored only under the current user are not listed. Each parent key
    ''' is closed as soon as its child has been opened, so only the deepest key is still open at the
    ''' end.
    ''' </summary>
    Private Sub LoadDSN()
        Try
            cmbDSN.Items.Clear()
            Dim local_registrykey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software")
            If local_registrykey IsNot Nothing Then
                Dim software_key As RegistryKey = local_registrykey
                local_registrykey = local_registrykey.OpenSubKey("ODBC")
                software_key.Close()
                If local_registrykey IsNot Nothing Then
                    Dim odbc_key As RegistryKey = local_registrykey
                    local_registrykey = local_registrykey.OpenSubKey("ODBC.INI")
                    odbc_key.Close()
                    If local_registrykey IsNot Nothing Then
                        Dim subkey_names() As String = local_registrykey.GetSubKeyNames()
                        For Each subkey_name As String In subkey_names
                            cmbDSN.Items.Add(subkey_name)
                        Next subkey_name
                    End If
                End If
                ' If ODBC or ODBC.INI was missing, the variable is Nothing here, and the empty
                ' Catch absorbs the exception from Close, so the DSN list simply stays empty.
                Try
                    local_registrykey.Close()
                Catch
                End Try
            End If
        Catch ex As Exception
            ' Any registry failure, such as missing read access, is reported but not rethrown, so
            ' the form still loads with an empty DSN list.
            MessageBox.Show(ex.Message, "LoadDSN", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the internal database opened in Load and clears the shared reference, so later code
    ''' sees it as gone; any error while closing is ignored so the form can always close.
    ''' </summary>
    Private Sub frmCommandXMLexport_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If xmlInternal IsNot Nothing AndAlso xmlInternal.isOpen Then
                xmlInternal.Close()
                xmlInternal = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCommandXMLexport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The entry texts are stored in gData(13) as they stand, so they must stay in step with
        ' whatever reads that setting.
        cmbTextEncoding.Items.Clear()
        cmbTextEncoding.Items.Add("Default")
        cmbTextEncoding.Items.Add("ANSI")
        cmbTextEncoding.Items.Add("ASCII")
        cmbTextEncoding.Items.Add("BigEndianUnicode")
        cmbTextEncoding.Items.Add("BigEndianUnicode NoBOM")
        cmbTextEncoding.Items.Add("Unicode")
        cmbTextEncoding.Items.Add("Unicode NoBOM")
        cmbTextEncoding.Items.Add("UTF32")
        cmbTextEncoding.Items.Add("UTF32 NoBOM")
        cmbTextEncoding.Items.Add("BigEndianUTF32")
        cmbTextEncoding.Items.Add("BigEndianUTF32 NoBOM")
        cmbTextEncoding.Items.Add("UTF7")
        cmbTextEncoding.Items.Add("UTF7 NoBOM")
        cmbTextEncoding.Items.Add("UTF8")
        cmbTextEncoding.Items.Add("UTF8 NoBOM")
        cmbTextEncoding.Items.Add("Codepage 437")
        cmbTextEncoding.Items.Add("Codepage 850")
        cmbTextEncoding.Items.Add("Codepage 852")
        cmbTextEncoding.Items.Add("Codepage 865")
        cmbTextEncoding.Items.Add("Codepage 1250")
        cmbTextEncoding.Items.Add("Codepage 1252")
        cmbTextEncoding.Text = "Default"

        ' The internal database is opened only when the XMLEXPORT DSN exists, and the
        ' configuration list is filled only if that open succeeds; otherwise
        ' cmbOutputConfiguration stays empty and Ok later refuses to save.
        LoadDSN()
        If cmbDSN.Items.Contains("XMLEXPORT") Then
            If modXMLexport.OpenInternal(True) Then LoadIDlist()
        Else
            MessageBox.Show("DSN [XMLEXPORT] not found!", "Missing DSN", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' gData is filled by cmdOk_Click: 0–3 ODBC fields, 4 output file, 5 configuration ID, 6
        ' source page, 7–10 SQL Server fields, 11–12 "1"/"0" flags, 13 encoding. A stored DSN is
        ' restored only if it is still installed.
        If gData(0) <> "" Then
            If cmbDSN.Items.Contains(gData(0)) Then cmbDSN.Text = gData(0)
        End If
        txtODBCusername.Text = gData(1)
        txtODBCpassword.Text = gData(2)
        txtODBCdatabase.Text = gData(3)
        txtXMLOutputFile.Text = gData(4)
        ' A stored configuration ID locks the combo on that entry; with no stored ID the first
        ' entry is selected instead, and its SelectedIndexChanged records the ID and locks the
        ' combo as well.
        If gData(5) <> "" Then
            For Each s As String In cmbOutputConfiguration.Items
                ' The first item in list order whose text starts with the stored ID followed by a
                ' colon is selected. The list is ordered by DatabaseID.
                If s.StartsWith(gData(5) & ":", StringComparison.Ordinal) Then
                    cmbOutputConfiguration.Text = s
                    cmbOutputConfiguration.Enabled = False
                    Exit For
                End If
            Next
        Else
            If cmbOutputConfiguration.Items.Count > 0 Then
                cmbOutputConfiguration.SelectedIndex = 0
            End If
        End If
        ' Any value other than "SQLserver", including an empty one, opens on the ODBC page.
        Select Case gData(6)
            Case "ODBC"
                navDataSource.SelectedPage = pageODBC
            Case "SQLserver"
                navDataSource.SelectedPage = pageSQL
            Case Else
                navDataSource.SelectedPage = pageODBC
        End Select
        txtSQLserver.Text = gData(7)
        txtSQLcatalog.Text = gData(8)
        txtSQLusername.Text = gData(9)
        txtSQLpassword.Text = gData(10)
        ' The flags are stored as "1" or "0" and converted implicitly to Boolean ("1" gives True);
        ' empty values are skipped because an empty string does not convert.
        If gData(11) <> "" Then chkSQLserverUseLogon.Checked = gData(11)
        If gData(12) <> "" Then chkSQLserverPersist.Checked = gData(12)
        If gData(13) <> "" Then cmbTextEncoding.Text = gData(13)

        ' A new, unopened external database object is made on every load; cmdXMLconfig_Click opens
        ' it on demand with the SQL Server XML driver set here.
        xmlExternal = New clsDatabase
        xmlExternal.dbDriver = modDatabaseObjectsPlugins.DatabaseDriver.dbSQLSERVERxml
    End Sub

    ''' <summary>
    ''' Checks the output file and configuration first, then only the fields of the selected data
    ''' source page. Each failed check puts an ErrorProvider mark on its field and leaves without
    ''' saving; a check that passes clears that mark.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        If txtXMLOutputFile.Text = "" Then
            ErrorProvider1.SetError(txtXMLOutputFile, "XML Outputfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLOutputFile, "")
        End If
        If cmbOutputConfiguration.Text = "" Then
            ErrorProvider1.SetError(cmbOutputConfiguration, "Configuration not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbOutputConfiguration, "")
        End If
        If navDataSource.SelectedPage.Text = "ODBC" Then
            If cmbDSN.Text = "" Then
                ErrorProvider1.SetError(cmbDSN, "DSN not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbDSN, "")
            End If
        ElseIf navDataSource.SelectedPage.Text = "SQLserver" Then
            If txtSQLserver.Text = "" Then
                ErrorProvider1.SetError(txtSQLserver, "SQLserver not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtSQLserver, "")
            End If
            If txtSQLcatalog.Text = "" Then
                ErrorProvider1.SetError(txtSQLcatalog, "SQLserver database not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtSQLcatalog, "")
            End If
        End If
        ' ReDim without Preserve creates a fresh 14-element array (indexes 0–13), so every slot is
        ' rewritten below and no old values remain.
        ReDim gData(13)
        gData(0) = cmbDSN.Text
        gData(1) = txtODBCusername.Text
        gData(2) = txtODBCpassword.Text
        gData(3) = txtODBCdatabase.Text
        gData(4) = txtXMLOutputFile.Text
        ' Only the ID in front of the colon is stored; for the entry "3:Orders" gData(5) becomes
        ' "3", which Load matches again with the prefix "3:".
        gData(5) = cmbOutputConfiguration.Text.Split(":")(0)
        ' The page text, "ODBC" or "SQLserver", is what Load maps back to the page.
        gData(6) = navDataSource.SelectedPage.Text
        gData(7) = txtSQLserver.Text
        gData(8) = txtSQLcatalog.Text
        gData(9) = txtSQLusername.Text
        gData(10) = txtSQLpassword.Text
        If chkSQLserverUseLogon.Checked Then gData(11) = "1" Else gData(11) = "0"
        If chkSQLserverPersist.Checked Then gData(12) = "1" Else gData(12) = "0"
        gData(13) = cmbTextEncoding.Text
        'Configuration values have been saved
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Rebuilds the configuration list as "DatabaseID:Description" entries from IDLIST in ID order.
    ''' The shared ID and description are reset first, so no stale selection remains if the query
    ''' fails or returns no rows. Rows with a null DatabaseID are skipped, and with any driver other
    ''' than the two export drivers the list stays empty.
    ''' </summary>
    Friend Sub LoadIDlist()
        Try
            cmbOutputConfiguration.Items.Clear()
            xmlDatabaseID = 0
            xmlDatabaseDESC = ""
            With xmlInternal
                If .isOpen Then
                    ' A failed query shows the database's own error text; a closed database leaves
                    ' the list empty without a message.
                    If .Query("SELECT * FROM IDLIST ORDER BY DatabaseID") Then
                        Select Case .dbDriver
                            Case DatabaseDriver.dbExportODBC
                                If .dbCONexportODBC.Read.HasRows Then
                                    Do While .dbCONexportODBC.Read.Read
                                        If Not IsDBNull(.dbCONexportODBC.Read.Item("DatabaseID")) Then
                                            cmbOutputConfiguration.Items.Add(.dbCONexportODBC.Read.Item("DatabaseID").ToString & ":" & .dbCONexportODBC.Read.Item("Description").ToString)
                                        End If
                                    Loop
                                End If
                            Case DatabaseDriver.dbExportSQLSERVER
                                If .dbCONexportSQLserver.Read.HasRows Then
                                    Do While .dbCONexportSQLserver.Read.Read
                                        If Not IsDBNull(.dbCONexportSQLserver.Read.Item("DatabaseID")) Then
                                            cmbOutputConfiguration.Items.Add(.dbCONexportSQLserver.Read.Item("DatabaseID").ToString & ":" & .dbCONexportSQLserver.Read.Item("Description").ToString)
                                        End If
                                    Loop
                                End If
                        End Select
                    Else
                        MessageBox.Show(.ErrorMessage, "Query Error LoadIDlist", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If 'end of If .isOpen Then
            End With
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "LoadIDlist")
        End Try
    End Sub

    Private Sub picODBCdatabase_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCdatabase.MouseDown
        txtODBCdatabase.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focus on the combo can change its text selection, so the current selection is saved and put
    ''' back before the popup menu opens.
    ''' </summary>
    Private Sub picODBCdsn_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCdsn.MouseDown
        With cmbDSN
            Dim selectionStart As Integer = .SelectionStart
            Dim selectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selectionStart
            .SelectionLength = selectionLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picODBCpassword_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCpassword.MouseDown
        txtODBCpassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picODBCusername_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picODBCusername.MouseDown
        txtODBCusername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLOutputFile_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picXMLOutputFile.MouseDown
        txtXMLOutputFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Only unlocks the combo; picking an entry locks it again through SelectedIndexChanged.
    ''' </summary>
    Private Sub cmdConfigSwitch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConfigSwitch.Click
        If MessageBox.Show("Are you sure you want to switch to another configuration?", "Switch Configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            cmbOutputConfiguration.Enabled = True
            cmbOutputConfiguration.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Relies on descriptions never containing a colon, which GetNewDescription enforces, so
    ''' "3:Orders" gives ID 3 and description "Orders". A part before the colon that is not an
    ''' integer makes Integer.Parse throw. The combo is locked after every change, selected or not.
    ''' </summary>
    Private Sub cmbOutputConfiguration_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOutputConfiguration.SelectedIndexChanged
        If Not cmbOutputConfiguration.SelectedItem Is Nothing Then
            xmlDatabaseID = Integer.Parse(cmbOutputConfiguration.Text.Split(":")(0))
            xmlDatabaseDESC = cmbOutputConfiguration.Text.Split(":")(1)
        End If
        cmbOutputConfiguration.Enabled = False
    End Sub

    ''' <summary>
    ''' Works only on a saved configuration (ID above 0). After the copy the user is asked at once
    ''' for a description, which is written for the current xmlDatabaseID.
    ''' </summary>
    Private Sub cmdConfigCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConfigCopy.Click
        If xmlDatabaseID > 0 Then
            If MessageBox.Show("Are you sure you want to copy the current data to a new configuration?", "Copy Configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Copy2New()
                GetNewDescription()
                cmbOutputConfiguration.Enabled = False
            End If
        End If
    End Sub

    Private Sub cmdCondigRename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCondigRename.Click
        If Not cmbOutputConfiguration.SelectedItem Is Nothing Then GetNewDescription()
    End Sub

    ''' <summary>
    ''' An empty answer, which InputBox also returns on Cancel, changes nothing. A banned character
    ''' makes the method ask again through a recursive call, and Exit Sub stops this call so only
    ''' the innermost answer is saved.
    ''' </summary>
    Private Sub GetNewDescription()
        Dim s As String = InputBox("XML Configuration Description", "Description", xmlDatabaseDESC)
        If s <> "" Then
            ' The colon is banned because entries are split on it, and the single quote because
            ' the description is placed inside a quoted SQL string below.
            Dim sIllegal As String = "!@#$%^&*(){}[]|\;:'"",.<>/?`~"
            For i As Integer = 1 To s.Length
                For ii As Integer = 1 To sIllegal.Length
                    If s.Substring(i - 1, 1) = sIllegal.Substring(ii - 1, 1) Then
                        MessageBox.Show("ERROR: Description may not contain character " & sIllegal.Substring(ii - 1, 1), "ILLEGAL CHARACTER", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GetNewDescription()
                        Exit Sub
                    End If
                Next
            Next
            xmlDatabaseDESC = s
            xmlInternal.Query("UPDATE IDLIST SET Description='" & xmlDatabaseDESC & "' WHERE DatabaseID=" & xmlDatabaseID.ToString)
            ' LoadIDlist resets the shared ID and description, so they are kept here and used to
            ' select the renamed entry again, e.g. ID 3 and "Orders" reselect "3:Orders".
            Dim tempID As Integer = xmlDatabaseID
            Dim tempDESC As String = xmlDatabaseDESC
            LoadIDlist()
            cmbOutputConfiguration.Text = tempID.ToString & ":" & tempDESC
        End If
    End Sub

    ''' <summary>
    ''' Needs both a selected entry and a saved ID above 0. After the delete the list is reloaded
    ''' and its first entry, if any, becomes the current configuration.
    ''' </summary>
    Private Sub cmdConfigDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConfigDelete.Click
        If Not cmbOutputConfiguration.SelectedItem Is Nothing Then
            If xmlDatabaseID > 0 Then
                If MessageBox.Show("Are you sure you want to delete the current configuration (and all related data)?", "Delete Configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    modXMLexport.DeleteDatabaseID()
                    LoadIDlist()
                    If cmbOutputConfiguration.Items.Count > 0 Then cmbOutputConfiguration.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the fields of the selected source page before anything is opened. The external
    ''' database is opened only if it is not open already, the internal configuration is loaded, and
    ''' it is saved only when the child dialog returns OK. The external connection is closed
    ''' afterwards, so each click reconnects.
    ''' </summary>
    Private Sub cmdXMLconfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXMLconfig.Click
        Try
            Select Case navDataSource.SelectedPage.Text
                Case "ODBC"
                    If cmbDSN.Text = "" Then
                        MessageBox.Show("No DSN selected!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Case "SQLserver"
                    If txtSQLserver.Text = "" Then
                        MessageBox.Show("SQLserver not configured!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    ElseIf txtSQLcatalog.Text = "" Then
                        MessageBox.Show("SQLserver database not configured!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
            End Select
            If Not xmlExternal.isOpen Then
                ' OpenExternal takes gData's layout shifted up by one index: the DSN is gData(0)
                ' but server(1), and the SQL Server name is gData(7) but server(8). Slots 0, 5 and
                ' 6 are left empty.
                Dim server(13) As String
                server(1) = cmbDSN.Text
                server(2) = txtODBCusername.Text
                server(3) = txtODBCpassword.Text
                server(4) = txtODBCdatabase.Text
                server(7) = navDataSource.SelectedPage.Text
                server(8) = txtSQLserver.Text
                server(9) = txtSQLcatalog.Text
                server(10) = txtSQLusername.Text
                server(11) = txtSQLpassword.Text
                If chkSQLserverUseLogon.Checked Then server(12) = "1" Else server(12) = "0"
                If chkSQLserverPersist.Checked Then server(13) = "1" Else server(13) = "0"
                If Not OpenExternal(server) Then
                    MessageBox.Show("Error opening external database" & vbCrLf & vbCrLf & _
                                    xmlExternal.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
            LoadInternal()
            'with frmXMLconfiguration which enables to configure XML scripting
            Using frm As New frmXMLconfiguration
                frm.Text = "XML Output Configuration - " & xmlDatabaseID.ToString & ":" & xmlDatabaseDESC
                If frm.ShowDialog = DialogResult.OK Then
                    'save settings in internal database
                    SaveInternal()
                End If
            End Using
            If xmlExternal.isOpen Then xmlExternal.Close()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "Configure XML Output", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub picSQLserver_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLserver.MouseDown
        txtSQLserver.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSQLcatalog_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLcatalog.MouseDown
        txtSQLcatalog.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSQLpassword_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLpassword.MouseDown
        txtSQLpassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSQLusername_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSQLusername.MouseDown
        txtSQLusername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Windows logon replaces the SQL user name and password, so their labels, fields and popup
    ''' icons are disabled while the box is checked.
    ''' </summary>
    Private Sub chkSQLserverUseLogon_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSQLserverUseLogon.CheckedChanged
        picSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
        picSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
        txtSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
        txtSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
        lblSQLusername.Enabled = Not chkSQLserverUseLogon.Checked
        lblSQLpassword.Enabled = Not chkSQLserverUseLogon.Checked
    End Sub

    Private Sub cmdBrowseOutputFile_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseOutputFile.Click
        With SaveFileDialog1
            .Filter = "XML files|*.xml|All files|*.*"
            ' The dialog starts from the current path only if it holds no invalid path characters,
            ' which would make the Path methods throw; "D:\data\export.xml" gives the folder
            ' "D:\data" and the file name "export.xml".
            If txtXMLOutputFile.Text <> "" And txtXMLOutputFile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtXMLOutputFile.Text)
                .FileName = Path.GetFileName(txtXMLOutputFile.Text)
            Else
                .FileName = ""
            End If
            ' The field changes only when the user confirms; Cancel keeps the old path.
            If .ShowDialog = DialogResult.OK Then txtXMLOutputFile.Text = .FileName
        End With
    End Sub
End Class
