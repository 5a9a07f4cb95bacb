' Checks that the database tables used by pairing exist, creating or upgrading them when needed,
' and shows each step as a label and icon row on the form. Row 1 is opening the database, row 2
' the hashing table, row 3 the partner table and row 4 the verdict. When connected to a remote
' server other than localhost, a single "pairingsavetest" server task does the work and the form
' only draws its reply. Otherwise the PAIRING preset database is opened here and the schema checks
' and DDL run locally. Sleep paces the steps so each change is painted before the next.
Imports System.Threading

Public Class frmPairingTest

    Private Sub frmPairingTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The title names frmMain.lRemoteServer even when the check later takes the local path.
        Me.Text = "Configuring Pairing Database on " & frmMain.lRemoteServer
    End Sub

    Private Sub frmPairingTest_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Running the check from Shown rather than Load means the window is already visible while
        ' its rows change one by one.
        CheckDatabase()

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Each stage reveals its row, then marks it with a check or error icon. The first failure
    ''' stops all later stages. The remote branch does this by nesting Ifs, and the local branch by
    ''' jumping to endTest. Both paths end by enabling Close.
    ''' </summary>
    Private Sub CheckDatabase()

        ' Each flag is set True only when the matching table is found in the schema listing, so
        ' True leads to the upgrade branch and False to CREATE TABLE.
        Dim bCreateHashTable As Boolean = False
        Dim bCreatePartnerTable As Boolean = False

        Dim strStatus As String
        Dim strStatusInfo As String
        Dim aStatusReply() As String

        MainCursorBusy()

        ' db is created for both paths, but only the local path opens it through
        ' PresetOpenDatabase.
        Dim db As clsDatabase = New clsDatabase

        Try

            Sleep()

            lbl1.Text = "Opening Pairing Database ..."
            lbl1.Visible = True

            pic1.Visible = True

            Sleep()

            '    Here's the actual config workings

            If gRemoteConnected And Not frmMain.lRemoteServer = "localhost" Then

                ' If the remote server does not answer, RemoteDie is called and no row is marked.
                If RemoteAlive() Then

                    ' The reply holds one record per stage, separated by MASTER_SEP_4: record 0 is
                    ' open, 1 is hashing table and 2 is partner table. Each record is a status and
                    ' a message separated by MASTER_SEP_7, and status "1" means success. For
                    ' example, records "1/Opened", "1/Hash ok", "0/Missing" give check, check,
                    ' then error with "Missing" in row 3 and "Test Failed" in row 4.
                    strStatus = frmMain.server.Task(frmMain.serverSessionID, "pairingsavetest", Nothing)

                    ' An empty reply counts as a failure at the first stage, and rows 2 to 4 stay
                    ' hidden.
                    If Not strStatus = "" Then
                        aStatusReply = Split(strStatus, MASTER_SEP_4, -1, CompareMethod.Text)

                        strStatusInfo = Split(aStatusReply(0), MASTER_SEP_7, -1, CompareMethod.Text)(0)

                        If strStatusInfo = "1" Then

                            ' On success, each row's text is the server's own message from the
                            ' second field of its record, not a fixed string.
                            pic1.Image = ilIcons.Images.Item("check")
                            lbl1.Text = Split(aStatusReply(0), MASTER_SEP_7, -1, CompareMethod.Text)(1)

                            Sleep()

                            lbl2.Text = "Checking hashing table ..."
                            lbl2.Visible = True

                            pic2.Visible = True

                            Sleep()

                            If Split(aStatusReply(1), MASTER_SEP_7, -1, CompareMethod.Text)(0) = "1" Then

                                lbl2.Text = Split(aStatusReply(1), MASTER_SEP_7, -1, CompareMethod.Text)(1)
                                pic2.Image = ilIcons.Images.Item("check")

                                Sleep()

                                lbl3.Text = "Checking partner table ..."
                                lbl3.Visible = True

                                pic3.Visible = True

                                Sleep()

                                If Split(aStatusReply(2), MASTER_SEP_7, -1, CompareMethod.Text)(0) = "1" Then

                                    lbl3.Text = Split(aStatusReply(2), MASTER_SEP_7, -1, CompareMethod.Text)(1)
                                    pic3.Image = ilIcons.Images.Item("check")

                                    Sleep()

                                    lbl4.Text = "Test Passed"
                                    pic4.Image = ilIcons.Images.Item("check")
                                    lbl4.Visible = True
                                    pic4.Visible = True
                                Else
                                    lbl3.Text = Split(aStatusReply(2), MASTER_SEP_7, -1, CompareMethod.Text)(1)

                                    pic3.Image = ilIcons.Images.Item("error")

                                    lbl4.Text = "Test Failed"
                                    pic4.Image = ilIcons.Images.Item("error")
                                    lbl4.Visible = True
                                    pic4.Visible = True

                                End If

                            Else
                                ' When the hashing table fails, the verdict goes in row 3 because
                                ' the partner stage is never reached; the local path uses the same
                                ' layout.
                                lbl2.Text = Split(aStatusReply(1), MASTER_SEP_7, -1, CompareMethod.Text)(1)

                                pic2.Image = ilIcons.Images.Item("error")

                                lbl3.Text = "Test failed"

                                pic3.Image = ilIcons.Images.Item("error")
                                lbl3.Visible = True
                                pic3.Visible = True

                            End If

                        Else
                            ' Only row 1 is marked here, and no verdict row is shown.
                            pic1.Image = ilIcons.Images.Item("error")
                            lbl1.Text = Split(aStatusReply(0), MASTER_SEP_7, -1, CompareMethod.Text)(1)
                        End If

                    Else

                        pic1.Image = ilIcons.Images.Item("error")
                        lbl1.Text = "Error configuring Pairing!"

                    End If
                Else
                    RemoteDie()
                End If

            Else

                ' The local path needs the PAIRING preset to be valid and to open. Either failure
                ' jumps to endTest with rows 2 to 4 still hidden.
                If isValidDBpreset("PAIRING") Then

                    If PresetOpenDatabase(gDatabasePresets.Item("PAIRING"), db) Then

                        pic1.Image = ilIcons.Images.Item("check")
                        lbl1.Text = "Pairing database opened"

                    Else

                        pic1.Image = ilIcons.Images.Item("error")
                        lbl1.Text = "Error opening database"

                        GoTo endTest

                    End If

                Else

                    pic1.Image = ilIcons.Images.Item("error")
                    lbl1.Text = "Error opening database"

                    GoTo endTest

                End If

                Sleep()

                lbl2.Text = "Checking hashing table ..."
                lbl2.Visible = True

                pic2.Visible = True

                Sleep()

                ' Check if the hashing table exists

                For Each r As DataRow In db.SchemaTables.Rows

                    ' Matching "TABLE" in TABLE_TYPE keeps base tables and skips views. Names are
                    ' compared after ToUpper, so the match ignores case.
                    If r("TABLE_TYPE").ToString.Contains("TABLE") Then

                        If r("TABLE_NAME").ToString.ToUpper = gConfiguration.PairedHashingTable.ToUpper Then
                            bCreateHashTable = True
                            Exit For
                        End If

                    End If

                Next

                ' If the table exists and has no primary key, it is dropped and recreated, which
                ' discards its rows. Then strServer and strInstance are altered to varchar(50) if
                ' they aren't varchar. If any upgrade statement fails, the error is shown and the
                ' test stops.
                If Not bCreateHashTable Then

                    ' Create the hashing table to track file hash

                    lbl2.Text = "Creating hashing table ..."
                    pic2.Image = ilIcons.Images.Item("tablenew")

                    Sleep()

                    ' A new hashing table keys on strHash, so the same hash can't be stored twice.
                    If Not db.Query("CREATE TABLE " & gConfiguration.PairedHashingTable & " ([strHash] varchar(50) not null,[strServer] varchar(50),[strInstance] varchar(50),[strWorkflowInfo] varchar(1024), [strStage] int, [strTimestamp] datetime, primary key (strHash))") Then
                        MessageBox.Show(db.ErrorMessage, "Pairing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        lbl2.Text = "Error creating hashing table"
                        pic2.Image = ilIcons.Images.Item("error")

                        lbl3.Text = "Test failed"
                        pic3.Image = ilIcons.Images.Item("error")
                        lbl3.Visible = True
                        pic3.Visible = True

                        GoTo endTest
                    End If

                Else

                    ' Fix old tables

                    If Not (db.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS WHERE CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = '" & SqlText(gConfiguration.PairedHashingTable) & "') BEGIN DROP TABLE " & gConfiguration.PairedHashingTable & " CREATE TABLE " & gConfiguration.PairedHashingTable & " ([strHash] varchar(50) not null,[strServer] varchar(50),[strInstance] varchar(50),[strWorkflowInfo] varchar(1024), [strStage] int, [strTimestamp] datetime, primary key (strHash)) END") AndAlso
                    db.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strServer' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & SqlText(gConfiguration.PairedHashingTable) & "') BEGIN ALTER TABLE " & gConfiguration.PairedHashingTable & " ALTER COLUMN [strServer] varchar(50) END") AndAlso
                    db.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strInstance' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & SqlText(gConfiguration.PairedHashingTable) & "') BEGIN ALTER TABLE " & gConfiguration.PairedHashingTable & " ALTER COLUMN [strInstance] varchar(50) END")) Then
                        ' AndAlso stops at the first statement that returns False, so
                        ' db.ErrorMessage describes that statement and later upgrades are not
                        ' tried.
                        MessageBox.Show(db.ErrorMessage, "Pairing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        lbl2.Text = "Error upgrading hashing table"
                        pic2.Image = ilIcons.Images.Item("error")

                        lbl3.Text = "Test failed"
                        pic3.Image = ilIcons.Images.Item("error")
                        lbl3.Visible = True
                        pic3.Visible = True

                        GoTo endTest
                    End If
                End If

                lbl2.Text = "Hashing table passed"
                pic2.Image = ilIcons.Images.Item("check")

                Sleep()

                lbl3.Text = "Checking partner table ..."
                lbl3.Visible = True

                pic3.Visible = True

                Sleep()

                bCreateHashTable = False

                ' The second scan uses the same rule as the first, but checks against
                ' PairedPartnerTable.
                For Each r As DataRow In db.SchemaTables.Rows

                    If r("TABLE_TYPE").ToString.Contains("TABLE") Then


                        If r("TABLE_NAME").ToString.ToUpper = gConfiguration.PairedPartnerTable.ToUpper Then
                            bCreatePartnerTable = True
                            Exit For
                        End If

                    End If

                Next

                ' If the table exists, strConfig and intRestart are added when missing, and
                ' strServer and strInstance are altered to varchar(50) if they aren't varchar. As
                ' with the hashing table, a failed statement shows the error and stops the test.
                If Not bCreatePartnerTable Then

                    lbl3.Text = "Creating partner table ..."
                    pic3.Image = ilIcons.Images.Item("tablenew")

                    Sleep()

                    ' The partner table is created without a primary key, so the schema itself
                    ' does not stop repeated server and instance rows.
                    If Not db.Query("CREATE TABLE " & gConfiguration.PairedPartnerTable & " ([strServer] varchar(50),[strInstance] varchar(50), [strConfig] varchar(max), [intRestart] int)") Then
                        MessageBox.Show(db.ErrorMessage, "Pairing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        lbl3.Text = "Error creating partner table"
                        pic3.Image = ilIcons.Images.Item("error")

                        ' A partner-table failure puts the verdict in row 4, after rows 1 and 2
                        ' have already been marked passed.
                        lbl4.Text = "Test Failed"
                        pic4.Image = ilIcons.Images.Item("error")
                        lbl4.Visible = True
                        pic4.Visible = True

                        GoTo endTest
                    End If
                Else

                    ' Fix old tables

                    If Not (db.Query("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'strConfig' AND Object_ID = Object_ID(N'" & SqlText(gConfiguration.PairedPartnerTable) & "')) BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ADD [strConfig] varchar(max) END") AndAlso
                    db.Query("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'intRestart' AND Object_ID = Object_ID(N'" & SqlText(gConfiguration.PairedPartnerTable) & "')) BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ADD [intRestart] int END") AndAlso
                    db.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strServer' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & SqlText(gConfiguration.PairedPartnerTable) & "') BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ALTER COLUMN [strServer] varchar(50) END") AndAlso
                    db.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strInstance' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & SqlText(gConfiguration.PairedPartnerTable) & "') BEGIN ALTER TABLE " & gConfiguration.PairedPartnerTable & " ALTER COLUMN [strInstance] varchar(50) END")) Then
                        MessageBox.Show(db.ErrorMessage, "Pairing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        lbl3.Text = "Error upgrading partner table"
                        pic3.Image = ilIcons.Images.Item("error")

                        lbl4.Text = "Test Failed"
                        pic4.Image = ilIcons.Images.Item("error")
                        lbl4.Visible = True
                        pic4.Visible = True

                        GoTo endTest
                    End If

                End If

                lbl3.Text = "Partner Table Passed"
                pic3.Image = ilIcons.Images.Item("check")

                Sleep()

                lbl4.Text = "Test Passed"
                pic4.Image = ilIcons.Images.Item("check")
                lbl4.Visible = True
                pic4.Visible = True

            End If

endTest:

            ' Both the success path and every GoTo reach this point.
            cmdClose.Enabled = True

            ' When gRemoteConnected is False, db is closed and cleared here, so the Finally block
            ' skips it. Otherwise db stays set and Finally closes it.
            If Not gRemoteConnected Then
                db.Close()
                db = Nothing
            End If

            ' gDocument.Changed runs only when endTest is reached, not after an exception.
            gDocument.Changed()

        Catch ex As Exception

            ' Err.Description reports the caught exception. Rows keep whatever state they had when
            ' it was thrown.
            MessageBox.Show(Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            cmdClose.Enabled = True

            If db IsNot Nothing Then db.Close()

            MainCursorDefault()

            ' A short blocking pause after the cursor is restored and before the method returns.
            Thread.Sleep(250)

        End Try

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a T-SQL string literal; for example,
    ''' pair's becomes pair''s. Nothing is returned unchanged. It is applied only where a table name
    ''' appears inside quotes, not where it is used as an identifier.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String

        If value Is Nothing Then Return value

        Return value.Replace("'", "''")

    End Function

    ''' <summary>
    ''' Blocks the UI thread for 500 ms, then MainDoEvents lets pending paints run. Most stages call
    ''' it twice, adding about a second each.
    ''' </summary>
    Private Sub Sleep()

        Thread.Sleep(500)

        MainDoEvents()

    End Sub

End Class
