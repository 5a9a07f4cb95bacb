''' <summary>
''' Shows a dialog that lists the tables of a preset database and, once a table is picked, collects
''' that table's columns as clsVisualExporterSource items in cColumns. LoadTables must run first: it
''' stores the preset handle in lHandle, and LoadColumns reuses it. Each method takes one of two
''' paths. It calls the remote server when a remote session to a non-localhost server is active and
''' the account may query. Otherwise it opens a local clsDatabase through lOpenDatabase and discards
''' it afterwards. Changing the combo box selection reloads the columns, and OK and Cancel only set
''' the dialog result.
''' </summary>
Public Class frmCommandVeLoadSource

    Private lPreset As clsDBpreset
    ''' <summary>
    ''' Replaced in lOpenDatabase and set to Nothing after each local query, so it holds an open
    ''' connection only between those steps.
    ''' </summary>
    Private localDatabase As New clsDatabase
    ''' <summary>
    ''' Rebuilt on every LoadColumns call, so it holds only the columns of the last selected table.
    ''' </summary>
    Public cColumns As New Collection
    ''' <summary>
    ''' Set by LoadTables; LoadColumns has no handle of its own and depends on this.
    ''' </summary>
    Private lHandle As String = ""

    Public Function LoadTables(ByVal strHandle As String) As Boolean
        Dim oTs As DataSet
        MainCursorBusy()
        Try
            oTs = New DataSet
            lHandle = strHandle
            ' A remote session to localhost falls through to the local path.
            If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                'Check to see if the active account has the privilege to execute a remote query
                If RemoteAlive() Then
                    ' Any one of these allows the query: the administrator flag, a username of
                    ' ADMIN in any letter case, or the QueryDatabase right. If none holds, oTs
                    ' stays empty and the function still returns True with no tables added.
                    If gActiveAccount.Administrator = True Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase = True Then
                        sbInfo.Text = "Retrieving table information, please wait..."
                        Me.StatusStrip1.Refresh()
                        Dim strDatabasePara As String = GetDBinfo(GetPresetDatabase(strHandle, True))
                        ' Copy gives this form its own DataSet rather than the server's instance.
                        oTs = frmMain.server.LoadTables(frmMain.serverSessionID, strDatabasePara).Copy
                    Else
                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    RemoteDie()
                End If
            Else
                ' The result is unused here because lOpenDatabase looks the preset up again.
                GetPresetDatabase(strHandle, True)
                If lOpenDatabase(strHandle) = True Then
                    sbInfo.Text = "Retrieving table information, please wait..."
                    Me.StatusStrip1.Refresh()
                    oTs.Tables.Add(localDatabase.SchemaTables.Copy)
                    localDatabase.Close()
                Else
                    ' No message is shown here because lOpenDatabase has already reported the
                    ' error. The Finally block still restores the cursor.
                    LoadTables = False
                    Exit Function
                End If
                localDatabase = Nothing
            End If
            If oTs.Tables.Count > 0 Then

                For tb As Integer = 0 To oTs.Tables(0).Rows.Count - 1
                    ' Rows are kept when TABLE_TYPE contains "TABLE", so "BASE TABLE" passes but
                    ' "VIEW" does not. Names already in the list are skipped because the items are
                    ' never cleared between calls.
                    If oTs.Tables(0).Rows(tb)("TABLE_TYPE").ToString.Contains("TABLE") Then
                        If Not cmbTables.Items.Contains(oTs.Tables(0).Rows(tb)("TABLE_NAME").ToString) Then
                            cmbTables.Items.Add(oTs.Tables(0).Rows(tb)("TABLE_NAME").ToString)

                        End If
                    End If

                Next
            End If

            If cmbTables.Items.Count > 0 Then
                ' Preselects the first table so the combo box never starts blank when tables
                ' exist.
                cmbTables.Text = cmbTables.Items.Item(0)
            End If


            MainCursorDefault()
            sbInfo.Text = ""
            LoadTables = True
        Catch ex As Exception
            ' After an exception the function returns its default of False.
            MessageBox.Show(ex.Message, "Load Tables", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
            sbInfo.Text = ""
        End Try
    End Function

    Private Sub LoadColumns(ByVal strTable As String)
        MainCursorBusy()
        Try
            Dim oTs As New DataSet
            cColumns = New Collection
            sbInfo.Text = "Connecting, please wait..."
            Me.StatusStrip1.Refresh()

            If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                'Check to see if the active account has the privilege to execute a remote query
                If RemoteAlive() Then
                    If gActiveAccount.Administrator = True Or gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.QueryDatabase = True Then
                        sbInfo.Text = "Retrieving column information, please wait..."
                        Me.StatusStrip1.Refresh()
                        Dim strDatabasePara As String = GetDBinfo(GetPresetDatabase(lHandle, True))
                        oTs = frmMain.server.LoadColumns(frmMain.serverSessionID, strDatabasePara, strTable).Copy
                    Else
                        MessageBox.Show("You do not have enough priviliges to execute remote queries!", "Query Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    RemoteDie()
                    ' Leaving through GoTo still runs the Finally block, so the cursor and status
                    ' text are reset, and cColumns is left empty.
                    GoTo DirectMySQLExport
                End If
            Else
                If lOpenDatabase(lHandle) = True Then
                    sbInfo.Text = "Retrieving column information, please wait..."
                    Me.StatusStrip1.Refresh()
                    oTs.Tables.Add(localDatabase.SchemaColumns(strTable).Copy)
                    localDatabase.Close()
                End If
                localDatabase = Nothing
            End If
            ' Each schema row becomes one source entry, in the order the schema returns them.
            For col As Integer = 0 To oTs.Tables(0).Rows.Count - 1
                Dim nVeSource As New clsVisualExporterSource
                nVeSource.ColumnName = oTs.Tables(0).Rows(col)("COLUMN_NAME").ToString
                nVeSource.ColumnType = oTs.Tables(0).Rows(col)("DATA_TYPE").ToString
                cColumns.Add(nVeSource)
            Next
            lblInfo.Text = cmbTables.Text & " contains " & cColumns.Count.ToString & " columns"
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load Columns", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            MainCursorDefault()
            sbInfo.Text = ""
        End Try
DirectMySQLExport:


    End Sub

    ''' <summary>
    ''' Returns True only when the preset exists and PresetOpenDatabase succeeds. Every other case
    ''' shows a message box and returns the default False.
    ''' </summary>
    Private Function lOpenDatabase(ByVal strHandle As String) As Boolean
        Try
            Dim strError As String = ""
            lPreset = GetPresetDatabase(strHandle, True)
            If lPreset IsNot Nothing Then
                localDatabase = New clsDatabase
                If PresetOpenDatabase(lPreset, localDatabase) = True Then
                    lOpenDatabase = True
                    Exit Function
                Else
                    strError = gDatabaseError
                End If
            End If
            MessageBox.Show(strError, "lOpenDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "lOpenDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmbTables_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTables.SelectedIndexChanged
        ' Runs on every selection change and replaces cColumns with the newly chosen table's
        ' columns.
        LoadColumns(cmbTables.Text)
    End Sub
End Class
