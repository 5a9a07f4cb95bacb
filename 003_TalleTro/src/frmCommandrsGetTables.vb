''' <summary>
''' A dialog that edits a command's settings: a database handle chosen from the configured presets,
''' an output handle and, for the rsGetColumns and rsGetTable variants, a table name. On load it
''' restores earlier values from garrData (0 handle, 1 output handle, 2 table name), and OK writes
''' them back into gData in the same order, joined by MASTER_SEP_5. The table list is filled only on
''' request, by LoadTables. It reads the schema from the remote server, or opens the preset locally
''' through lOpenDatabase, which leaves the connection in localDatabase for LoadTables to read and
''' then clear.
''' </summary>
Public Class frmCommandrsGetTables
    ''' <summary>
    ''' Set by lOpenDatabase, read by LoadTables, and reset to Nothing in LoadTables' Finally block.
    ''' </summary>
    Private localDatabase As clsDatabase
    Private lPreset As clsDBpreset

    Private Sub frmCommandrsGetTables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption selects the variant: only these two captions enable the table controls, and
        ' any other caption leaves them as designed.
        Select Case Me.Text
            Case Is = "rsGetColumns Properties", "rsGetTable Properties"
                lblTableName.Enabled = True
                picTableName.Enabled = True
                cmbTableName.Enabled = True
                cmdRefreshTables.Enabled = True

                ' The stored table name is restored only for the variants that show the table
                ' controls.
                If garrData(2) <> "" Then
                    cmbTableName.Text = garrData(2)
                End If
        End Select

        cmbHandle.Items.Clear()

        For Each zPreset As clsDBpreset In gDatabasePresets
            cmbHandle.Items.Add(zPreset.dbName)
        Next

        If garrData(0) <> "" Then
            cmbHandle.Text = garrData(0)
        End If
        If garrData(1) <> "" Then
            txtOutputHandle.Text = garrData(1)
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' An empty handle blocks OK and leaves DialogResult unset, so the dialog stays open.
        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbHandle, "")
        End If

        ' Example: handle "DB1", output "rs1" and table "Orders" give "DB1" & sep & "rs1" & sep &
        ' "Orders". Other captions produce only the first two fields, matching the garrData
        ' indices read on load.
        gData = cmbHandle.Text & MASTER_SEP_5
        gData &= txtOutputHandle.Text

        If Me.Text = "rsGetColumns Properties" Or Me.Text = "rsGetTable Properties" Then
            gData &= MASTER_SEP_5 & cmbTableName.Text
        End If

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdRefreshTables_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefreshTables.Click
        LoadTables(cmbHandle.Text)
    End Sub

    Private Sub LoadTables(strHandle As String)
        MainCursorBusy()

        Try
            cmbTableName.Items.Clear()

            Dim odsSchema As DataSet = New DataSet

            ' The remote path is taken only when connected to a server other than "localhost";
            ' otherwise the preset is opened locally.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    ' Remote schema access needs the Administrator flag, the username ADMIN in any
                    ' letter case, or the QueryDatabase right; otherwise odsSchema stays empty.
                    If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase Then
                        Dim strDBinfo As String = GetDBinfo(GetPresetDatabase(strHandle, True))
                        odsSchema = frmMain.server.LoadTables(frmMain.serverSessionID, strDBinfo)
                        ' The rest of the method works on a copy of the DataSet the server
                        ' returned.
                        odsSchema = odsSchema.Copy
                    Else
                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    ' When the server does not answer, RemoteDie is called and the table list
                    ' stays empty.
                    RemoteDie()
                End If
            Else

                Dim lPreset As clsDBpreset = GetPresetDatabase(cmbHandle.Text, True)

                If lPreset IsNot Nothing Then
                    ' XML presets list only the file name of dbDB as their single table; odsSchema
                    ' stays empty, so the schema loop below is skipped.
                    If lPreset.dbDriver = DatabaseDriver.dbXML Then
                        cmbTableName.Items.Add((System.IO.Path.GetFileName(lPreset.dbDB)))
                    Else
                        If lOpenDatabase(cmbHandle.Text) Then
                            ' The schema table is copied before Close so its rows stay readable
                            ' after the connection is closed.
                            odsSchema.Tables.Add(localDatabase.SchemaTables.Copy)
                            localDatabase.Close()
                        Else
                            MessageBox.Show(localDatabase.ErrorMessage, "Load Tables [OpenDatase]", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                End If
            End If

            ' Only the first schema table is read. Rows whose TABLE_TYPE contains "TABLE" are
            ' kept, so "VIEW" rows are dropped, and a name already in the list is not added twice.
            ' The first entry then becomes the selection.
            If odsSchema.Tables.Count > 0 Then
                For i As Integer = 0 To odsSchema.Tables(0).Rows.Count - 1
                    If odsSchema.Tables(0).Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") Then
                        If cmbTableName.Items.Contains((odsSchema.Tables(0).Rows(i).Item("TABLE_NAME").ToString)) = False Then
                            cmbTableName.Items.Add(odsSchema.Tables(0).Rows(i).Item("TABLE_NAME").ToString)
                        End If
                    End If
                Next i
                If cmbTableName.Items.Count > 0 Then
                    cmbTableName.Text = CStr(cmbTableName.Items.Item(0))
                End If
            End If
            MainCursorDefault()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load Tables", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every path, so each refresh opens a fresh connection.
            localDatabase = Nothing
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the preset exists and PresetOpenDatabase succeeds. Otherwise it shows
    ''' gDatabaseError (or an empty message when there is no preset) and falls through to return
    ''' False.
    ''' </summary>
    Private Function lOpenDatabase(ByVal strHandle As String) As Boolean
        Try
            Dim zError As String = ""
            lPreset = GetPresetDatabase(strHandle, True)

            If lPreset IsNot Nothing Then
                localDatabase = New clsDatabase
                If PresetOpenDatabase(lPreset, localDatabase) = True Then
                    Return True
                Else
                    zError = gDatabaseError
                End If
            End If

            MessageBox.Show(zError, "lOpenDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "lOpenDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub picHandle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown
        ' The selection is saved before Focus and restored afterwards, so the context menu acts on
        ' the text the user had selected.
        Dim zSelectStart As Integer = cmbHandle.SelectionStart
        Dim zSelectLength As Integer = cmbHandle.SelectionLength

        cmbHandle.Focus()

        cmbHandle.SelectionStart = zSelectStart
        cmbHandle.SelectionLength = zSelectLength

        ' The menu from ContextPopupMenu is shown at the click point over the picture box that was
        ' pressed.
        Dim showCM1 As ContextMenuStrip = ContextPopupMenu(Me)
        showCM1.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picTableName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTableName.MouseDown
        Dim zSelectStart As Integer = cmbTableName.SelectionStart
        Dim zSelectLength As Integer = cmbTableName.SelectionLength

        cmbTableName.Focus()

        cmbTableName.SelectionStart = zSelectStart
        cmbTableName.SelectionLength = zSelectLength

        Dim showCM1 As ContextMenuStrip = ContextPopupMenu(Me)
        showCM1.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picOutputHandle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputHandle.MouseDown

        ' The output handle is a plain text box, so only focus is moved before the menu opens.
        txtOutputHandle.Focus()

        Dim showCM1 As ContextMenuStrip = ContextPopupMenu(Me)
        showCM1.Show(CType(sender, Control), e.Location)
    End Sub
End Class
