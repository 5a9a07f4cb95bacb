''' <summary>
''' OK (cmdYes) makes InstallServices add the inbound rule for the remote-control port; Cancel
''' (cmdNo) leaves the firewall without it.
''' </summary>
Public Class frmInstallFirewallRule

    Private Sub frmInstallFirewallRule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblInfo.Text = "Allow remote control of this server through the firewall?" & vbNewLine & vbNewLine &
                       "This adds the inbound rule [" & gInfo.ServiceName & "rc] for TCP port " & gInfo.RemoteControlPort & "."
    End Sub

End Class
