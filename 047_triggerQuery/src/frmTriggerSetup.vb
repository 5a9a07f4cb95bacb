' Edits one query trigger's settings, which are held in the shared string array gData. On load the
' form fills the DSN list (from the local registry, or from gDSNlist when connected remotely) and
' the database preset list, then copies gData slots 1 to 36 into the controls. OK rebuilds gData
' from the controls through SaveSettings; Cancel only sets the dialog result. Slots are matched by
' position, so the load and save code must use the same index for each field. Multi-line text is
' flattened with MASTER_SEP_6 for the query and "}={" for the OLEDB string, and restored on load.
Imports Microsoft.Win32

Partial Friend Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the subkey names under HKLM\Software\ODBC\ODBC.INI into cmbDSN. Any exception is
    ''' swallowed, so the list can end up empty or partly filled.
    ''' </summary>
    Private Sub LoadDSN()
        '---fills drop-down with odbc.ini info---
        Try
            cmbDSN.Items.Clear()

            Dim r As RegistryKey
            Dim dsns() As String
            Dim s As String
            Dim p As RegistryKey

            ' The path is opened one level at a time, with a Nothing check at each step, so a
            ' missing level stops the walk early.
            r = Registry.LocalMachine.OpenSubKey("Software")
            If Not r Is Nothing Then
                p = r
                r = p.OpenSubKey("ODBC")
                p.Close()
                If Not r Is Nothing Then
                    p = r
                    r = p.OpenSubKey("ODBC.INI")
                    p.Close()
                    If Not r Is Nothing Then
                        dsns = r.GetSubKeyNames()
                        For Each s In dsns
                            cmbDSN.Items.Add(s)
                        Next
                    End If
                End If
                ' Each parent key is closed once its child is opened; the last key opened is closed here. Any exception from Close is ignored.
                Try
                    ' When ODBC or ODBC.INI is missing, r is Nothing at this point, and the
                    ' exception from Close is absorbed here.
                    r.Close()
                Catch
                End Try


            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a failing line is skipped and loading continues. For example, if
    ''' gData(10) held "abc", assigning it to Checked would throw and the checkbox would keep its
    ''' designer state.
    ''' </summary>
    Private Sub frmTriggerSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---loads data into controls---
        On Error Resume Next


        ' The SQL highlighting definition is loaded only when the XML file sits in the startup
        ' folder.
        If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then
            rtQuery.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", 0)
        End If

        ' The MS-Access page is hidden, but a saved "MS-Access" type still selects it below.
        pageDatabaseMDB.Visible = False

        'alter forms when using remote PC
        If gRemoteConnected Then

            cmdBrowseTextfile.Enabled = False

            lblSchemaFolder.Text = "Schema folder (on " & frmMain.lRemoteServer & ") :"

            '---fill DSN list from
            Dim x As Integer
            Dim itm() As String
            cmbDSN.Items.Clear()

            ' Remote DSNs come from gDSNlist split on MASTER_SEP_7, with empty items skipped. For
            ' example, "A", separator, separator, "B" yields A and B.
            If gDSNlist <> "" Then
                itm = Split(gDSNlist, MASTER_SEP_7, -1, CompareMethod.Text)
                For x = 0 To itm.Length - 1
                    If itm(x) <> "" Then
                        cmbDSN.Items.Add(itm(x))
                    End If
                Next
            End If
        Else
            cmdBrowseTextfile.Enabled = True
            lblSchemaFolder.Text = "Schema folder :"
            'load the list of DSNs in local pc
            LoadDSN()
        End If

        ' The caption uses lRemoteServer in both the local and remote branches.
        Me.Text = "Query Trigger Properties on " & frmMain.lRemoteServer


        cmbHandle.Items.Clear()

        ' Preset names are loaded before gData(26) is applied, so the saved handle appears as the
        ' combo text afterwards.
        For Each databasepreset As clsDBpreset In gDatabasePresets
            cmbHandle.Items.Add(databasepreset.dbName)
        Next

        ' This default text stays only when gData(17) is empty; otherwise the saved query replaces
        ' it below.
        rtQuery.Text = "-- write trigger query here" & vbCrLf & "-- close query with semicolon ;" & vbCrLf

        '---clear controls---
        Select Case gData(1)
            ' gData(1) is compared with page captions, because SaveSettings stores
            ' navDatabase.SelectedPage.Text. Renaming a page would stop its saved type from
            ' matching. Unknown or empty values select the first page.
            Case "ODBC"
                navDatabase.SelectedPage = pageDatabaseODBC
            Case "OLEDB"
                navDatabase.SelectedPage = pageDatabaseOLEDB
            Case "SQLserver"
                navDatabase.SelectedPage = pageDatabaseSQLserver
            Case "Oracle"
                navDatabase.SelectedPage = pageDatabaseOracle
            Case "MySQL"
                navDatabase.SelectedPage = pageDatabaseMYSQL
            Case "MS-Access"
                navDatabase.SelectedPage = pageDatabaseMDB
            Case "Text"
                navDatabase.SelectedPage = pageText
            Case "XML"
                navDatabase.SelectedPage = pageXML
            Case "Preset Database"
                navDatabase.SelectedPage = pagePreset
            Case Else
                navDatabase.SelectedIndex = 0
        End Select

        cmbDSN.Text = gData(2)
        txtODBCusername.Text = gData(3)
        txtODBCpassword.Text = gData(4)
        txtODBCdatabase.Text = gData(5)

        txtSQLserver.Text = gData(6)
        txtSQLcatalog.Text = gData(7)
        txtSQLusername.Text = gData(8)
        txtSQLpassword.Text = gData(9)
        ' Checkboxes are saved as "1" or "0" and converted to Boolean implicitly here. An empty
        ' slot leaves the designer default.
        If gData(10) <> "" Then
            chkSQLserverUseLogon.Checked = gData(10)
        End If
        If gData(11) <> "" Then
            chkSQLserverPersist.Checked = gData(11)
        End If

        txtOracleDatasource.Text = gData(12)
        txtOracleUsername.Text = gData(13)
        txtOraclePassword.Text = gData(14)
        If gData(15) <> "" Then
            chkMicrosoftOracleODBC.Checked = gData(15)
        End If

        txtMDB.Text = gData(16)

        'Query and Query options
        If gData(17) <> "" Then
            rtQuery.Text = Replace(gData(17), MASTER_SEP_6, vbCrLf)
        End If

        ' Any value other than "COLDATA", including empty, selects the record-count mode.
        If gData(18) = "COLDATA" Then
            optColData.Checked = True
        Else
            optNumrec.Checked = True
        End If

        ' An empty or unrecognised comparison falls back to EQ.
        Select Case gData(19)
            Case "EQ"
                optEQ.Checked = True
            Case "GE"
                optGE.Checked = True
            Case "LE"
                optLE.Checked = True
            Case Else
                optEQ.Checked = True
        End Select

        ' The timeout and record-count boxes keep their designer defaults when their slots are
        ' empty.
        If gData(20) <> "" Then
            txtNumrec.Text = gData(20)
        End If

        txtColName.Text = gData(21)
        txtColData.Text = gData(22)

        If gData(23) <> "" Then
            chkCheckAll.Checked = gData(23)
        End If

        If gData(24) <> "" Then
            txtConnectionTimeout.Text = gData(24)
        End If
        If gData(25) <> "" Then
            txtQueryTimeout.Text = gData(25)
        End If

        If gData(26) <> "" Then
            cmbHandle.Text = gData(26)
        End If

        If gData(27) <> "" Then
            chkOracleTrusted.Checked = gData(27)
        End If


        '---fill schema entry with values---
        LoadSchemaEntries()
        ' This must run after LoadSchemaEntries. A saved schema entry is shown only if that call
        ' put it in the list; otherwise the combo is left as filled.
        If gData(28) <> "" Then
            If cmbTextSchemaEntry.Items.Contains(gData(28)) Then
                cmbTextSchemaEntry.Text = gData(28)
            End If
        End If
        txtSchemaFolder.Text = gData(29)

        txtXMLfile.Text = gData(30)

        txtMysqlServer.Text = gData(31)
        txtMysqlDatabase.Text = gData(32)
        txtMysqlUsername.Text = gData(33)
        txtMysqlPassword.Text = gData(34)

        '---note: OLEDB connectstring uses }={ internally---
        txtOLEDBconnectstring.Text = Replace(gData(35), "}={", vbCrLf)
        If gData(36) <> "" Then
            chkXMLhorizontal.Checked = gData(36)
        End If

        'disable testing in some cases
        cmdTest.Enabled = gAllowTest

    End Sub

    ''' <summary>
    ''' SaveSettings is called with bNoPWIDENT at False, so the password slots get the "_$PW$_"
    ''' suffix.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        '---saves input to gData
        SaveSettings()

        'close form
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' ReDim without Preserve discards the previous contents and creates 37 empty slots (0 to 36).
    ''' Every slot is then rewritten from the controls, with slot 0 taken from gTriggerName.
    ''' </summary>
    Private Sub SaveSettings(Optional bNoPWIDENT As Boolean = False)

        ReDim gData(36)

        gData(0) = gTriggerName

        '---active page---
        gData(1) = navDatabase.SelectedPage.Text

        '---ODBC---
        gData(2) = cmbDSN.Text
        gData(3) = txtODBCusername.Text
        gData(4) = txtODBCpassword.Text
        ' The suffix follows the typed text, so "abc" is stored as "abc_$PW$_". Passing True
        ' stores the bare password.
        If bNoPWIDENT = False Then
            gData(4) += "_$PW$_"   'used in frmMain only
        End If
        gData(5) = txtODBCdatabase.Text

        '---SQL server---
        gData(6) = txtSQLserver.Text
        gData(7) = txtSQLcatalog.Text
        gData(8) = txtSQLusername.Text
        gData(9) = txtSQLpassword.Text
        If bNoPWIDENT = False Then
            gData(9) += "_$PW$_"   'used in frmMain only
        End If

        ' Booleans are written as "1" or "0", the form that the load routine converts back to
        ' Checked.
        If chkSQLserverUseLogon.Checked = True Then
            gData(10) = "1"
        Else
            gData(10) = "0"
        End If

        If chkSQLserverPersist.Checked = True Then
            gData(11) = "1"
        Else
            gData(11) = "0"
        End If


        '---Oracle---
        gData(12) = txtOracleDatasource.Text
        gData(13) = txtOracleUsername.Text
        gData(14) = txtOraclePassword.Text
        If bNoPWIDENT = False Then
            gData(14) += "_$PW$_"
        End If
        If chkMicrosoftOracleODBC.Checked = True Then
            gData(15) = "1"
        Else
            gData(15) = "0"
        End If

        '---MDB---
        gData(16) = txtMDB.Text

        '---Query and Query options---
        gData(17) = Replace(rtQuery.Text, vbCrLf, MASTER_SEP_6)

        ' Only optNumrec is tested, so any state other than optNumrec checked saves "COLDATA".
        If optNumrec.Checked = True Then
            gData(18) = "NUMREC"
        Else
            gData(18) = "COLDATA"
        End If

        ' If neither EQ nor GE is checked, "LE" is stored.
        If optEQ.Checked = True Then
            gData(19) = "EQ"
        Else
            If optGE.Checked = True Then
                gData(19) = "GE"
            Else
                gData(19) = "LE"
            End If
        End If

        gData(20) = txtNumrec.Text

        gData(21) = txtColName.Text
        gData(22) = txtColData.Text

        If chkCheckAll.Checked = True Then
            gData(23) = "1"
        Else
            gData(23) = "0"
        End If

        gData(24) = txtConnectionTimeout.Text
        gData(25) = txtQueryTimeout.Text
        ' The handle is saved from the combo text, so a typed name not in the preset list is
        ' stored as typed.
        gData(26) = cmbHandle.Text

        If chkOracleTrusted.Checked = True Then
            gData(27) = "1"
        Else
            gData(27) = "0"
        End If

        ' The schema entry is stored as shown even if it is blank.
        gData(28) = cmbTextSchemaEntry.Text
        gData(29) = txtSchemaFolder.Text

        gData(30) = txtXMLfile.Text

        gData(31) = txtMysqlServer.Text
        gData(32) = txtMysqlDatabase.Text
        gData(33) = txtMysqlUsername.Text
        gData(34) = txtMysqlPassword.Text

        '---note: OLEDB connectstring uses }={ internally---
        gData(35) = Replace(txtOLEDBconnectstring.Text, vbCrLf, "}={")

        ' chkXMLhorizontal is stored as "1" or "0", the form its load step converts back.
        If chkXMLhorizontal.Checked Then
            gData(36) = "1"
        Else
            gData(36) = "0"
        End If

    End Sub

    ''' <summary>
    ''' SaveSettings is not called here, so gData keeps the values it had when the form loaded.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '---return the original values---

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' This runs on any change to optNumrec's checked state and sets both panels each time.
    ''' </summary>
    Private Sub optNumrec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNumrec.CheckedChanged
        panelNumrec.Enabled = True
        panelColdata.Enabled = False
    End Sub

    ''' <summary>
    ''' This mirrors the optNumrec handler, giving the column-data panel the enabled state and
    ''' disabling the record-count panel.
    ''' </summary>
    Private Sub optColData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optColData.CheckedChanged
        panelNumrec.Enabled = False
        panelColdata.Enabled = True
    End Sub

    ''' <summary>
    ''' The combo's selection start and length are saved before Focus and put back afterwards, so
    ''' moving focus does not change the selected text. The shared popup then opens at the click
    ''' point on the clicked picture.
    ''' </summary>
    Private Sub picODBCdsn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picODBCdsn.MouseDown
        With cmbDSN
            Dim k As Integer = .SelectionStart, l As Integer = .SelectionLength
            .Focus()
            .SelectionStart = k
            .SelectionLength = l
        End With
        'Use Popup menu in Module 
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Focuses the ODBC username box before showing the shared popup menu at the click point on the
    ''' picture.
    ''' </summary>
    Private Sub picODBCusername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picODBCusername.MouseDown
        'Use Popup menu in Module 
        txtODBCusername.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Focuses the ODBC password box before showing the shared popup menu at the click point on the
    ''' picture.
    ''' </summary>
    Private Sub picODBCpassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picODBCpassword.MouseDown
        'Use Popup menu in Module 
        txtODBCpassword.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Focuses the ODBC database box before showing the shared popup menu at the click point on the
    ''' picture.
    ''' </summary>
    Private Sub picODBCdatabase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picODBCdatabase.MouseDown
        'Use Popup menu in Module 
        txtODBCdatabase.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

End Class
