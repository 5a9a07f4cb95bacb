''' <summary>
''' Starts a backup with an optional protect flag and a description. When connected to a remote
''' server other than localhost and it answers, the server runs the backup using the main form's
''' directory and schedule values. If it does not answer, RemoteDie is called. Otherwise the backup
''' runs locally.
''' </summary>
Public Class frmMakeBackup

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click

        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            If RemoteAlive() = True Then
                frmMessage.lbMessage.Text = "Making Auto-backup....."

                frmMessage.Show()
                frmMessage.Refresh()

                ' The protect choice is sent as text, "1" or "0"; any reply other than "1" counts
                ' as a failure.
                Dim sAux As String = "0"
                If chkProtect.Checked = True Then
                    sAux = "1"
                End If

                If frmMain.server.Task(frmMain.serverSessionID, "autobackup", {frmMain.txtBackupDirectory.Text, frmMain.cmbAutoBackup.Text, sAux, txtDescription.Text}) <> "1" Then
                    MessageBox.Show("Error running AutoBackup on remote server [" & frmMain.lRemoteServer & "]!", "AutoBackup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                MessageHide(True)
            Else
                RemoteDie()
            End If
        Else

            DoAutoBackup(chkProtect.Checked, txtDescription.Text)

        End If

        Me.Close()

    End Sub

End Class
