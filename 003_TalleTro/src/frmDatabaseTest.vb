' Runs a database connection test in a dialog and shows each step's result with an icon, a timing
' label and, on failure, a tooltip and error text. InitTest must be called before the form is
' shown: it builds both the local test object lTest and the delimited dbInfo string from a preset.
' The Shown event then runs RunTest once. RunTest either sends dbInfo to a remote server and draws
' its reply, or runs the steps locally through lTest. Both paths rely on Sleep to reveal errors,
' color the panel and repaint between steps.
Imports System.Threading

Public Class frmDatabaseTest
    ''' <summary>
    ''' When True, only the connect step runs and the CREATE, INSERT and DROP steps are skipped,
    ''' both locally and in the flag sent to the remote server. Only the Text and XML branches of
    ''' InitTest set it.
    ''' </summary>
    Friend NoExtraTests As Boolean
    ''' <summary>
    ''' Connection description sent to the remote server: a driver tag followed by the preset's
    ''' fields, joined with MASTER_SEP_7. Field order and count differ per driver. It stays empty
    ''' until InitTest has run.
    ''' </summary>
    Friend dbInfo As String = ""

    Private Sub frmDatabaseTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' The title names frmMain.lRemoteServer even when the test later runs locally.
        Me.Text = "Database Connection Test on " & My.Forms.frmMain.lRemoteServer
    End Sub

    Private Sub frmDatabaseTest_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Running from Shown rather than Load means the dialog is already on screen while the
        ' blocking test steps are drawn one by one.
        RunTest()
    End Sub

    ''' <summary>
    ''' Fills the driver and info labels, builds dbInfo and creates lTest with the matching driver
    ''' class. Each driver copies only the preset fields that driver uses. A driver value with no
    ''' Case leaves lTest unassigned. The timeout lines then throw, and the empty Catch hides it.
    ''' </summary>
    Friend Sub InitTest(ByVal lDatabase As clsDBpreset)
        Try
            'show server info in infolabel and prepare test object
            Select Case lDatabase.dbDriver
                Case modDatabaseObjects.DatabaseDriver.dbOdbc
                    lblDriver.Text = "ODBC"
                    lblInfo.Text = "DSN=" & lDatabase.dbDSN
                    ' The ODBC string holds five fields: tag, DSN, user, password and database.
                    dbInfo = "ODBC" & MASTER_SEP_7 & lDatabase.dbDSN & MASTER_SEP_7 &
                             lDatabase.dbUID & MASTER_SEP_7 & lDatabase.dbPWD & MASTER_SEP_7 & lDatabase.dbDB
                    lTest = New DatabaseODBC()
                    lTest.DataSource = lDatabase.dbDSN
                    lTest.Username = lDatabase.dbUID
                    lTest.Password = lDatabase.dbPWD
                    lTest.Database = lDatabase.dbDB
                Case modDatabaseObjects.DatabaseDriver.dbSQLserver
                    lblDriver.Text = "SQLServer"
                    lblInfo.Text = "Server=" & lDatabase.dbServer & ", Database=" & lDatabase.dbDB
                    ' The SQL Server string ends with two one-character flags. With
                    ' UseLogonIdentity True and PersistSecurityInfo False it reads SQLSERVER,
                    ' server, user, password, database, "1", "0", all joined with MASTER_SEP_7.
                    dbInfo = "SQLSERVER" & MASTER_SEP_7 & lDatabase.dbServer & MASTER_SEP_7 & lDatabase.dbUID &
                             MASTER_SEP_7 & lDatabase.dbPWD & MASTER_SEP_7 & lDatabase.dbDB & MASTER_SEP_7
                    If lDatabase.dbUseLogonIdentity = True Then dbInfo &= "1" & MASTER_SEP_7 Else dbInfo &= "0" & MASTER_SEP_7
                    If lDatabase.dbPersistSecurityInfo = True Then dbInfo &= "1" Else dbInfo &= "0"
                    lTest = New DatabaseSQLSERVER()
                    lTest.Server = lDatabase.dbServer
                    lTest.Username = lDatabase.dbUID
                    lTest.Password = lDatabase.dbPWD
                    lTest.Database = lDatabase.dbDB
                    lTest.UseLogonIdentity = lDatabase.dbUseLogonIdentity
                    lTest.PersisSecurityInfo = lDatabase.dbPersistSecurityInfo
                Case modDatabaseObjects.DatabaseDriver.dbOracleMS
                    lblDriver.Text = "Oracle"
                    lblInfo.Text = "Datasource=" & lDatabase.dbDB
                    ' Unlike the other Oracle variants, this string has no trailing flag field.
                    dbInfo = "ORACLEMS" & MASTER_SEP_7 & lDatabase.dbDB & MASTER_SEP_7 & lDatabase.dbUID &
                             MASTER_SEP_7 & lDatabase.dbPWD
                    lTest = New DatabaseORACLEmicrosoft()
                    lTest.DataSource = lDatabase.dbDB
                    lTest.Username = lDatabase.dbUID
                    lTest.Password = lDatabase.dbPWD
                Case modDatabaseObjects.DatabaseDriver.dbOracleOLEDB
                    lblDriver.Text = "Oracle"
                    lblInfo.Text = "Datasource=" & lDatabase.dbDB
                    dbInfo = "ORACLE" & MASTER_SEP_7 & lDatabase.dbDB & MASTER_SEP_7 & lDatabase.dbUID & _
                             MASTER_SEP_7 & lDatabase.dbPWD & MASTER_SEP_7
                    ' The last field is the trusted-connection flag, "1" or "0".
                    If lDatabase.dbTrustedConnection = True Then dbInfo &= "1" Else dbInfo &= "0"
                    lTest = New DatabaseORACLEoledb()
                    lTest.DataSource = lDatabase.dbDB
                    lTest.Username = lDatabase.dbUID
                    lTest.Password = lDatabase.dbPWD
                    lTest.TrustedConnection = lDatabase.dbTrustedConnection
                Case modDatabaseObjects.DatabaseDriver.dbOracle
                    lblDriver.Text = "Oracle"
                    lblInfo.Text = "Datasource=" & lDatabase.dbDB
                    dbInfo = "ORACLEODP" & MASTER_SEP_7 & lDatabase.dbDB & MASTER_SEP_7 & lDatabase.dbUID &
                             MASTER_SEP_7 & lDatabase.dbPWD & MASTER_SEP_7
                    ' The flag sent for this driver comes from dbPersistSecurityInfo. The local
                    ' test object is given only the data source, user and password.
                    If lDatabase.dbPersistSecurityInfo = True Then dbInfo &= "1" Else dbInfo &= "0"
                    lTest = New DatabaseORACLE()
                    lTest.DataSource = lDatabase.dbDB
                    lTest.Username = lDatabase.dbUID
                    lTest.Password = lDatabase.dbPWD
                Case modDatabaseObjects.DatabaseDriver.dbMYSQL
                    lblDriver.Text = "MySQL"
                    lblInfo.Text = "Server=" & lDatabase.dbServer & ", Database=" & lDatabase.dbDB
                    dbInfo = "MYSQL" & MASTER_SEP_7 & lDatabase.dbServer & MASTER_SEP_7 & lDatabase.dbUID &
                             MASTER_SEP_7 & lDatabase.dbPWD & MASTER_SEP_7 & lDatabase.dbDB
                    lTest = New DatabaseMYSQL()
                    lTest.Server = lDatabase.dbServer
                    lTest.Username = lDatabase.dbUID
                    lTest.Password = lDatabase.dbPWD
                    lTest.Database = lDatabase.dbDB
                Case modDatabaseObjects.DatabaseDriver.dbOLEDB
                    lblDriver.Text = "OleDB"
                    lblInfo.Text = "Datasource=" & lDatabase.dbDB
                    dbInfo = "OLEDB" & MASTER_SEP_7 & lDatabase.dbDB
                    lTest = New DatabaseOLEDB()
                    lTest.DataSource = lDatabase.dbDB
                Case modDatabaseObjects.DatabaseDriver.dbText
                    lblDriver.Text = "Text"
                    ' For text sources, dbMDB holds the schema folder and dbDB the table name.
                    lblInfo.Text = "Schemafolder=" & lDatabase.dbMDB & ", Table=" & lDatabase.dbDB
                    dbInfo = "TEXT" & MASTER_SEP_7 & lDatabase.dbDB & MASTER_SEP_7 & lDatabase.dbMDB
                    lTest = New DatabaseTEXT()
                    lTest.Table = lDatabase.dbDB
                    lTest.SchemaFolder = lDatabase.dbMDB
                    ' Text sources get only the connect step, since the table tests are skipped.
                    NoExtraTests = True
                Case modDatabaseObjects.DatabaseDriver.dbXML
                    lblDriver.Text = "XML"
                    lblInfo.Text = "XMLfile=" & lDatabase.dbDB
                    dbInfo = "XML" & MASTER_SEP_7 & lDatabase.dbDB & MASTER_SEP_7
                    If lDatabase.dbPersistSecurityInfo = True Then dbInfo &= "1" Else dbInfo &= "0"
                    lTest = New DatabaseXML()
                    lTest.XMLfile = lDatabase.dbDB
                    ' The local XML object takes its HorizontalOutput setting from
                    ' dbUseLogonIdentity, while the remote string carries dbPersistSecurityInfo as
                    ' its flag.
                    lTest.HorizontalOutput = lDatabase.dbUseLogonIdentity
                    NoExtraTests = True
            End Select

            ' The timeouts are set after the Select so that every driver branch shares them.
            lTest.ConnectionTimeout = lDatabase.dbConnectionTimeout
            lTest.QueryTimeout = lDatabase.dbQueryTimeout
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Performs up to four steps in a fixed order: connect, CREATE TABLE, INSERT, DROP TABLE. Each
    ''' later step runs only if the connect step succeeded. INSERT and DROP run only if CREATE
    ''' succeeded. DROP still runs after a failed INSERT, so the temporary table is removed.
    ''' </summary>
    Private Sub RunTest()
        ' Sets the busy cursor, repaints and pauses 50 ms so the form is drawn before the blocking
        ' work starts.
        MainCursorBusy()
        Refresh()
        MainDoEvents()
        Thread.Sleep(50)

        Try
            ' The remote path is used only while a remote session exists and the server is not
            ' "localhost". Otherwise the test runs in this process through lTest.
            If gRemoteConnected And (My.Forms.frmMain.lRemoteServer <> "localhost") Then
                ' If the server does not answer, RemoteDie is called and only an error message is
                ' shown.
                If RemoteAlive() Then
                    lbl1.Text = "Connecting database ..."
                    lbl1.Visible = True
                    pic1.Visible = True

                    ' The skip flag travels to the server as the text "1" or "0" beside dbInfo.
                    Dim lNoExtraTests As String = "0"
                    If NoExtraTests Then lNoExtraTests = "1"
                    Dim result As String = My.Forms.frmMain.server.Task(My.Forms.frmMain.serverSessionID, "testdatabase",
                                                               New String() {dbInfo, lNoExtraTests})
                    ' An empty reply leaves every step hidden and is reported as an error
                    ' below.
                    If result <> "" Then
                        ' The reply holds one record per step, separated by MASTER_SEP_4: index 0
                        ' is connect, 1 CREATE, 2 INSERT, 3 DROP. Each record has three
                        ' MASTER_SEP_7 fields: a "1" success flag, the status text, and then
                        ' either the timing or the error message. When NoExtraTests is set, only
                        ' record 0 is read.
                        Dim resultData() As String = Split(result, MASTER_SEP_4, , CompareMethod.Text)
                        ' Any first field other than "1" counts as failure. In that case the third
                        ' field is used as the error text, not as a timing.
                        If Split(resultData(0), MASTER_SEP_7, , CompareMethod.Text)(0) = "1" Then
                            lbl1.Text = Split(resultData(0), MASTER_SEP_7, , CompareMethod.Text)(1)
                            pic1.Image = ilIcons.Images("check")
                            lblTime1.Text = Split(resultData(0), MASTER_SEP_7, , CompareMethod.Text)(2)
                            lblTime1.Visible = True
                            picTimer1.Visible = True
                            ' Each Sleep pauses half a second between steps, so the user can watch
                            ' progress as it happens.
                            Sleep()
                            If Not NoExtraTests Then
                                lbl2.Text = "CREATE TABLE test ..."
                                lbl2.Visible = True
                                pic2.Visible = True
                                Sleep()
                                ' Record 1 is read only when the extra tests were requested, so a
                                ' reply with only one record is fine when NoExtraTests is True.
                                If Split(resultData(1), MASTER_SEP_7, , CompareMethod.Text)(0) = "1" Then
                                    lbl2.Text = Split(resultData(1), MASTER_SEP_7, , CompareMethod.Text)(1)
                                    pic2.Image = ilIcons.Images("check")
                                    lblTime2.Text = Split(resultData(1), MASTER_SEP_7, , CompareMethod.Text)(2)
                                    lblTime2.Visible = True
                                    picTimer2.Visible = True
                                    Sleep()

                                    lbl3.Text = "INSERT test ..."
                                    lbl3.Visible = True
                                    pic3.Visible = True
                                    Sleep()
                                    If Split(resultData(2), MASTER_SEP_7, , CompareMethod.Text)(0) = "1" Then
                                        lbl3.Text = Split(resultData(2), MASTER_SEP_7, , CompareMethod.Text)(1)
                                        pic3.Image = ilIcons.Images("check")
                                        lblTime3.Text = Split(resultData(2), MASTER_SEP_7, , CompareMethod.Text)(2)
                                        lblTime3.Visible = True
                                        picTimer3.Visible = True
                                        Sleep()
                                    Else
                                        lbl3.Text = Split(resultData(2), MASTER_SEP_7, , CompareMethod.Text)(1)
                                        pic3.Image = ilIcons.Images("error")
                                        ToolTip1.ToolTipTitle = "Insert Record Failed"
                                        ToolTip1.SetToolTip(picw3, Split(resultData(2), MASTER_SEP_7, , CompareMethod.Text)(2))
                                        picw3.Visible = True
                                        lblError.Text = Split(resultData(2), MASTER_SEP_7, , CompareMethod.Text)(2)
                                        Sleep()
                                    End If

                                    ' The DROP result is shown whether or not INSERT passed,
                                    ' matching the order of steps on the local path.
                                    lbl4.Text = "DROP TABLE test ..."
                                    lbl4.Visible = True
                                    pic4.Visible = True
                                    Sleep()
                                    If Split(resultData(3), MASTER_SEP_7, , CompareMethod.Text)(0) = "1" Then
                                        lbl4.Text = Split(resultData(3), MASTER_SEP_7, , CompareMethod.Text)(1)
                                        pic4.Image = ilIcons.Images("check")
                                        lblTime4.Text = Split(resultData(3), MASTER_SEP_7, , CompareMethod.Text)(2)
                                        lblTime4.Visible = True
                                        picTimer4.Visible = True
                                        Sleep()
                                    Else
                                        lbl4.Text = Split(resultData(3), MASTER_SEP_7, , CompareMethod.Text)(1)
                                        pic4.Image = ilIcons.Images("error")
                                        ToolTip1.ToolTipTitle = "Drop Table Failed"
                                        ToolTip1.SetToolTip(picw4, Split(resultData(3), MASTER_SEP_7, , CompareMethod.Text)(2))
                                        picw4.Visible = True
                                        lblError.Text = Split(resultData(3), MASTER_SEP_7, , CompareMethod.Text)(2)
                                        Sleep()
                                    End If
                                Else
                                    lbl2.Text = Split(resultData(1), MASTER_SEP_7, , CompareMethod.Text)(1)
                                    pic2.Image = ilIcons.Images("error")
                                    ToolTip1.ToolTipTitle = "Create Table Failed"
                                    ToolTip1.SetToolTip(picw2, Split(resultData(1), MASTER_SEP_7, , CompareMethod.Text)(2))
                                    picw2.Visible = True
                                    lblError.Text = Split(resultData(1), MASTER_SEP_7, , CompareMethod.Text)(2)
                                    Sleep()
                                End If
                            End If
                        Else
                            ' On connect failure the later rows stay hidden. The Sleep after the
                            ' If then makes lblError visible and turns the panel red.
                            lbl1.Text = Split(resultData(0), MASTER_SEP_7, , CompareMethod.Text)(1)
                            pic1.Image = ilIcons.Images("error")
                            ToolTip1.ToolTipTitle = "Connect Database Failed"
                            ToolTip1.SetToolTip(picw1, Split(resultData(0), MASTER_SEP_7, , CompareMethod.Text)(2))
                            picw1.Visible = True
                            lblError.Text = Split(resultData(0), MASTER_SEP_7, , CompareMethod.Text)(2)
                        End If
                        ' This Sleep is what reveals any error text set in the branches above,
                        ' including the connect failure.
                        Sleep()
                    Else
                        lblError.Text = "The remote server returned no test result."
                        Sleep()
                    End If
                Else
                    ' Marks the remote connection as gone before reporting.
                    RemoteDie()
                    lblError.Text = "The remote server is not answering."
                    Sleep()
                End If
            Else
                lbl1.Text = "Connecting database ..."
                lbl1.Visible = True
                pic1.Visible = True
                Sleep()
                ' Open is expected to return False on failure and leave the reason in
                ' ErrorMessage, which is shown in the tooltip and error label.
                If lTest.Open() Then
                    lbl1.Text = "Connecting database: passed!"
                    pic1.Image = ilIcons.Images("check")
                    lblTime1.Text = GetDuration()
                    lblTime1.Visible = True
                    picTimer1.Visible = True
                    Sleep()

                    If Not NoExtraTests Then
                        lbl2.Text = "CREATE TABLE test ..."
                        lbl2.Visible = True
                        pic2.Visible = True
                        Sleep()
                        ' Drops any table left by an earlier run before creating it. The result of
                        ' this call is ignored, because the table usually does not exist.
                        lTest.Query("DROP TABLE CONTESTTMPTEMP")
                        ' Each Query call updates LastDuration, which GetDuration reads right
                        ' after a success.
                        If lTest.Query("CREATE TABLE CONTESTTMPTEMP (col1 int,col2 char(25))") Then
                            lbl2.Text = "CREATE TABLE test: passed!"
                            pic2.Image = ilIcons.Images("check")
                            lblTime2.Text = GetDuration()
                            lblTime2.Visible = True
                            picTimer2.Visible = True
                            Sleep()

                            lbl3.Text = "INSERT test ..."
                            lbl3.Visible = True
                            pic3.Visible = True
                            Sleep()
                            ' The value is inserted into the int column as a quoted literal, so
                            ' this step also exercises the database's type conversion.
                            If lTest.Query("INSERT INTO CONTESTTMPTEMP (col1,col2) VALUES ('1','data')") Then
                                lbl3.Text = "INSERT test: passed!"
                                pic3.Image = ilIcons.Images("check")
                                lblTime3.Text = GetDuration()
                                lblTime3.Visible = True
                                picTimer3.Visible = True
                                Sleep()
                            Else
                                lbl3.Text = "INSERT test: failed!"
                                pic3.Image = ilIcons.Images("error")
                                ToolTip1.ToolTipTitle = "Insert Record Failed"
                                ToolTip1.SetToolTip(picw3, lTest.ErrorMessage)
                                picw3.Visible = True
                                lblError.Text = lTest.ErrorMessage
                                Sleep()
                            End If

                            lbl4.Text = "DROP TABLE test ..."
                            lbl4.Visible = True
                            pic4.Visible = True
                            Sleep()
                            ' Runs even after a failed INSERT, so the test table is removed
                            ' whenever CREATE succeeded.
                            If lTest.Query("DROP TABLE CONTESTTMPTEMP") Then
                                lbl4.Text = "DROP TABLE test: passed!"
                                pic4.Image = ilIcons.Images("check")
                                lblTime4.Text = GetDuration()
                                lblTime4.Visible = True
                                picTimer4.Visible = True
                                Sleep()
                            Else
                                lbl4.Text = "DROP TABLE test: failed!"
                                pic4.Image = ilIcons.Images("error")
                                ToolTip1.ToolTipTitle = "Drop Table Failed"
                                ToolTip1.SetToolTip(picw4, lTest.ErrorMessage)
                                picw4.Visible = True
                                lblError.Text = lTest.ErrorMessage
                                Sleep()
                            End If
                        Else
                            lbl2.Text = "CREATE TABLE test: failed!"
                            pic2.Image = ilIcons.Images("error")
                            ToolTip1.ToolTipTitle = "Create Table Failed"
                            ToolTip1.SetToolTip(picw2, lTest.ErrorMessage)
                            picw2.Visible = True
                            lblError.Text = lTest.ErrorMessage
                            Sleep()
                        End If
                    End If
                Else
                    lbl1.Text = "Connecting database: failed!"
                    pic1.Image = ilIcons.Images("error")
                    ToolTip1.ToolTipTitle = "Connect Database Failed"
                    ToolTip1.SetToolTip(picw1, lTest.ErrorMessage)
                    picw1.Visible = True
                    lblError.Text = lTest.ErrorMessage
                End If
                ' Shared final Sleep for the local path, so a connect failure set just above is
                ' shown.
                Sleep()
            End If
        Catch ex As Exception
            ' Any exception from the remote call, reply parsing or local steps stops the remaining
            ' steps and is shown in a message box. Cleanup below still runs.
            MessageBox.Show(ex.Message, "Run Test", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Try
            ' Close sits in its own Try so that a failure while closing, or a connection that was
            ' never opened, does not block the final UI updates.
            lTest.Close()
        Catch ex As Exception
        End Try

        ' The panel turns green only if no step made lblError visible. Otherwise Sleep has already
        ' colored it LightCoral.
        If lblError.Visible = False Then panelTest.BackColor = Color.LightGreen
        MainCursorDefault()
        Thread.Sleep(250)
        ' The close button is enabled only after all steps and the close have finished.
        cmdClose.Enabled = True
    End Sub

    ''' <summary>
    ''' Formats lTest.LastDuration as milliseconds. A value of 0 gives "&lt;1 ms" and a value of 12
    ''' gives "12 ms".
    ''' </summary>
    Private Function GetDuration() As String
        Dim result As String
        If lTest.LastDuration < 1 Then
            result = "<1 ms"
        Else
            result = lTest.LastDuration.ToString & " ms"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Called after each status change. Any non-empty lblError text is made visible and colors the
    ''' panel red. This is the only place in the form that sets lblError visible. It then blocks for
    ''' 500 ms and pumps pending events through MainDoEvents, so the labels repaint during the test,
    ''' which runs on the UI thread.
    ''' </summary>
    Private Sub Sleep()
        If lblError.Text <> "" Then
            lblError.Visible = True
            panelTest.BackColor = Color.LightCoral
        End If
        Thread.Sleep(500)
        MainDoEvents()
    End Sub

    ''' <summary>
    ''' Closes the dialog. This is possible only after RunTest has enabled the button.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
