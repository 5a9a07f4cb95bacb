Partial Public Class frmMain

    ''' <summary>
    ''' Shows the daemon's number of transactions since its last start (the daemon keeps it in the
    ''' registry under Daemon&lt;n&gt;; a remote daemon's value is asked from the server).
    ''' </summary>
    Friend Sub UpdateTransactions()
        Try
            Dim key As String = "Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance
            Dim value As Object
            If gRemoteConnected And lRemoteServer <> "localhost" Then
                value = server.Task(serverSessionID, "registryload", {key, "Transactions"})
            Else
                Dim regKey = My.Computer.Registry.LocalMachine.OpenSubKey(key, False)
                value = If(regKey Is Nothing, Nothing, regKey.GetValue("Transactions"))
            End If
            tsMainTransactions.Text = If(value Is Nothing OrElse value.ToString = "", "0", value.ToString)
        Catch ex As Exception
            tsMainTransactions.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Lists the remote servers saved in servers.dat (by frmConnect) on the connect button.
    ''' </summary>
    Friend Sub UpdateRemoteServerList()
        Try
            Dim names As New List(Of String)
            If FileExists(Application.StartupPath & "\servers.dat") Then
                For Each line As String In IO.File.ReadAllLines(Application.StartupPath & "\servers.dat", System.Text.Encoding.Default)
                    If line <> "" Then names.Add(Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(0))
                Next
            End If
            cmdRemoteConnect.ToolTipText = "Connect Remote Computer" & If(names.Count > 0, vbCrLf & String.Join(vbCrLf, names), "")
        Catch ex As Exception
        End Try
    End Sub

End Class
