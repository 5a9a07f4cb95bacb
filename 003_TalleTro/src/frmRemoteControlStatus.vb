''' <summary>
''' Shows the sessions reported by a remote-control service in a grid and lets administrators unlock
''' one of them. The data comes from either of two places. When a remote server other than
''' "localhost" is connected, it comes from server Task calls. Otherwise it is exchanged through
''' registry values under the product key, which another process reads and answers. The load handler
''' decides who gets the unlock menu. RefreshStatus rebuilds the grid, and cmUnlock_Click sends the
''' selected row's first three cells as the unlock request and then refreshes on success.
''' </summary>
Public Class frmRemoteControlStatus

    Private Sub frmRemoteControlStatus_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If Not gActiveAccount Is Nothing Then
                ' The name check ignores case, so "admin" also qualifies. With no active account
                ' at all, the menu is attached as well.
                If gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator = True Then
                    gridStatus.ContextMenuStrip = cmMain
                Else
                    gridStatus.ContextMenuStrip = Nothing
                End If
            Else
                gridStatus.ContextMenuStrip = cmMain
            End If

            RefreshStatus()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RefreshStatus()
        Try
            ' Rows are cleared first, so each call fully replaces the grid rather than appending
            ' to it.
            gridStatus.Rows.Clear()
            Dim sServerContent As String = ""

            If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                ' RemoteDie is called when the server does not answer, and the grid then stays
                ' empty.
                If RemoteAlive() Then
                    lblCaption.Text = "Remote Control Users - " & frmMain.lRemoteServer
                    sServerContent = frmMain.server.Task(frmMain.serverSessionID, "getlogonstatus", Nothing)
                Else
                    RemoteDie()
                End If
            Else
                lblCaption.Text = "Remote Control Users - localhost"

                Dim regvalue As Object = Nothing
                ' A missing key makes OpenSubKey return Nothing, so GetValue throws and is caught
                ' here, leaving regvalue as Nothing.
                Try
                    regvalue = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False).GetValue("RemoteStatusInfoLocal")
                Catch ex As Exception

                End Try
                If Not regvalue Is Nothing Then
                    ' The separator is appended so the second value starts a new entry. If only
                    ' this value exists, the trailing separator yields an empty last entry, which
                    ' is skipped below.
                    sServerContent = regvalue.ToString & "]#["
                End If
                Try
                    regvalue = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False).GetValue("RemoteStatusInfo")
                Catch ex As Exception

                End Try
                If Not regvalue Is Nothing Then
                    sServerContent &= regvalue.ToString
                End If

            End If

            If sServerContent <> "" Then
                Dim sServerArray() As String
                ' Splitting "a]#[b]#[" gives "a", "b" and "", so empty entries must be filtered.
                sServerArray = Split(sServerContent, "]#[", , vbTextCompare)
                For Each sEntry In sServerArray
                    If sEntry <> "" Then
                        Dim row As New DataGridViewRow

                        Dim textboxcell As New DataGridViewTextBoxCell
                        Dim textboxcell2 As New DataGridViewTextBoxCell
                        Dim textboxcell3 As New DataGridViewTextBoxCell
                        Dim textboxcell4 As New DataGridViewTextBoxCell

                        ' Each entry must hold at least four MASTER_SEP_7-separated fields. With
                        ' fewer, the index throws, the catch shows the message, and rows added
                        ' before it remain.
                        textboxcell.Value = Split(sEntry, MASTER_SEP_7, , vbTextCompare)(0)
                        textboxcell2.Value = Split(sEntry, MASTER_SEP_7, , vbTextCompare)(1)
                        textboxcell3.Value = Split(sEntry, MASTER_SEP_7, , vbTextCompare)(2)
                        textboxcell4.Value = Split(sEntry, MASTER_SEP_7, , vbTextCompare)(3)

                        row.Cells.Add(textboxcell)
                        row.Cells.Add(textboxcell2)
                        row.Cells.Add(textboxcell3)
                        row.Cells.Add(textboxcell4)

                        gridStatus.Rows.Add(row)
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Manual refresh, reusing the same path as the load handler.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        RefreshStatus()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmUnlock_Click(sender As Object, e As EventArgs) Handles cmUnlock.Click
        Try
            ' The cursor is set busy only after confirmation, and the Finally block restores it on
            ' every path, including No.
            If MessageBox.Show("Are you sure you want to unlock the user?", "Unlock User", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                MainCursorBusy()
                If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        ' Appending "" turns a Nothing cell into an empty string before sending.
                        ' The server signals success with "1", and any other reply counts as
                        ' failure.
                        If frmMain.server.Task(frmMain.serverSessionID, "unlockuser", {(CType(gridStatus.SelectedRows(0).Cells(0).Value, String) & "").ToString, (CType(gridStatus.SelectedRows(0).Cells(1).Value, String) & "").ToString, (CType(gridStatus.SelectedRows(0).Cells(2).Value, String) & "").ToString}) = "1" Then
                            MessageBox.Show("User unlocked successfully!", "Unlock User", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            RefreshStatus()
                        Else
                            MessageBox.Show("Unlock failed!", "Unlock User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        RemoteDie()
                    End If
                Else
                    ' The local request uses the same separator and field order as the status
                    ' entries, which is user, then the second and third grid columns.
                    Dim sRequest As String = (CType(gridStatus.SelectedRows(0).Cells(0).Value, String) & "").ToString & MASTER_SEP_7 & (CType(gridStatus.SelectedRows(0).Cells(1).Value, String) & "").ToString & MASTER_SEP_7 & (CType(gridStatus.SelectedRows(0).Cells(2).Value, String) & "").ToString
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusUnlock", sRequest)

                    Dim regvalue = ReadUnlockValue()
                    ' Wait for the other process to answer. It replaces the request it was given,
                    ' so the loop polls every 100 ms until the value no longer matches, for at most
                    ' 15 seconds, as long as the pool start and stop wait; a request still unanswered
                    ' then is reported as failed and cleared below.
                    ' MainDoEvents keeps the form responsive while waiting.
                    Dim dtTimeout As Date = Now.AddSeconds(15)
                    Do While regvalue.ToString = sRequest And Now < dtTimeout
                        Threading.Thread.Sleep(100)
                        MainDoEvents()
                        regvalue = ReadUnlockValue()
                    Loop

                    ' "ok" and "error" are the answers recognised. Anything else, including the
                    ' unchanged request after a timeout, is shown raw.
                    Select Case regvalue.ToString
                        Case "ok"
                            MessageBox.Show("User unlocked successfully!", "Unlock User", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            RefreshStatus()
                        Case "error"
                            MessageBox.Show("Unlock failed!", "Unlock User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Case Else
                            MessageBox.Show("Unlock failed!" & vbNewLine & vbNewLine & "An unknown error occured!" & vbNewLine & vbNewLine & regvalue.ToString, "Unlock User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Select
                    ' Clearing the value afterwards means the next unlock starts from an empty
                    ' slot rather than a stale answer.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusUnlock", "")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unlock User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' The key is opened read-only and disposed on every poll. If the key is missing,
    ''' Nothing.GetValue throws into the caller's catch.
    ''' </summary>
    Private Function ReadUnlockValue() As Object
        Using key = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False)
            Return key.GetValue("RemoteStatusUnlock")
        End Using
    End Function

    Private Sub gridStatus_SelectionChanged(sender As Object, e As EventArgs) Handles gridStatus.SelectionChanged
        ' Keeping the item disabled without a selection ensures SelectedRows(0) exists when the
        ' unlock handler runs from the menu.
        If gridStatus.SelectedRows.Count > 0 Then
            cmUnlock.Enabled = True
        Else
            cmUnlock.Enabled = False
        End If
    End Sub
End Class
