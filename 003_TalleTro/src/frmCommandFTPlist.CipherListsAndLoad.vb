' Fills the algorithm check lists of a command dialog and, when the form loads, sets its controls
' from the shared garrData string array for one of three command names: "FTPlist", "FTPSlist" or
' "SFTPlist". The load runs in a fixed order. It builds the four check lists and checks their
' default positions, then picks the port, visible pages and options by gCommandName, and only then
' copies the stored slots into controls. Slots 16 onward mean different things for each command
' name. Flags are kept as "0"/"1" strings that convert implicitly to Boolean, and the SFTP cipher
' choices are strings holding one flag per list position.
Imports ComponentFactory.Krypton.Toolkit
Partial Public Class frmCommandFTPlist
    Inherits System.Windows.Forms.Form

    ' Default KEX (Key Exchange) algorithms

    ' Default Encryption algorithms

    ' Default MAC (Message Authentication Code) algorithms

    ' Default Public Key algorithms


    Private Sub InitCheckboxLists()
        Try

            ' -- Key exchange algorithms
            chkKEX.Items.Clear()
            ' Each list entry is shown by its text before the first ":", so "name:rest" shows as
            ' "name". An entry with no colon is shown whole.
            For Each kex In modCommonAll.KEXlist
                Dim newItem As New KryptonListItem()
                newItem.ShortText = kex.Split(CType(":", Char))(0)
                chkKEX.Items.Add(newItem)
            Next

            ' -- Encryption algorithms
            chkEnc.Items.Clear()
            For Each enc In modCommonAll.ENClist
                Dim newItem As New KryptonListItem()
                newItem.ShortText = enc.Split(CType(":", Char))(0)
                chkEnc.Items.Add(newItem)
            Next

            ' -- MAC algorithm
            chkMAC.Items.Clear()
            For Each mac In modCommonAll.MAClist
                Dim newItem As New KryptonListItem()
                newItem.ShortText = mac.Split(CType(":", Char))(0)
                chkMAC.Items.Add(newItem)
            Next

            ' -- Public Key algorithm
            chkPK.Items.Clear()
            For Each pk In modCommonAll.PKlist
                Dim newItem As New KryptonListItem()
                newItem.ShortText = pk.Split(CType(":", Char))(0)
                chkPK.Items.Add(newItem)
            Next

        Catch ex As Exception
            ' Each list is cleared just before it is filled. A failure inside one loop leaves the
            ' lists after it as they were.
            MessageBox.Show(ex.Message, "InitCheckboxLists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every check, then treats each number in defaultKEX as a 1-based position. For
    ''' example, 3 checks the third item (index 2). A value of 0, or one past the item count,
    ''' throws; the message appears and the later positions stay unchecked.
    ''' </summary>
    Private Sub SetDefaultKEX()
        Try
            For i As Integer = 0 To chkKEX.Items.Count - 1
                chkKEX.SetItemChecked(i, False)
            Next
            For Each kex As Integer In defaultKEX
                chkKEX.SetItemChecked(kex - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultKEX", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as SetDefaultKEX, applied to chkEnc with the 1-based positions in defaultENC.
    ''' </summary>
    Private Sub SetDefaultENC()
        Try
            For i As Integer = 0 To chkEnc.Items.Count - 1
                chkEnc.SetItemChecked(i, False)
            Next
            For Each enc As Integer In defaultENC
                chkEnc.SetItemChecked(enc - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultENC", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as SetDefaultKEX, applied to chkMAC with the 1-based positions in defaultMAC.
    ''' </summary>
    Private Sub SetDefaultMAC()
        Try
            For i As Integer = 0 To chkMAC.Items.Count - 1
                chkMAC.SetItemChecked(i, False)
            Next
            For Each mac As Integer In defaultMAC
                chkMAC.SetItemChecked(mac - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultMAC", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as SetDefaultKEX, applied to chkPK with the 1-based positions in defaultPK.
    ''' </summary>
    Private Sub SetDefaultPK()
        Try
            For i As Integer = 0 To chkPK.Items.Count - 1
                chkPK.SetItemChecked(i, False)
            Next
            For Each pk As Integer In defaultPK
                chkPK.SetItemChecked(pk - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultPK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception here is shown in a message, and every field after the failing step keeps
    ''' its default. A short or non-numeric flag string in garrData is enough
    ''' to stop the load.
    ''' </summary>
    Private Sub frmCommandFTPlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Init the check lists
            InitCheckboxLists()
            ' The defaults must follow InitCheckboxLists because they index into the items it
            ' adds. For SFTP, the stored flag strings applied near the end overwrite these checks.
            SetDefaultKEX()
            SetDefaultENC()
            SetDefaultMAC()
            SetDefaultPK()

            If gCommandName = "SFTPlist" Then
                ' A stored flag string is kept only at its exact length of 23, 36, 18 or 21
                ' characters. Any other length, empty included, is replaced by a fixed pattern. A
                ' saved selection of the wrong size is therefore dropped as a whole rather than
                ' partly applied.
                If garrData(21) = "" Or garrData(21).Length <> 23 Then garrData(21) = "11111100000000000000000"
                If garrData(22) = "" Or garrData(22).Length <> 36 Then garrData(22) = "110001110001001111110000000000000000"
                If garrData(23) = "" Or garrData(23).Length <> 18 Then garrData(23) = "111100011000011000"
                If garrData(24) = "" Or garrData(24).Length <> 21 Then garrData(24) = "111111110000000000000"
            End If

            ' The security combo starts at "None". The FTPS case below changes it to "Implicit",
            ' and a stored mode replaces that only if it matches one of these items.
            With cmbSecurity
                .Items.Add("None")
                .Items.Add("Explicit")
                .Items.Add("ExplicitSSL")
                .Items.Add("ExplicitTLS")
                .Items.Add("ExplicitTLSC")
                .Items.Add("ExplicitTLSP")
                .Items.Add("Implicit")
                .Text = "None"
            End With

            cmbAuthenticationType.Text = "PASSWORD"
            cmbCharSet.Text = "Default"

            ' The port and page defaults are set before the stored values are read. A non-empty
            ' garrData(2) therefore wins over 21, 990 or 22.
            Select Case gCommandName

                Case "FTPlist"
                    txtPort.Text = "21"
                    pageSecurity.Visible = False
                    pageSecuritySFTP.Visible = False
                    pageProxy.Visible = True
                    navFTPS.Visible = False
                    chkPassive.Visible = True
                    chkSecurePassive.Visible = True
                    chkTrace.Visible = True
                    lblCharSet.Visible = True
                    cmbCharSet.Visible = True

                Case "FTPSlist"
                    txtPort.Text = "990"
                    pageSecurity.Visible = True
                    pageSecuritySFTP.Visible = False
                    cmbSecurity.Text = "Implicit"
                    pageProxy.Visible = True
                    navFTPS.Visible = False
                    chkPassive.Visible = True
                    chkSecurePassive.Visible = True
                    chkTrace.Visible = True
                    lblCharSet.Visible = True
                    cmbCharSet.Visible = True

                Case "SFTPlist"
                    txtPort.Text = "22"
                    pageSecurity.Visible = False
                    pageSecuritySFTP.Visible = True
                    pageProxy.Visible = False
                    navFTPS.Visible = True
                    chkPassive.Visible = False
                    chkSecurePassive.Visible = False
                    chkTrace.Visible = False
                    lblCharSet.Visible = False
                    cmbCharSet.Visible = False

            End Select

            ' For example, the title becomes "SFTPlist Properties".
            Me.Text = gCommandName & " Properties"

            'Fill in existing Database Presets
            cmbHandle.Items.Clear()
            ' The handle drop-down is filled with preset names. A stored handle in garrData(0) is
            ' still written as text even if no preset has that name.
            For Each entry In gDatabasePresets
                cmbHandle.Items.Add(entry.dbName)
            Next

            ' Proxy type stays "None" unless garrData(11) exactly matches one of the combo's
            ' items.
            cmbProxyType.Text = "None"

            'Set the values with data from the action XML
            'garrData(0) = Handle
            If garrData(0) <> "" Then
                cmbHandle.Text = garrData(0)
            End If

            txtHostname.Text = garrData(1)

            'garrData(2) = Port
            If garrData(2) <> "" Then
                txtPort.Text = garrData(2)
            End If

            txtUsername.Text = garrData(3)
            txtPassword.Text = garrData(4)
            txtRootPath.Text = garrData(5)

            ' A one-character value is padded with "1". For example, "0" becomes "01", which
            ' leaves include-subdirectories unchecked and include-directory-in-list checked.
            If garrData(6).Length = 1 Then
                garrData(6) &= "1"
            End If

            If garrData(6) <> "" Then
                ' Each single character converts implicitly, so "1" gives True and "0" gives
                ' False.
                chkIncludeSubdir.Checked = garrData(6).Substring(0, 1)
                chkIncludeDirInList.Checked = garrData(6).Substring(1, 1)
            End If

            'garrData(7) = Search Pattern
            If garrData(7) <> "" Then
                txtSearchPattern.Text = garrData(7)
            End If

            'garrData(8) = Timeout
            If garrData(8) <> "" Then
                txtTimeout.Text = garrData(8)
            End If

            'garrData(9) = PassiveMode
            If garrData(9) <> "" Then
                ' The passive and secure-passive slots convert the same way, so "1" or "True"
                ' checks the box and "0" or "False" clears it.
                chkPassive.Checked = garrData(9)
            End If

            'garrData(10) = SecurePassive
            If garrData(10) <> "" Then
                chkSecurePassive.Checked = garrData(10)
            End If

            If garrData(11) <> "" Then
                If cmbProxyType.Items.Contains(garrData(11)) Then
                    cmbProxyType.Text = garrData(11)
                End If
            End If
            txtProxyHost.Text = garrData(12)

            'garrData(13) = Proxy Port
            If garrData(13) <> "" Then
                txtProxyPort.Text = garrData(13)
            End If

            txtProxyUsername.Text = garrData(14)
            txtProxyPassword.Text = garrData(15)

            Select Case gCommandName

                Case "FTPlist"
                    If garrData(16) <> "" Then
                        cmbCharSet.Text = garrData(16)
                    End If

                Case "FTPSlist"

                    'garrData(16) = Security
                    'modify garrdata to synch modes
                    If garrData(16) = "Explict" Then
                        'Explicit must not clear the channel 
                        garrData(24) = "0"
                    End If
                    ' A "ControlOnly" mode is renamed to its plain mode, and slot 24 is forced to
                    ' "0". As a result, chkEncryptData ends up unchecked further down.
                    If garrData(16) = "ExplicitControlOnly" Then
                        garrData(16) = "Explicit"
                        'Explicit must not clear the channel 
                        garrData(24) = "0"
                    End If

                    ' The same mapping applies here: "ImplicitControlOnly" becomes "Implicit" with
                    ' slot 24 set to "0".
                    If garrData(16) = "ImplicitControlOnly" Then
                        garrData(16) = "Implicit"
                        'Explicit must not clear the channel 
                        garrData(24) = "0"
                    End If

                    ' A mode not found in cmbSecurity leaves the "Implicit" set earlier for FTPS.
                    If garrData(16) <> "" Then
                        If cmbSecurity.Items.Contains(garrData(16)) Then
                            cmbSecurity.Text = garrData(16)
                        End If
                    End If

                    'garrData(17) = Check Certificate Revocation
                    If garrData(17) <> "" Then chkCheckCertificateRevocation.Checked = garrData(17)

                    'garrData(18) = Ignore Name
                    If garrData(18) <> "" Then chkIgnoreName.Checked = garrData(18)

                    'garrData(20) = Certificate Store Location 
                    Select Case garrData(20)
                        ' Any other value, including an empty slot, selects the current-user
                        ' store.
                        Case "LocalMachine"
                            optLocalMachine.Checked = True
                        Case Else
                            optCurrentUser.Checked = True
                    End Select

                    'garrData(21) = Certificate  
                    If garrData(21) <> "" Then txtCertificate.Text = garrData(21)

                    'garrData(22) = Trace
                    If garrData(22) <> "" Then chkTrace.Checked = garrData(22)

                    'garrData(23) = CharSet
                    If garrData(23) <> "" Then cmbCharSet.Text = garrData(23)

                    'garrData(24) = EncryptData ... Transfer encrypted when using encrypted channel
                    If garrData(24) <> "" Then chkEncryptData.Checked = garrData(24)

                ' Slots 21 to 24 already hold full-length flag strings from the check at the top.
                ' Slot 16 here is the authentication type, and it is written as text without
                ' checking it against the combo's items.
                Case "SFTPlist"


                    'garrData(16) = Security
                    If garrData(16) <> "" Then
                        cmbAuthenticationType.Text = garrData(16)
                    End If

                    'garrData(17) = PrivateKey
                    If garrData(17) <> "" Then
                        txtPrivateKeyFile.Text = garrData(17)
                    End If

                    'garrData(18) = Passphrase 
                    If garrData(18) <> "" Then
                        txtPassphrase.Text = garrData(18)
                    End If

                    'garrData(19) = VErbose: 3,4,5,6
                    If garrData(19) <> "" Then
                        ' The string needs at least four flag characters. For example, "1010"
                        ' checks V3 and V5 and clears V4 and V6.
                        chkV3.Checked = garrData(19).Substring(0, 1)
                        chkV4.Checked = garrData(19).Substring(1, 1)
                        chkV5.Checked = garrData(19).Substring(2, 1)
                        chkV6.Checked = garrData(19).Substring(3, 1)
                    End If

                    'garrData(20) = TRace: 
                    If garrData(20) <> "" Then
                        chkTrace.Checked = garrData(20)
                    End If


                    If garrData(21) = "" Then

                    Else
                        'Key exchange algorithms
                        For i As Integer = 0 To garrData(21).Length - 1
                            ' Character i sets item i. For example, "110" checks the first two
                            ' algorithms and clears the third, replacing the defaults set at the
                            ' start. If the list holds fewer items than the string has characters,
                            ' SetItemChecked throws and the later slots are not applied.
                            chkKEX.SetItemChecked(i, garrData(21).Substring(i, 1))
                        Next
                    End If

                    If garrData(22) = "" Then
                    Else
                        For i As Integer = 0 To garrData(22).Length - 1
                            ' Same per-position mapping for encryption algorithms: the 36
                            ' characters of slot 22 set chkEnc items 0 to 35.
                            chkEnc.SetItemChecked(i, garrData(22).Substring(i, 1))
                        Next
                    End If

                    If garrData(23) = "" Then
                    Else
                        For i As Integer = 0 To garrData(23).Length - 1
                            ' Same per-position mapping for MAC algorithms, using the 18
                            ' characters of slot 23.
                            chkMAC.SetItemChecked(i, garrData(23).Substring(i, 1))
                        Next
                    End If

                    If garrData(24) = "" Then
                    Else
                        For i As Integer = 0 To garrData(24).Length - 1
                            ' Same per-position mapping for public key algorithms, using the 21
                            ' characters of slot 24.
                            chkPK.SetItemChecked(i, garrData(24).Substring(i, 1))
                        Next
                    End If

                    If garrData(25) <> "" Then
                        ' The auto-adjust flag converts like the other flags; an empty slot leaves
                        ' the box at its designer state.
                        chkAutoAdjustCiphers.Checked = garrData(25)
                    End If

            End Select


        Catch ex As Exception
            MessageBox.Show(ex.Message, "frmCommandFTPlist_Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
