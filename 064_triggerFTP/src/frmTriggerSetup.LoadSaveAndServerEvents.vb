' A settings dialog for one FTP or SFTP trigger that moves values between the shared positional
' string array gData and the form's controls. On load, each of the 41 fields is read into its
' control; legacy security names and badly sized algorithm masks are rewritten in gData itself, so
' Cancel leaves those edits in place. OK calls SaveSettings, which rebuilds gData from the
' controls and stores flags as "1"/"0" strings that load reads back with CBool. The other handlers
' show, hide or enable dependent controls. The picture-box handlers focus a text box and open the
' shared context menu.
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Toolkit
Imports triggerFTP.modCommon
Imports triggerFTP.modEncryption
Imports triggerFTP.modGeneral

Partial Friend Class frmTriggerSetup
	Inherits System.Windows.Forms.Form

    Private Sub frmCommandFTPdownload_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Any failing statement below, such as CBool on a non-numeric string or Substring past the
        ' end of a short value, is skipped, and the load continues with that control left at its
        ' earlier value.
        On Error Resume Next

        'names 
        'data(0) = Trigger_Name
        'data(1) = Host_Name
        'data(2) = UserName
        'data(3) = Password
        'data(4) = Port
        'data(5) = Root_Path
        'data(6) = Search_Pattern
        'data(7) = Include_Sub_Directories
        'data(8) = timeout
        'data(9) = passive
        'data(10) = logging 
        'data(11) = logfile
        'data(12) = security 
        'data(13) = ignore ssl cert errors
        'data(14) = ignore SSL cert name mismatches
        'data(15) = auto adjust allowed ciphers
        'data(16) = use certificate store from current user or local machine
        'data(17) = certificate to use from certificate store
        'data(18) = proxy type
        'data(19) = proxy host
        'data(20) = proxy port
        'data(21) = proxy username
        'data(22) = proxy password
        'data(23) = protocol (FTP or SFTP)
        'data(24) = authentication type for SFTP
        'data(25) = private key file for SFTP
        'data(26) = passphrase for private key
            'data(27) = v3 + v4 + v5 + v6 for sftp
            'data(28) = autonegotiate ssh algorithms for sftp
            'data(29) = charset (s)ftp
            'data(30) = secure passive (s)ftp
            'data(31) = security protocol (s)ftp
            'data(32) = encrypt data channel (s)ftp
            'data(33) = key exchange algorithms chkkeyexchange (FTP>Explicit+TLS)
            'data(34) = enc (FTP>Explicit+TLS)
            'data(35) = Mac (FTP>Explicit+TLS)
            'data(36) = Pk (FTP>Explicit+TLS)
            'data(37) = is Hotfolder Trigger ?
            'data(38) = is Quick Download with "check stable" enabled ?
            'data(39) = Quick Download check stable timer
            'data(40) = Sort order

        If gData(0).Contains(MASTER_SEP_M) Then gData(0) = Split(gData(0), MASTER_SEP_M, -1, CompareMethod.Text)(0)
        ' Only the part before the first MASTER_SEP_M is kept, compared without regard to case.
        ' For example, "FTP" followed by the separator and other text becomes "FTP". The trimmed
        ' name is written back into gData(0) as well as into gTriggerName.
        gTriggerName = gData(0)

        ' The window caption shows the trimmed name, so "FTP" gives "FTP Trigger Properties".
        Me.Text = gTriggerName & " Trigger Properties"

        ' The name only sets the starting state of the hotfolder box. A non-empty gData(37)
        ' overrides it further down. A name matching neither case leaves the box at its designer
        ' value.
        Select Case gTriggerName
            Case "FTP"
                chkHotfolderTrigger.Checked = False
            Case "FTP Hotfolder"
                chkHotfolderTrigger.Checked = True
        End Select

        ' The checkbox lists have to be filled before the masks are applied further down, because
        ' SetItemChecked addresses items by index.
        InitCheckboxLists()
        ' set defaults
        SetDefaultKEX()
        SetDefaultENC()
        SetDefaultMAC()
        SetDefaultPK()

        ' Each mask holds one character per list item, and its length is checked exactly. A stored
        ' mask of any other length, such as "101", is replaced whole by the default string. A mask
        ' of the right length is used as stored.
        If gData(33) = "" Or Len(gData(33)) <> 23 Then gData(33) = "11111100000000000000000"
        ' Same length rule as above, for the encryption mask, which must be 36 characters.
        If gData(34) = "" Or Len(gData(34)) <> 36 Then gData(34) = "110001110001001111110000000000000000"
        ' Same length rule as above, for the MAC mask, which must be 18 characters.
        If gData(35) = "" Or Len(gData(35)) <> 18 Then gData(35) = "111100011000011000"
        ' Same length rule as above, for the public key mask, which must be 21 characters.
        If gData(36) = "" Or Len(gData(36)) <> 21 Then gData(36) = "111111110000000000000"

        With cmbSecurity
            .Items.Add("None")
            .Items.Add("Explicit")
            .Items.Add("ExplicitSSL")
            .Items.Add("ExplicitTLS")
            .Items.Add("ExplicitTLSC")
            .Items.Add("ExplicitTLSP")
            .Items.Add("Implicit")
        End With
        ' These fallbacks are set first so that any field left empty in gData leaves the control
        ' at its fallback.
        Me.cmbAuthenticationType.Text = "PASSWORD"
        cmbSecurity.Text = "None" 'set combobox default text
        cmbProxyType.Text = "None"
        cmbCharset.Text = "Default"
        cmbSecurityProtocol.Text = "Default"
        'get data from array - for more info what each field is supposed to be - look at LoadTriggerData in modCommand

        If gData(12) = "Explict" Then gData(12) = "Explicit" 'fix v1 typo
        ' Older stored values are mapped onto current list entries. A "ControlOnly" value also
        ' forces gData(32) to "0", so the encrypt data box comes out unchecked when it is applied
        ' further down.
        If gData(12) = "ExplicitControlOnly" Then gData(12) = "Explicit" : gData(32) = "0"
        If gData(12) = "ImplicitControlOnly" Then gData(12) = "Implicit" : gData(32) = "0"


        ' A security name not in the list is ignored, and the combo box stays at "None".
        If gData(12) <> "" Then If ((cmbSecurity.Items.Contains(gData(12)))) Then cmbSecurity.Text = gData(12)
        If gData(13) <> "" Then chkIgnoreCA.Checked = CBool(gData(13))
        If gData(14) <> "" Then chkIgnoreName.Checked = CBool(gData(14))
        If gData(15) <> "" Then chkAutoAdjustCiphers.Checked = CBool(gData(15))
        ' Only "LocalMachine" selects the machine store. An empty or any other value falls back to
        ' the current user store, which matches what SaveSettings writes.
        Select Case gData(16)
            Case "LocalMachine"
                optLocalMachine.Checked = True
            Case Else
                optCurrentUser.Checked = True
        End Select
        txtCertificate.Text = gData(17)
        ' The proxy type is applied before host, port and credentials are filled in.
        If gData(18) <> "" Then cmbProxyType.Text = gData(18)
        txtProxyHost.Text = gData(19)
        If gData(20) <> "" Then txtProxyPort.Text = gData(20)
        txtProxyUsername.Text = gData(21)
        txtProxyPassword.Text = gData(22)

        txtHostname.Text = gData(1)
        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)
        txtRootPath.Text = gData(5)
        If gData(6) <> "" Then txtSearchPattern.Text = gData(6)
        If gData(7) <> "" Then chkIncludeSubdir.Checked = CBool(gData(7))
        If gData(8) <> "" Then txtTimeout.Text = gData(8)

        If gData(9) <> "" Then chkPassive.Checked = CBool(gData(9))
        If gData(10) <> "" Then chkCreateLogfile.Checked = CBool(gData(10))
        txtLogfile.Text = gData(11)

        ' An empty or unknown protocol falls back to FTP. In that case the stored charset is not
        ' applied, and the combo box stays at "Default".
        Select Case gData(23)
            Case "FTP"
                optFTP.Checked = True
                If gData(29) <> "" Then cmbCharset.Text = gData(29)
            Case "SFTP"
                optSFTP.Checked = True
                If gData(29) <> "" Then cmbCharset.Text = gData(29)
            Case Else
                optFTP.Checked = True
        End Select

        If gData(24) <> "" Then cmbAuthenticationType.Text = gData(24)
        txtPrivateKeyFile.Text = gData(25)
        txtPassphrase.Text = gData(26)
        ' gData(27) is read as four "0"/"1" characters in the order v3, v4, v5, v6. For example,
        ' "1010" checks v3 and v5. A shorter string fails at the first missing position, and the
        ' boxes from there on keep their earlier state.
        If gData(27) <> "" Then
            chkV3.Checked = CBool(gData(27).Substring(0, 1)) 'v3
            chkV4.Checked = CBool(gData(27).Substring(1, 1)) 'v4
            chkV5.Checked = CBool(gData(27).Substring(2, 1)) 'v5
            chkV6.Checked = CBool(gData(27).Substring(3, 1)) 'v6
        End If

        If gData(28) <> "" Then chkAutoAdjust.Checked = CBool(gData(28))

        'has to come after protocol and security is set
        If gData(4) <> "" Then txtPort.Text = gData(4)

        'sftp
        If gData(30) <> "" Then chkSecurePassive.Checked = CBool(gData(30))
        ' The stored text is applied to the combo box whether or not it matches one of its items.
        If gData(31) <> "" Then cmbSecurityProtocol.Text = gData(31)
        If gData(32) <> "" Then chkEncryptData.Checked = CBool(gData(32))
            ' Each character of the mask sets the list item at the same index. After the length
            ' checks above, the mask length equals the expected item count.
            If gData(33) <> "" Then
                For i As Integer = 0 To gData(33).Length - 1
                    chkKEX.SetItemChecked(i, CBool(gData(33).Substring(i, 1)))
                Next
            End If
            If gData(34) <> "" Then
                For i As Integer = 0 To gData(34).Length - 1
                    chkEnc.SetItemChecked(i, CBool(gData(34).Substring(i, 1)))
                Next
            End If
            If gData(35) <> "" Then
                For i As Integer = 0 To gData(35).Length - 1
                    chkMAC.SetItemChecked(i, CBool(gData(35).Substring(i, 1)))
                Next
            End If
            If gData(36) <> "" Then
                For i As Integer = 0 To gData(36).Length - 1
                    chkPK.SetItemChecked(i, CBool(gData(36).Substring(i, 1)))
                Next
            End If

            ' A stored flag takes precedence over the name-based default chosen near the top of
            ' this method.
            If gData(37) <> "" Then
                chkHotfolderTrigger.Checked = CBool(gData(37))
            End If

            ' quick download
            If gData(38) <> "" Then
                ' The stable timer text is copied as stored; it is not checked as a number here.
                chkQuickDownloadCheckStable.Checked = CBool(gData(38))
            End If
            If gData(39) <> "" Then
                txtQDstabletimer.Text = gData(39)
            End If

            ' sort
            Select Case gData(40)
                Case "NEWEST"
                    optSortNewestFirst.Checked = True
                Case "BIGGEST"
                    optSortBiggestFirst.Checked = True
                Case "SMALLEST"
                    optSortSmallesFirst.Checked = True
                Case "AZ"
                    optSortAZ.Checked = True
                Case "ZA"
                    optSortZA.Checked = True
                Case Else
                    optSortOldestFirst.Checked = True
            End Select
            ' The test button follows the shared gAllowTest flag, which is set outside this form.
            cmdTest.Enabled = gAllowTest
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOk.Click
        ' SaveSettings is called with its default, so both password fields get the marker suffix.
        ' The dialog result then closes the modal form with OK.
        SaveSettings()
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Rebuilds gData from the controls, in the same field order that the load handler reads.
    ''' bNoPWIDENT = True leaves the two password fields without the "_$PW$_" suffix.
    ''' </summary>
    Private Sub SaveSettings(Optional ByVal bNoPWIDENT As Boolean = False)

        'names 
        'data(0) = Trigger_Name
        'data(1) = Host_Name
        'data(2) = UserName
        'data(3) = Password
        'data(4) = Port
        'data(5) = Root_Path
        'data(6) = Search_Pattern
        'data(7) = Include_Sub_Directories
        'data(8) = timeout
        'data(9) = passive
        'data(10) = logging 
        'data(11) = logfile
        'data(12) = security 
        'data(13) = ignore ssl cert errors
        'data(14) = ignore SSL cert name mismatches
        'data(15) = auto adjust allowed ciphers
        'data(16) = use certificate store from current user or local machine
        'data(17) = certificate to use from certificate store
        'data(18) = proxy type
        'data(19) = proxy host
        'data(20) = proxy port
        'data(21) = proxy username
        'data(22) = proxy password
        'data(23) = protocol (FTP or SFTP)
        'data(24) = authentication type for SFTP
        'data(25) = private key file for SFTP
        'data(26) = passphrase for private key
        'data(27) = v3 + v4 + v5 + v6 for sftp
        'data(28) = autonegotiate ssh algorithms for sftp
        'data(29) = charset (s)ftp
        'data(30) = secure passive (s)ftp
        'data(31) = security protocol (s)ftp
        'data(32) = encrypt data channel (s)ftp
        'data(33) = key exchange algorithms chkkeyexchange (FTP>Explicit+TLS)
        'data(34) = enc (FTP>Explicit+TLS)
        'data(35) = Mac (FTP>Explicit+TLS)
        'data(36) = Pk (FTP>Explicit+TLS)
        'data(37) = is Hotfolder Trigger ?
        'data(38) = is Quick Download with "check stable" enabled ?
        'data(39) = Quick Download check stable timer
        'data(40) = Sort order

        ReDim gData(40)
        ' Load stored the name without the separator suffix, so the trimmed name is what gets
        ' saved.
        gData(0) = gTriggerName
        gData(1) = txtHostname.Text
        gData(2) = txtUsername.Text
        gData(3) = txtPassword.Text
        ' The suffix is appended to the stored value, not to the text in the box.
        If bNoPWIDENT = False Then gData(3) &= "_$PW$_"
        gData(4) = txtPort.Text
        gData(5) = txtRootPath.Text
        gData(6) = txtSearchPattern.Text
        If chkIncludeSubdir.Checked Then gData(7) = "1" Else gData(7) = "0"
        gData(8) = txtTimeout.Text
        If chkPassive.Checked Then gData(9) = "1" Else gData(9) = "0"
        If chkCreateLogfile.Checked Then gData(10) = "1" Else gData(10) = "0"
        gData(11) = txtLogfile.Text
        gData(12) = cmbSecurity.Text
        If chkIgnoreCA.Checked Then gData(13) = "1" Else gData(13) = "0"
        If chkIgnoreName.Checked Then gData(14) = "1" Else gData(14) = "0"
        If chkAutoAdjustCiphers.Checked Then gData(15) = "1" Else gData(15) = "0"
        ' This is the inverse of the load mapping, so an unchecked current user option is saved as
        ' "LocalMachine".
        If optCurrentUser.Checked Then gData(16) = "CurrentUser" Else gData(16) = "LocalMachine"
        gData(17) = txtCertificate.Text
        gData(18) = cmbProxyType.Text
        gData(19) = txtProxyHost.Text
        gData(20) = txtProxyPort.Text
        gData(21) = txtProxyUsername.Text
        gData(22) = txtProxyPassword.Text
        ' The proxy password is marked the same way as the main password.
        If bNoPWIDENT = False Then gData(22) &= "_$PW$_"
        ' Any state other than FTP checked is saved as "SFTP".
        If optFTP.Checked Then gData(23) = "FTP" Else gData(23) = "SFTP"
        gData(24) = cmbAuthenticationType.Text
        gData(25) = txtPrivateKeyFile.Text
        gData(26) = txtPassphrase.Text
        ' The first character is assigned and the next three are appended, giving a four-character
        ' string such as "1101" in v3, v4, v5, v6 order.
        If chkV3.Checked Then gData(27) = "1" Else gData(27) = "0"

        If chkV4.Checked Then 'v4
            gData(27) &= "1"
        Else
            gData(27) &= "0"
        End If
        If chkV5.Checked Then 'v5
            gData(27) &= "1"
        Else
            gData(27) &= "0"
        End If
        If chkV6.Checked Then 'v6
            gData(27) &= "1"
        Else
            gData(27) &= "0"
        End If
        ' After ReDim, the element is Nothing, and &= treats Nothing as empty. The result is
        ' exactly "1" or "0", the same as for the other single-flag fields saved with &=.
        If chkAutoAdjust.Checked Then gData(28) &= "1" Else gData(28) &= "0"

        ' The charset is saved from the same combo box whichever protocol is chosen.
        If optFTP.Checked Then ' ftps
            gData(29) = cmbCharset.Text
        Else 'sftp
            gData(29) = cmbCharset.Text
        End If
        If chkSecurePassive.Checked Then gData(30) &= "1" Else gData(30) &= "0"
        gData(31) = cmbSecurityProtocol.Text
        If chkEncryptData.Checked Then gData(32) &= "1" Else gData(32) &= "0"

        ' key exchange
        gData(33) = ""
        ' One character is written per list item, in index order. The saved length therefore
        ' equals the list's item count, which the load handler checks against its expected
        ' lengths.
        For i As Integer = 0 To chkKEX.Items.Count - 1
            If chkKEX.GetItemChecked(i) = True Then gData(33) &= "1" Else gData(33) &= "0"
        Next i

        ' enc
        gData(34) = ""
        For i As Integer = 0 To chkEnc.Items.Count - 1
            If chkEnc.GetItemChecked(i) = True Then gData(34) &= "1" Else gData(34) &= "0"
        Next i

        ' mac
        gData(35) = ""
        For i As Integer = 0 To chkMAC.Items.Count - 1
            If chkMAC.GetItemChecked(i) = True Then gData(35) &= "1" Else gData(35) &= "0"
        Next i

        ' pk
        gData(36) = ""
        For i As Integer = 0 To chkPK.Items.Count - 1
            If chkPK.GetItemChecked(i) = True Then gData(36) &= "1" Else gData(36) &= "0"
        Next i

        ' The hotfolder flag is saved as a plain "1"/"0", which load prefers over the trigger
        ' name.
        If chkHotfolderTrigger.Checked Then gData(37) &= "1" Else gData(37) &= "0"

        ' quick download
        If chkQuickDownloadCheckStable.Checked Then gData(38) &= "1" Else gData(38) &= "0"
        ' The timer value is saved as typed, without checking it.
        gData(39) = txtQDstabletimer.Text

        ' sort
        If optSortOldestFirst.Checked Then
            gData(40) = "OLDEST"
        ElseIf optSortNewestFirst.Checked Then
            gData(40) = "NEWEST"
        ElseIf optSortBiggestFirst.Checked Then
            gData(40) = "BIGGEST"
        ElseIf optSortSmallesFirst.Checked Then
            gData(40) = "SMALLEST"
        ElseIf optSortAZ.Checked Then
            gData(40) = "AZ"
        ElseIf optSortZA.Checked Then
            gData(40) = "ZA"
        End If

    End Sub

    ''' <summary>
    ''' gData is not touched here. Any rewrites made during load, such as the trimmed name, default
    ''' masks or mapped security names, stay in the array.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' For each proxy type, the handler shows only the fields that type uses: none for "None",
    ''' host, port and username for Socks V4, all four for the Socks V5 group, and host and port for
    ''' OPEN and Pipe. A type text outside these cases leaves visibility as it was.
    ''' </summary>
    Private Sub cmbProxyType_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbProxyType.SelectedIndexChanged
        Select Case cmbProxyType.Text
            Case "None"
                Me.picProxyHost.Visible = False
                Me.txtProxyHost.Visible = False
                Me.lblProxyHost.Visible = False
                Me.picProxyPort.Visible = False
                Me.txtProxyPort.Visible = False
                Me.lblProxyPort.Visible = False
                Me.picProxyUsername.Visible = False
                Me.txtProxyUsername.Visible = False
                Me.lblProxyUsername.Visible = False
                Me.picProxyPassword.Visible = False
                Me.txtProxyPassword.Visible = False
                Me.lblProxyPassword.Visible = False
            Case "Socks V4"
                Me.picProxyHost.Visible = True
                Me.txtProxyHost.Visible = True
                Me.lblProxyHost.Visible = True
                Me.picProxyPort.Visible = True
                Me.txtProxyPort.Visible = True
                Me.lblProxyPort.Visible = True
                Me.picProxyUsername.Visible = True
                Me.txtProxyUsername.Visible = True
                Me.lblProxyUsername.Visible = True
                Me.picProxyPassword.Visible = False
                Me.txtProxyPassword.Visible = False
                Me.lblProxyPassword.Visible = False
            Case "Socks V5", "SITE Hostname", "USER", "HTTP Connect"
                Me.picProxyHost.Visible = True
                Me.txtProxyHost.Visible = True
                Me.lblProxyHost.Visible = True
                Me.picProxyPort.Visible = True
                Me.txtProxyPort.Visible = True
                Me.lblProxyPort.Visible = True
                Me.picProxyUsername.Visible = True
                Me.txtProxyUsername.Visible = True
                Me.lblProxyUsername.Visible = True
                Me.picProxyPassword.Visible = True
                Me.txtProxyPassword.Visible = True
                Me.lblProxyPassword.Visible = True
            Case "OPEN", "Pipe"
                Me.picProxyHost.Visible = True
                Me.txtProxyHost.Visible = True
                Me.lblProxyHost.Visible = True
                Me.picProxyPort.Visible = True
                Me.txtProxyPort.Visible = True
                Me.lblProxyPort.Visible = True
                Me.picProxyUsername.Visible = False
                Me.txtProxyUsername.Visible = False
                Me.lblProxyUsername.Visible = False
                Me.picProxyPassword.Visible = False
                Me.txtProxyPassword.Visible = False
                Me.lblProxyPassword.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Focus moves to the paired text box before the shared menu opens at the click point, given in
    ''' the picture box's coordinates. The other picture-box handlers below follow the same pattern.
    ''' </summary>
    Private Sub picHostname_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picHostname.MouseDown
        txtHostname.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picUsername_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause in this file, so it runs only if it is attached
    ''' elsewhere.
    ''' </summary>
    Private Sub picPort_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs)
        txtPort.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picRootPath_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picRootPath.MouseDown
        txtRootPath.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picSearchPattern_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picSearchPattern.MouseDown
        txtSearchPattern.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picTimeout_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picProxyHost_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picProxyHost.MouseDown
        txtProxyHost.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picProxyPort_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picProxyPort.MouseDown
        txtProxyPort.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picProxyUsername_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picProxyUsername.MouseDown
        txtProxyUsername.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    Private Sub picProxyPassword_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picProxyPassword.MouseDown
        txtProxyPassword.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    ''' <summary>
    ''' The security options panel is disabled only for "None", and any other selection enables it.
    ''' </summary>
    Private Sub cmbSecurity_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbSecurity.SelectedIndexChanged
        If cmbSecurity.Text = "None" Then
            Me.panelSecurity.Enabled = False
        Else
            Me.panelSecurity.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The log file path box, its picture box and its browse button are all enabled together with
    ''' the log checkbox.
    ''' </summary>
    Private Sub chkCreateLogfile_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkCreateLogfile.CheckedChanged
        Me.picLogfile.Enabled = chkCreateLogfile.Checked
        Me.txtLogfile.Enabled = chkCreateLogfile.Checked
        Me.cmdBrowseLogfile.Enabled = chkCreateLogfile.Checked
    End Sub

    Private Sub picLogfile_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picLogfile.MouseDown
        txtLogfile.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub

    ''' <summary>
    ''' Same body as picPort_MouseDown, and likewise with no Handles clause in this file.
    ''' </summary>
    Private Sub picPort_MouseDown1(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs)
        txtPort.Focus()
        ContextPopupMenu(Me).Show(TryCast(eventSender, Control), eventArgs.Location)
    End Sub
End Class
