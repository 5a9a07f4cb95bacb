' Prepares the FTPS command settings form each time it loads, for one of three commands chosen by
' gCommandName: rename, download or upload. It first fills the security list and sets default
' values. It then shows only the controls and pages that the chosen command uses. Last, it copies
' saved settings from the shared gData string array into the controls, and each non-empty stored
' value replaces the default set earlier. The defaults must come before the restore so that saved
' values win over them.
Partial Friend Class frmCommandFTP
    Inherits System.Windows.Forms.Form

    Private Sub frmCommandFTPdownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With cmbSecurity
            .Items.Add("None")
            .Items.Add("Explicit")
            .Items.Add("ExplicitSSL")
            .Items.Add("ExplicitTLS")
            .Items.Add("ExplicitTLSC")
            .Items.Add("ExplicitTLSP")
            .Items.Add("Implicit")
        End With
        cmbCharSet.Text = "Default"
        cmbSecurityProtocol.Text = "Default"

        ' Any other command name changes no visibility and leaves cmbSecurity blank. In that case
        ' the list shows a value only if gData(19) holds one of its items.
        Select Case gCommandName
            Case "FTPSrename"
                picSecure.Visible = False
                picSecureUpload.Visible = False
                picIconRename.Visible = True
                chkAutoDelete.Visible = False
                chkRemoveDir.Visible = False
                chkKeepDirs.Visible = False
                picStableTime.Visible = False
                chkCheckStableTime.Visible = False
                txtStableTime.Visible = False
                lblStableTime.Visible = False
                pageSecurity.Visible = True
                pageSource.Visible = False
                pageSourceUpload.Visible = False
                pageDestination.Visible = False
                pageDestinationUpload.Visible = False
                ' Each of the three commands starts with Implicit security. A valid saved value in
                ' gData(19) replaces it further down.
                cmbSecurity.Text = "Implicit"
                chkSecurePassive.Visible = True
                pageRename.Visible = True
                lblTransferMode.Visible = False
                cmbTransferMode.Visible = False
                lblThrottle.Visible = False
                lblThrottle2.Visible = False
                picThrottle.Visible = False
                txtThrottle.Visible = False
            Case "FTPSdownload"
                picSecure.Visible = True
                picSecureUpload.Visible = False
                picIconRename.Visible = False
                chkAutoDelete.Visible = True
                chkRemoveDir.Visible = True
                chkKeepDirs.Visible = True
                picStableTime.Visible = True
                chkCheckStableTime.Visible = True
                txtStableTime.Visible = True
                lblStableTime.Visible = True
                pageSecurity.Visible = True
                pageSource.Visible = True
                pageSourceUpload.Visible = False
                pageDestination.Visible = True
                pageDestinationUpload.Visible = False
                cmbSecurity.Text = "Implicit"
                chkSecurePassive.Visible = True
                pageRename.Visible = False
                lblTransferMode.Visible = True
                cmbTransferMode.Visible = True
                lblThrottle.Visible = True
                lblThrottle2.Visible = True
                picThrottle.Visible = True
                txtThrottle.Visible = True
            Case "FTPSupload"
                picSecure.Visible = False
                picSecureUpload.Visible = True
                picIconRename.Visible = False
                chkAutoDelete.Visible = False
                chkRemoveDir.Visible = False
                chkKeepDirs.Visible = False
                picStableTime.Visible = False
                chkCheckStableTime.Visible = False
                txtStableTime.Visible = False
                lblStableTime.Visible = False
                pageSecurity.Visible = True
                pageSource.Visible = False
                pageSourceUpload.Visible = True
                pageDestination.Visible = False
                pageDestinationUpload.Visible = True
                cmbSecurity.Text = "Implicit"
                chkSecurePassive.Visible = True
                pageRename.Visible = False
                lblTransferMode.Visible = True
                cmbTransferMode.Visible = True
                lblThrottle.Visible = True
                lblThrottle2.Visible = True
                picThrottle.Visible = True
                txtThrottle.Visible = True
        End Select
        txtPort.Text = "990"
        cmbTransferMode.Text = "Image"
        cmbProxyType.Text = "None"

        If gData(19) = "Explict" Then
            gData(19) = "Explicit"
            gData(40) = "0"
        End If
        If gData(19) = "ExplicitControlOnly" Then
            gData(19) = "Explicit"
            gData(40) = "0"
        End If
        If gData(19) = "ImplicitControlOnly" Then
            gData(19) = "Implicit"
            gData(40) = "0"
        End If
        ' A non-empty value that is not in the list is ignored, and the per-command default stays
        ' selected.
        If gData(19) <> "" Then
            If cmbSecurity.Items.Contains(gData(19)) = True Then
                cmbSecurity.Text = gData(19)
            End If
        End If
        ' A stored string is assigned straight to Checked, so it goes through Visual Basic's
        ' implicit String-to-Boolean conversion; "True" or "False" work, but text that is not a
        ' Boolean raises InvalidCastException. An empty value leaves the checkbox as it is.
        If gData(20) <> "" Then chkIgnoreCA.Checked = gData(20)
        If gData(21) <> "" Then chkIgnoreName.Checked = gData(21)

        If gData(11) <> "" Then txtTimeout.Text = gData(11)
        If gData(12) <> "" Then txtRetries.Text = gData(12)
        If gData(13) <> "" Then cmbTransferMode.Text = gData(13)
        If gData(14) <> "" Then chkPassive.Checked = gData(14)
        If gData(15) <> "" Then chkRemoveDir.Checked = gData(15)
        If gData(16) <> "" Then chkAutoDelete.Checked = gData(16)
        If gData(17) <> "" Then chkKeepDirs.Checked = gData(17)
        If gData(18) <> "" Then chkCreateLogfile.Checked = gData(18)

        If gData(28) <> "" Then txtThrottle.Text = gData(28)
        If gData(23) <> "" Then cmbProxyType.Text = gData(23)
        ' These text fields are assigned without an empty check, so an empty stored value clears
        ' them. This differs from the guarded fields, such as the proxy port.
        txtProxyHost.Text = gData(24)
        If gData(25) <> "" Then txtProxyPort.Text = gData(25)
        txtProxyUsername.Text = gData(26)
        txtProxyPassword.Text = gData(27)

        txtHostname.Text = gData(0)
        txtUsername.Text = gData(1)
        txtPassword.Text = gData(2)
        If gData(3) <> "" Then txtPort.Text = gData(3)
        ' Slots 4 to 9 of gData mean different things for each command. Rename uses slots 4 and 5
        ' as the source and target names. Download uses slots 4 to 9. Upload uses slots 4 to 7.
        Select Case gCommandName
            Case "FTPSrename"
                txtRenameSource.Text = gData(4)
                txtRenameDestination.Text = gData(5)
            Case "FTPSdownload"
                txtRootPath.Text = gData(4)
                If gData(5) <> "" Then txtSearchPattern.Text = gData(5)
                If gData(6) <> "" Then chkIncludeSubdir.Checked = gData(6)
                If gData(7) <> "" Then chkProcesAllFiles.Checked = gData(7)
                txtDestinationFolder.Text = gData(8)
                ' Only the exact string "OVERWRITE" selects overwrite. Any other value, including
                ' an empty one, selects skip.
                If gData(9) = "OVERWRITE" Then
                    optOverwriteOverwrite.Checked = True
                Else
                    optOverwriteSkip.Checked = True
                End If
            Case "FTPSupload"
                txtSourceUpload.Text = gData(4)
                txtDestinationUpload.Text = gData(5)
                If gData(6) <> "" Then chkCreateDirUpload.Checked = gData(6)
                txtDestinationFilename.Text = gData(7)
        End Select

        txtLogfile.Text = gData(29)
        If gData(30) <> "" Then chkCheckStableTime.Checked = gData(30)
        If gData(31) <> "" Then txtStableTime.Text = gData(31)

        ' Only "LocalMachine" selects the machine certificate store. Any other value, including an
        ' empty one, falls back to the current user's store.
        Select Case gData(32)
            Case "LocalMachine"
                optLocalMachine.Checked = True
            Case Else
                optCurrentUser.Checked = True
        End Select
        txtCertificate.Text = gData(33)
        If gData(34) <> "" Then chkSecurePassive.Checked = gData(34)
        If gData(35) <> "" Then chkRename.Checked = gData(35)
        txtTempfile.Text = gData(36)
        If gData(37) <> "" Then chkGenerateFilename.Checked = gData(37)
        If gData(38) <> "" Then cmbCharSet.Text = gData(38)
        If gData(39) <> "" Then cmbSecurityProtocol.Text = gData(39)
        ' This can only be "0" when gData(19) held one of the older security values mapped above.
        ' Otherwise it is the saved encrypt-data setting.
        If gData(40) <> "" Then chkEncryptData.Checked = gData(40)
        If gData(41) <> "" Then chkSkipExisting.Checked = gData(41)
    End Sub
End Class
