Partial Public Class frmMain

    ''' <summary>
    ''' Shows the number of transactions since the last start of the open daemon (the daemon keeps
    ''' it in the registry under Daemon&lt;n&gt;) or, remotely, of the open daemon or pool as the
    ''' server counts them.
    ''' </summary>
    Friend Sub UpdateTransactions()
        Try
            Dim value As Object
            If gRemoteConnected And lRemoteServer <> "localhost" Then
                value = server.Task(serverSessionID, "gettransactions", {If(gActivePool Is Nothing, dInstance, gActivePool.varName)})
            Else
                Dim regKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, False)
                value = If(regKey Is Nothing, Nothing, regKey.GetValue("Transactions"))
            End If
            tsMainTransactions.Text = If(value Is Nothing OrElse value.ToString.Trim = "", "0", value.ToString)
        Catch ex As Exception
            tsMainTransactions.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Lists the remote servers saved in servers.dat (by frmConnect: name, description, port) under
    ''' the remote-server button; choosing one connects to it at once (RemoteConnect's quick connect).
    ''' </summary>
    Friend Sub UpdateRemoteServerList()
        Try
            tsMainRemoteControl.DropDownItems.Clear()
            If FileExists(Application.StartupPath & "\servers.dat") Then
                For Each line As String In IO.File.ReadAllLines(Application.StartupPath & "\servers.dat", System.Text.Encoding.Default)
                    If line = "" Then Continue For
                    Dim fields() As String = Split(line, MASTER_SEP_7, -1, CompareMethod.Text)
                    ReDim Preserve fields(2)
                    Dim item As ToolStripItem = tsMainRemoteControl.DropDownItems.Add(fields(0) & If(fields(2) <> "", ":" & fields(2), ""))
                    item.ToolTipText = fields(1)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsMainRemoteControl_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMainRemoteControl.DropDownItemClicked
        lRemoteServer = e.ClickedItem.Text
        RemoteConnect(True, False)
    End Sub

End Class
