''' <summary>
''' Dialog for editing a three-part entry of server, status and message. On load it fills the server
''' and status drop-downs from the WEB database, through the remote server session or a local
''' connection, then pre-fills all three fields from garrData. On OK it requires a server and a
''' status, joins the three values with MASTER_SEP_5 into gData, and stores message line breaks as
''' MASTER_SEP_M. Load reverses that line-break encoding, so a saved message comes back with the
''' same lines. Clicking a picture box focuses its field and shows the shared context menu.
''' </summary>
Public Class frmCommandProcesMonitor

    Private Sub frmCommandProcesMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists are filled before the texts are set; garrData must hold at least three entries, or
        ' the indexing fails.
        LoadInfo()
        cmbServer.Text = garrData(0)
        cmbStatus.Text = garrData(1)
        txtMessage.Text = Replace(garrData(2), MASTER_SEP_M, vbNewLine)
    End Sub


    Private Sub LoadInfo()
        Try
            ' Clearing first keeps a repeated call from duplicating the list entries.
            Me.cmbServer.Items.Clear()
            Me.cmbStatus.Items.Clear()
            ' The remote path is used only when connected and the remote server is not
            ' "localhost"; otherwise the local WEB connection is used.
            If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim lDS As DataSet
                    Dim lConnection As String = GetDBinfo(gDatabasePresets("WEB"))
                    ' Only enabled servers are listed, sorted by name.
                    lDS = frmMain.server.QueryDatabase(frmMain.serverSessionID, lConnection, "SELECT colName FROM WEB_PROCESMONITOR_SERVERS WHERE colEnabled='1' ORDER BY colName")
                    For Each dr As DataRow In lDS.Tables(0).Rows
                        Me.cmbServer.Items.Add(dr("colName").ToString)
                    Next
                    lDS = frmMain.server.QueryDatabase(frmMain.serverSessionID, lConnection, "SELECT colName FROM WEB_PROCESMONITOR_STATUS ORDER BY colName")
                    For Each dr As DataRow In lDS.Tables(0).Rows
                        Me.cmbStatus.Items.Add(dr("colName").ToString)
                    Next
                Else
                    ' When the remote server does not answer, both lists stay empty.
                    RemoteDie()
                End If 'RemoteAlive
            Else
                ' If the local database cannot be opened, both lists stay empty and no message is
                ' shown.
                If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                    If gDatabase("WEB").Query("SELECT colName FROM WEB_PROCESMONITOR_SERVERS WHERE colEnabled='1' ORDER BY colName") Then
                        If gDatabase("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            For Each dr As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                                Me.cmbServer.Items.Add(dr("colName").ToString)
                            Next
                        End If
                    Else
                        ' A failed server query is reported, but the status query still runs.
                        MessageBox.Show(gDatabase("WEB").ErrorMessage, "Load Servers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If 'gDatabase
                    If gDatabase("WEB").Query("SELECT colName FROM WEB_PROCESMONITOR_STATUS ORDER BY colName") Then
                        If gDatabase("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            For Each dr As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                                Me.cmbStatus.Items.Add(dr("colName").ToString)
                            Next
                        End If
                    Else
                        MessageBox.Show(gDatabase("WEB").ErrorMessage, "Load Servers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If 'gDatabase

                End If 'OpenWEBDatabase
            End If
        Catch ex As Exception
            ' Any exception ends loading, so one or both lists may be left partly filled.
            MessageBox.Show(ex.Message, "Load Servers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub 'LoadInfo
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'Close
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Server is checked first, so an empty server exits before the status marker is updated.
        If cmbServer.Text = "" Then
            ErrorProvider1.SetError(cmbServer, "Server not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbServer, "")
        End If

        If cmbStatus.Text = "" Then
            ErrorProvider1.SetError(cmbStatus, "Status not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbStatus, "")
        End If

        ' For example, server "S1", status "Done" and message lines "a" and "b" give "S1", SEP_5,
        ' "Done", SEP_5, "a", SEP_M, "b".
        gData = cmbServer.Text & MASTER_SEP_5
        gData &= cmbStatus.Text & MASTER_SEP_5
        gData &= Replace(txtMessage.Text, vbNewLine, MASTER_SEP_M)

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub picServer_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picServer.MouseDown
        With cmbServer
            ' The selection is saved and restored so focusing the combo box does not change what
            ' the user had selected.
            Dim selectionStart As Integer = .SelectionStart
            Dim selectionLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = selectionStart
            .SelectionLength = selectionLength
        End With
        ' The menu opens at the click point, relative to the clicked picture box.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picStatus_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStatus.MouseDown
        With cmbStatus
            Dim selectionStart As Integer = .SelectionStart
            Dim selectionLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = selectionStart
            .SelectionLength = selectionLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picMessage_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMessage.MouseDown
        With txtMessage
            ' The message box is only focused; its selection is not saved or restored.
            .Focus()
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class 'frmCommandProcesMonitor
