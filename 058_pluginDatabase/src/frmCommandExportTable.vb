' Fills this export-table command form from a saved command's settings held in the shared gData
' string array. On load, each user-defined variable in gVariables and gVariablesShared is listed
' as "<name>" in the table and index variable lists. SQL highlighting is loaded if the lexer file
' exists, and LoadDSN fills both DSN lists from the registry. Fixed gData slots are then copied
' onto the source connection, the export options and the SQL-output connection.
Imports Microsoft.Win32

Partial Class frmCommandExportTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks HKLM\Software\ODBC\ODBC.INI, closing each parent key once its child is open, and adds
    ''' every subkey name to both cmbDSN and cmbDSN2. Any exception is swallowed, which can leave
    ''' the lists empty or partly filled.
    ''' </summary>
    Private Sub LoadDSN()
        Try
            Me.cmbDSN.Items.Clear()
            Me.cmbDSN2.Items.Clear()
            Dim HKLM As RegistryKey = Registry.LocalMachine.OpenSubKey("Software")
            If Not HKLM Is Nothing Then
                Dim keyParent As RegistryKey = HKLM
                HKLM = HKLM.OpenSubKey("ODBC")
                keyParent.Close()
                If Not HKLM Is Nothing Then
                    keyParent = HKLM
                    HKLM = HKLM.OpenSubKey("ODBC.INI")
                    keyParent.Close()
                    If Not HKLM Is Nothing Then
                        Dim names() As String = HKLM.GetSubKeyNames()
                        For Each dsnName As String In names
                            Me.cmbDSN.Items.Add(dsnName)
                            Me.cmbDSN2.Items.Add(dsnName)
                        Next
                    End If
                End If
                ' HKLM is Nothing here if ODBC or ODBC.INI was missing, so this inner Try absorbs
                ' that failure.
                Try
                    HKLM.Close()
                Catch

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCommandExportTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Because And evaluates both sides, the warning shows only when both variable collections
        ' are Nothing.
        If gVariables Is Nothing And gVariablesShared Is Nothing Then
            MessageBox.Show("There are no variables defined!" & vbCrLf & vbCrLf & "Please define at least one user-defined variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If

        Me.cmbVarTable.Items.Clear()
        Me.cmbVarIndex.Items.Clear()

        Dim varTemp As clsVariable

        If Not gVariables Is Nothing Then
            For Each varTemp In gVariables
                Me.cmbVarTable.Items.Add("<" & varTemp.varName & ">")
                Me.cmbVarIndex.Items.Add("<" & varTemp.varName & ">")
            Next
        End If

        If Not gVariablesShared Is Nothing Then
            For Each varTemp In gVariablesShared
                Me.cmbVarTable.Items.Add("<" & varTemp.varName & ">")
                Me.cmbVarIndex.Items.Add("<" & varTemp.varName & ">")
            Next
        End If

        ' The second argument selects lexer index 0 from the XML file.
        If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then rtQuery.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", 0)


        LoadDSN()

        ' gData(9) = "1" means BCP, so slots 0-4 hold server, username, password, timeout.
        ' Otherwise gData(27) picks the layout, and unknown values fall back to the same ODBC
        ' mapping.
        If gData(9) = "1" Then 'Using BCP
            Me.txtServer.Text = gData(0)
            Me.txtUsernameBCP.Text = gData(1)
            Me.txtPasswordBCP.Text = gData(2)
            If Not gData(4) = "" Then Me.txtTimeoutBCP.Text = gData(4)
        Else
            Select Case gData(27)
                Case "ODBC"
                    Me.cmbDSN.Text = gData(0)
                    Me.txtODBCusername.Text = gData(1)
                    Me.txtODBCpassword.Text = gData(2)
                    Me.txtODBCdatabase.Text = gData(3)
                    If Not gData(4) = "" Then Me.txtTimeout.Text = gData(4)
                    navDBtable.SelectedPage = pageDBtableODBC
                Case "SQLSERVER"
                    Me.txtSQLserver.Text = gData(0)
                    Me.txtSQLcatalog.Text = gData(1)
                    Me.txtSQLusername.Text = gData(2)
                    Me.txtSQLpassword.Text = gData(3)
                    If Not gData(4) = "" Then
                        ' gData(4) holds two characters that are converted implicitly to Boolean.
                        ' For example, "10" checks logon and leaves persist unchecked.
                        Me.chkSQLserverUseLogon.Checked = (gData(4).Substring(0, 1))
                        Me.chkSQLserverPersist.Checked = (gData(4).Substring(1, 1))
                    End If
                    navDBtable.SelectedPage = pageDBtableSQL
                Case Else
                    Me.cmbDSN.Text = gData(0)
                    Me.txtODBCusername.Text = gData(1)
                    Me.txtODBCpassword.Text = gData(2)
                    Me.txtODBCdatabase.Text = gData(3)
                    If Not gData(4) = "" Then Me.txtTimeout.Text = gData(4)
                    navDBtable.SelectedPage = pageDBtableODBC
            End Select
        End If

        Me.cmbTable.Text = gData(5)
        Me.txtDelimiter.Text = gData(6)
        Me.txtOutputFile.Text = gData(7)
        ' Flags are stored as numeric strings, and any nonzero value checks the box. An empty slot
        ' leaves the designer default.
        If Not gData(8) = "" Then Me.chkAppend.Checked = Integer.Parse(gData(8))
        If Not gData(9) = "" Then Me.chkUseBCP.Checked = Integer.Parse(gData(9))
        If Not gData(10) = "" Then Me.chkNativeMode.Checked = Integer.Parse(gData(10))
        If Not gData(11) = "" Then Me.chkTrustedConnection.Checked = Integer.Parse(gData(11))
        If Not gData(12) = "" Then Me.chkDisableLogging.Checked = Integer.Parse(gData(12))
        If Not gData(13) = "" Then Me.chkUseQuery.Checked = Integer.Parse(gData(13))
        ' Saved queries store line breaks as ")|(", which are turned back into CRLF here.
        If Not gData(14) = "" Then Me.rtQuery.Text = gData(14).Replace(")|(", vbCrLf)
        ' gData(15) selects the export mode: "sql", "both", or the table export for any other
        ' value, including empty.
        Select Case gData(15)
            Case "sql"
                Me.optExportSQL.Checked = True
            Case "both"
                Me.optBoth.Checked = True
            Case Else
                Me.optExportTable.Checked = True
        End Select

        ' gData(26) picks the SQL-output connection type. Slots 16-20 mean different fields per
        ' type: slot 17 is the database for SQL Server but the table in the fallback branch.
        Select Case gData(26)
            Case "ODBC"
                Me.cmbDSN2.Text = gData(16)
                Me.txtUsername2.Text = gData(18)
                Me.txtPassword2.Text = gData(19)
                Me.txtDatabase2.Text = gData(20)
                Me.navDBsql.SelectedPage = pageSQLodbc
            Case "SQLSERVER"
                Me.txtSQLexportServer.Text = gData(16)
                Me.txtSQLexportDatabase.Text = gData(17)
                Me.txtSQLexportUsername.Text = gData(18)
                Me.txtSQLexportPassword.Text = gData(19)
                If Not gData(20) = "" Then
                    Me.chkSQLexportTrusted.Checked = (gData(20).Substring(0, 1))
                    Me.chkSQLexportPersist.Checked = (gData(20).Substring(1, 1))
                End If
                Me.navDBsql.SelectedPage = pageSQLsqlserver
            Case Else
                Me.cmbDSN2.Text = gData(16)
                Me.cmbTable2.Text = gData(17)
                Me.txtUsername2.Text = gData(18)
                Me.txtPassword2.Text = gData(19)
                Me.txtDatabase2.Text = gData(20)
                Me.navDBsql.SelectedPage = pageSQLodbc
        End Select

        ' A non-empty gData(28) overrides any table name set from slot 17 above.
        If Not gData(28) = "" Then Me.cmbTable2.Text = gData(28)

        If Not gData(21) = "" Then Me.chkEnableTable.Checked = Integer.Parse(gData(21))
        If Not gData(22) = "" Then
            ' A saved variable is restored only if its "<name>" entry still exists, so a deleted
            ' variable leaves the selection blank.
            If (cmbVarTable.Items.Contains(gData(22))) Then
                Me.cmbVarTable.Text = gData(22)
            End If
        End If
        If Not gData(23) = "" Then Me.chkEnableIndex.Checked = Integer.Parse(gData(23))
        If Not gData(24) = "" Then
            ' This checks cmbVarTable, which was filled with the same entries as cmbVarIndex.
            If (cmbVarTable.Items.Contains(gData(24))) Then
                Me.cmbVarIndex.Text = gData(24)
            End If
        End If
        If Not gData(25) = "" Then Me.txtIndexFilter.Text = gData(25)
        ' Slots 29-31 use implicit string-to-Boolean conversion rather than Integer.Parse.
        If Not gData(29) = "" Then Me.chkIfNotExist.Checked = gData(29)
        If Not gData(30) = "" Then Me.chkIncludeTable.Checked = gData(30)
        If Not gData(31) = "" Then Me.chkIncludeIndex.Checked = gData(31)
        ' Slots 32 and 33 are assigned even when empty, so the text boxes are cleared.
        Me.txtCodePageSpecifier.Text = gData(32)
        Me.txtExtra.Text = gData(33)
    End Sub

End Class
