' Edits the settings of a mail-sending command, loading them from the shared gData array and
' writing them back. On load, the fields are filled from gData. Pressing OK with the required
' addresses present rebuilds gData from the fields and closes the dialog with DialogResult.OK. The
' global gCommandName selects the mode: "SMTPmail" stores server, port, timeout, credentials and
' SSL, while "SendMail" disables two panels and leaves those slots unwritten. Message line breaks
' are stored as "}:{", and the password slot carries a trailing "_$PW$_" marker that loading
' strips again.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandSMTPmail

	''' <summary>
	''' Reads gData(0) through gData(19), so the array must already hold at least 20 entries when
	''' the form opens. The combo defaults are set before the stored values, so a non-empty stored
	''' priority or notification overrides them. Empty slots leave the designer defaults in place
	''' for port, timeout and the check boxes.
	''' </summary>
	Private Sub frmCommandOpenURL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = gCommandName & " Properties"

        Select Case gCommandName
            Case "SMTPmail"
                picSendMail.Visible = False
            Case "SendMail"
                picIcon.Visible = False
                PanelSendMail1.Enabled = False
                panelSendMail2.Enabled = False
        End Select
        With cmbNotification
            ' The list holds the enum member names, so gData(18) round-trips as a name such as
            ' "OnFailure".
            .Items.Add(Net.Mail.DeliveryNotificationOptions.None.ToString)
            .Items.Add(Net.Mail.DeliveryNotificationOptions.Delay.ToString)
            .Items.Add(Net.Mail.DeliveryNotificationOptions.Never.ToString)
            .Items.Add(Net.Mail.DeliveryNotificationOptions.OnFailure.ToString)
            .Items.Add(Net.Mail.DeliveryNotificationOptions.OnSuccess.ToString)
            .Text = Net.Mail.DeliveryNotificationOptions.None.ToString
        End With

        cmbPriority.Text = "Normal"

        txtSMTPserver.Text = gData(0)
        txtSenderName.Text = gData(1)
        txtSenderAddress.Text = gData(2)
        txtRecipientName.Text = gData(3)
        txtRecipientAddress.Text = gData(4)
        txtCCname.Text = gData(5)
        txtCCaddress.Text = gData(6)
        txtBCCaddress.Text = gData(7)
        txtSubject.Text = gData(8)
        ' Both "}:{" (what cmdOk writes) and MASTER_SEP_6 become line breaks, so text saved with
        ' either separator loads as separate lines.
        txtMessage.Text = Replace(Replace(gData(9), "}:{", vbNewLine), MASTER_SEP_6, vbNewLine)
        txtAttachments.Text = gData(10)
        If gData(11) <> "" Then txtPort.Text = gData(11)
        If gData(12) <> "" Then txtTimeout.Text = gData(12)
        txtUsername.Text = gData(13)
        ' Every "_$PW$_" is removed, so a stored "abc_$PW$_" shows as "abc".
        txtPassword.Text = Replace(gData(14), "_$PW$_", "")
        ' Empty slots are skipped so CBool never sees ""; saved values are "1" or "0", which
        ' convert to True and False.
        If gData(15) <> "" Then chkEnableSSL.Checked = CBool(gData(15))
        If gData(16) <> "" Then chkHTML.Checked = CBool(gData(16))
        If gData(17) <> "" Then cmbPriority.Text = gData(17)
        If gData(18) <> "" Then cmbNotification.Text = gData(18)
        If gData(19) <> "" Then chkAddressValidation.Checked = CBool(gData(19))

    End Sub

    ''' <summary>
    ''' The checks run in order and the first failure marks its field and returns. The dialog then
    ''' stays open and gData keeps its loaded values. A passing check clears any earlier error mark
    ''' on its field.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' The server is only required in SMTPmail mode, since SendMail never stores it.
        If gCommandName = "SMTPmail" AndAlso txtSMTPserver.Text = "" Then
            ErrorProvider1.SetError(txtSMTPserver, "SMTP Server not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSMTPserver, "")
        End If

        If txtSenderAddress.Text = "" Then
            ErrorProvider1.SetError(txtSenderAddress, "Sender Address not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSenderAddress, "")
        End If

        If txtRecipientAddress.Text = "" Then
            ErrorProvider1.SetError(txtRecipientAddress, "Recipient Address not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtRecipientAddress, "")
        End If

        ' ReDim without Preserve discards the loaded values and leaves 21 entries (0 to 20) set to
        ' Nothing. In SendMail mode, slots 0 and 11 to 15 therefore come back as Nothing rather
        ' than their previous text, and slot 20 is never filled.
        ReDim gData(20)

        If gCommandName = "SMTPmail" Then gData(0) = txtSMTPserver.Text
        gData(1) = txtSenderName.Text
        gData(2) = txtSenderAddress.Text
        gData(3) = txtRecipientName.Text
        gData(4) = txtRecipientAddress.Text
        gData(5) = txtCCname.Text
        gData(6) = txtCCaddress.Text
        gData(7) = txtBCCaddress.Text
        gData(8) = txtSubject.Text
        ' Only CR LF pairs are encoded, e.g. "Hi" CR LF "Bye" becomes "Hi}:{Bye", which the load
        ' step turns back into two lines.
        gData(9) = Replace(txtMessage.Text, vbNewLine, "}:{")
        gData(10) = txtAttachments.Text
        If gCommandName = "SMTPmail" Then gData(11) = txtPort.Text
        If gCommandName = "SMTPmail" Then gData(12) = txtTimeout.Text
        If gCommandName = "SMTPmail" Then gData(13) = txtUsername.Text
        If gCommandName = "SMTPmail" Then gData(14) = txtPassword.Text & "_$PW$_"
        ' The Else binds to the inner If, so in SendMail mode neither branch runs and gData(15)
        ' stays Nothing.
        If gCommandName = "SMTPmail" Then If chkEnableSSL.Checked = True Then gData(15) = "1" Else gData(15) = "0"
        If chkHTML.Checked = True Then gData(16) = "1" Else gData(16) = "0"
        gData(17) = cmbPriority.Text
        gData(18) = cmbNotification.Text
        If chkAddressValidation.Checked = True Then gData(19) = "1" Else gData(19) = "0"

        ' Setting DialogResult on a modal form closes it, and the caller reads gData only after
        ' this point.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Nothing is written to gData here, so the caller keeps the array exactly as it was passed in.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseAttachments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseAttachments.Click

        ' When the current text is non-empty and contains no invalid path characters, it is split
        ' into folder and file name to pre-select it in the dialog. Otherwise the dialog opens
        ' with no file name.
        With OpenFileDialog
            If txtAttachments.Text <> "" And txtAttachments.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtAttachments.Text)
                .FileName = IO.Path.GetFileName(txtAttachments.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The chosen path replaces the whole field, so only one attachment path is kept.
                txtAttachments.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Each icon MouseDown handler follows the same pattern: it focuses its matching text box and
    ''' then opens the shared context menu at the click position, relative to the clicked control.
    ''' </summary>
    Private Sub picSMTPserver_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSMTPserver.MouseDown

        txtSMTPserver.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub


    Private Sub picSenderName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSenderName.MouseDown

        txtSenderName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picRecipientName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRecipientName.MouseDown

        txtRecipientName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSenderAddress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSenderAddress.MouseDown

        txtSenderAddress.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picRecipientAddress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRecipientAddress.MouseDown

        txtRecipientAddress.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picCCname_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCCname.MouseDown

        txtCCname.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picCCaddress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCCaddress.MouseDown

        txtCCaddress.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picBCCaddress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBCCaddress.MouseDown

        txtBCCaddress.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSubject_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSubject.MouseDown

        txtSubject.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picMessage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMessage.MouseDown

        txtMessage.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picAttachments_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAttachments.MouseDown

        txtAttachments.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picPort_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPort.MouseDown

        txtPort.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub


    Private Sub picTimeout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown

        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown

        txtUsername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    ''' <summary>
    ''' The password field follows the same focus-then-menu order as the handlers above it.
    ''' </summary>
    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown

        txtPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

End Class
