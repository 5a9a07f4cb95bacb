' Presents a dialog for editing the settings of a remote-copy command, which are held in the
' shared string array gData at fixed indices 0 to 13. Load fills the protocol and firewall combo
' boxes from the IPWorks enum names and then copies each stored value into its control, keeping
' the control's default when a value is empty. OK checks the four required fields, rebuilds gData
' in the same index order and closes the dialog with DialogResult.OK. The picture-box handlers and
' the firewall selection handler only adjust the UI while it is being edited.
Imports nsoftware.IPWorks

Friend Class frmCommandRCP

    Private Sub frmCommandRegEdit_Load(sender As Object, e As EventArgs) Handles Me.Load

        cmbProtocol.Items.Clear()
        cmbProtocol.Items.Add(RcpProtocols.raHTTP.ToString)
        cmbProtocol.Items.Add(RcpProtocols.raHTTPS.ToString)
        cmbProtocol.Text = RcpProtocols.raHTTP.ToString

        cmbFirewall.Items.Clear()
        cmbFirewall.Items.Add(FirewallTypes.fwNone.ToString)
        cmbFirewall.Items.Add(FirewallTypes.fwSOCKS4.ToString)
        cmbFirewall.Items.Add(FirewallTypes.fwSOCKS5.ToString)
        cmbFirewall.Items.Add(FirewallTypes.fwTunnel.ToString)
        cmbFirewall.Text = FirewallTypes.fwNone.ToString

        'Properties
        txtHostname.Text = gData(0)

        If gData(1) <> "" Then
            txtTimeout.Text = gData(1)
        End If

        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)
        txtLocalFile.Text = gData(4)
        txtRemoteFile.Text = gData(5)

        If gData(6) <> "" Then
            ' Any non-empty value other than "GET" selects PUT; an empty value leaves both options
            ' as the designer set them.
            If gData(6) = "GET" Then
                optGet.Checked = True
            Else
                optPut.Checked = True
            End If
        End If

        If gData(7) <> "" Then
            cmbProtocol.Text = gData(7)
        End If

        'Firewall
        If gData(8) <> "" Then chkFirewallAutodetect.Checked = CBool(gData(8))
        If gData(9) <> "" Then cmbFirewall.Text = gData(9)
        txtFWhostname.Text = gData(10)
        ' The saved port is applied after the firewall type, because setting cmbFirewall.Text
        ' above can raise SelectedIndexChanged and write a default port that this line then
        ' replaces.
        If gData(11) <> "" Then txtFWport.Text = gData(11)
        txtFWusername.Text = gData(12)
        txtFWpassword.Text = gData(13)

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        'Properties
        If txtHostname.Text = "" Then
            ErrorProvider1.SetError(txtHostname, "Hostname not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtHostname, "")
        End If

        If txtTimeout.Text = "" Then
            ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTimeout, "")
        End If

        If txtLocalFile.Text = "" Then
            ErrorProvider1.SetError(txtLocalFile, "Local file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtLocalFile, "")
        End If

        If txtRemoteFile.Text = "" Then
            ErrorProvider1.SetError(txtRemoteFile, "Remote file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRemoteFile, "")
        End If

        ' ReDim without Preserve discards every earlier value, so all 14 entries are written again
        ' below in the order Load reads them.
        ReDim gData(13)

        'Properties
        gData(0) = txtHostname.Text
        gData(1) = txtTimeout.Text
        gData(2) = txtUsername.Text
        ' The same marker is appended to both password fields (indices 3 and 13).
        gData(3) = txtPassword.Text & "_$PW$_"
        gData(4) = txtLocalFile.Text
        gData(5) = txtRemoteFile.Text

        If optGet.Checked Then
            gData(6) = "GET"
        Else
            gData(6) = "PUT"
        End If

        gData(7) = cmbProtocol.Text

        'Firewall
        If chkFirewallAutodetect.Checked Then
            ' Stored as "1" or "0" so Load can read it back through CBool.
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        gData(9) = cmbFirewall.Text
        gData(10) = txtFWhostname.Text
        gData(11) = txtFWport.Text
        gData(12) = txtFWusername.Text
        gData(13) = txtFWpassword.Text & "_$PW$_"

        ' Setting DialogResult on a modally shown form closes it and returns this value to the
        ' caller.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseLocalFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseLocalFile.Click

        ' With GET selected the local path is chosen through a save dialog, otherwise through an
        ' open dialog.
        If optGet.Checked Then
            With SaveFileDialog1
                .Filter = "All files|*.*"
                ' Paths with invalid characters are skipped, because GetDirectoryName would throw
                ' on them; for "C:\data\out.bin" the dialog starts in "C:\data" with "out.bin"
                ' already filled in.
                If txtLocalFile.Text <> "" And txtLocalFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                    .InitialDirectory = System.IO.Path.GetDirectoryName(txtLocalFile.Text)
                    .FileName = System.IO.Path.GetFileName(txtLocalFile.Text)
                Else
                    .FileName = ""
                End If

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtLocalFile.Text = .FileName
                End If
            End With
        Else
            With OpenFileDialog1
                If txtLocalFile.Text <> "" And txtLocalFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                    .InitialDirectory = System.IO.Path.GetDirectoryName(txtLocalFile.Text)
                    .FileName = System.IO.Path.GetFileName(txtLocalFile.Text)
                Else
                    .FileName = ""
                End If

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtLocalFile.Text = .FileName
                End If
            End With
        End If

    End Sub

    Private Sub picHostname_MouseDown(sender As Object, e As MouseEventArgs) Handles picHostname.MouseDown

        ' Focus moves to the matching text box before the menu from ContextPopupMenu opens at the
        ' click point, which is given relative to the picture box; every handler below follows
        ' this same pattern for its own field.
        txtHostname.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picLocalFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picLocalFile.MouseDown

        txtLocalFile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown

        txtPassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRemoteFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoteFile.MouseDown

        txtRemoteFile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown

        txtTimeout.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown

        txtUsername.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picFWhostname_MouseDown(sender As Object, e As MouseEventArgs) Handles picFWhostname.MouseDown

        txtFWhostname.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picFWpassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picFWpassword.MouseDown

        txtFWpassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picFWport_MouseDown(sender As Object, e As MouseEventArgs) Handles picFWport.MouseDown

        txtFWport.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picFWusername_MouseDown(sender As Object, e As MouseEventArgs) Handles picFWusername.MouseDown

        txtFWusername.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' Selecting a firewall type fills in its usual port: 1080 for SOCKS4 and SOCKS5, 80 for
    ''' Tunnel, and fwNone leaves the current port as it is.
    ''' </summary>
    Private Sub cmbFirewall_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFirewall.SelectedIndexChanged

        With cmbFirewall.Text
            Select Case .ToString
                Case FirewallTypes.fwNone.ToString
                Case FirewallTypes.fwSOCKS4.ToString
                    txtFWport.Text = "1080"
                Case FirewallTypes.fwSOCKS5.ToString
                    txtFWport.Text = "1080"
                Case FirewallTypes.fwTunnel.ToString
                    txtFWport.Text = "80"
            End Select
        End With

    End Sub

End Class
