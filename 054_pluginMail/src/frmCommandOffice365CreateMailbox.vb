''' <summary>
''' Edits the twelve settings of a create-mailbox command through the shared gData array, which
''' carries them both into and out of the dialog. On load, slot 0 through slot 11 are copied into
''' the text boxes and the Kerberos check box. OK checks the required fields in a fixed order and
''' stops at the first empty one. If all are filled, it rebuilds gData in the same slot order and
''' closes with OK. Each picture box next to a field focuses that field and opens the shared popup
''' menu from modPopupMenus.
''' </summary>
Public Class frmCommandOffice365CreateMailbox
    ''' <summary>
    ''' The caller must fill gData with at least twelve entries before the form loads, because
    ''' indexes 0 to 11 are read without a bounds check.
    ''' </summary>
    Private Sub frmCommandCreateOffice365Mailbox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Do not translate !!!
        If gData(0) <> "" Then txtPowerShellURL.Text = gData(0)
        txtUsername.Text = gData(1)
        txtPassword.Text = gData(2)
        txtUserPrincipalName.Text = gData(3)
        txtAccountName.Text = gData(4)
        txtPrimaryEmailAddress.Text = gData(5)
        txtLicenseType.Text = gData(6)
        txtUsageLocation.Text = gData(7)
        txtOnPremiseURL.Text = gData(8)
        If gData(9) <> "" Then txtWaitTime.Text = gData(9)
        txtRemoteRoutingAddress.Text = gData(10)
        ' The "1" or "0" written by cmdOk_Click is converted back to a Boolean implicitly here.
        If gData(11) <> "" Then chkKerberos.Checked = gData(11)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes a form shown with ShowDialog, and gData is left exactly as
        ' it was loaded.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Checks run top to bottom and exit on the first empty box. Markers on boxes already
        ' passed are cleared, but boxes after the failure keep any marker from an earlier click.
        ' License type and usage location are never required.
        If txtPowerShellURL.Text = "" Then
            ErrorProvider1.SetError(txtPowerShellURL, "Powershell URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPowerShellURL, "")
        End If

        If txtUsername.Text = "" Then
            ErrorProvider1.SetError(txtUsername, "Username not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtUsername, "")
        End If

        If txtPassword.Text = "" Then
            ErrorProvider1.SetError(txtPassword, "Password not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPassword, "")
        End If

        If txtAccountName.Text = "" Then
            ErrorProvider1.SetError(txtAccountName, "Account name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtAccountName, "")
        End If

        If txtUserPrincipalName.Text = "" Then
            ErrorProvider1.SetError(txtUserPrincipalName, "UserPrincipalName not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtUserPrincipalName, "")
        End If

        If txtPrimaryEmailAddress.Text = "" Then
            ErrorProvider1.SetError(txtPrimaryEmailAddress, "Primary SMTP address not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPrimaryEmailAddress, "")
        End If

        If txtRemoteRoutingAddress.Text = "" Then
            ErrorProvider1.SetError(txtRemoteRoutingAddress, "Remote routing address not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRemoteRoutingAddress, "")
        End If

        If txtOnPremiseURL.Text = "" Then
            ErrorProvider1.SetError(txtOnPremiseURL, "On-premise URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOnPremiseURL, "")
        End If

        If txtWaitTime.Text = "" Then
            ErrorProvider1.SetError(txtWaitTime, "Wait time not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtWaitTime, "")
        End If

        ' ReDim without Preserve replaces the array with twelve empty slots, so nothing from the
        ' loaded data survives unless it is written again below.
        ReDim gData(11)
        ' Do not translate !!!
        gData(0) = txtPowerShellURL.Text
        gData(1) = txtUsername.Text
        ' The password is stored with the literal suffix "_$PW$_" appended, while the load handler
        ' puts slot 2 into the box unchanged.
        gData(2) = txtPassword.Text & "_$PW$_"
        gData(3) = txtUserPrincipalName.Text
        gData(4) = txtAccountName.Text
        gData(5) = txtPrimaryEmailAddress.Text
        gData(6) = txtLicenseType.Text
        gData(7) = txtUsageLocation.Text
        gData(8) = txtOnPremiseURL.Text
        gData(9) = txtWaitTime.Text
        gData(10) = txtRemoteRoutingAddress.Text
        ' The check box is saved as the text "1" or "0", not as True or False.
        If chkKerberos.Checked = True Then
            gData(11) = "1"
        Else
            gData(11) = "0"
        End If
        ' Only this line returns OK, and it is reached only after every required field has passed
        ' its check.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Focus moves to the matching text box before the menu opens, so that box is the focused
    ''' control while the menu is shown. The menu appears at the click point relative to the picture
    ''' box.
    ''' </summary>
    Private Sub picAccountName_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccountName.MouseDown
        txtAccountName.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picLicenseType_MouseDown(sender As Object, e As MouseEventArgs) Handles picLicenseType.MouseDown
        txtLicenseType.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOnPremiseURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picOnPremiseURL.MouseDown
        txtOnPremiseURL.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPowerShellURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picPowerShellURL.MouseDown
        txtPowerShellURL.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPrimaryEmailAddress_MouseDown(sender As Object, e As MouseEventArgs) Handles picPrimaryEmailAddress.MouseDown
        txtPrimaryEmailAddress.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRemoteRoutingAddress_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoteRoutingAddress.MouseDown
        txtRemoteRoutingAddress.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsageLocation_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsageLocation.MouseDown
        txtUsageLocation.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUserPrincipalName_MouseDown(sender As Object, e As MouseEventArgs) Handles picUserPrincipalName.MouseDown
        txtUserPrincipalName.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Same pattern as the other picture-box handlers, here targeting the wait time box.
    ''' </summary>
    Private Sub picWaitTime_MouseDown(sender As Object, e As MouseEventArgs) Handles picWaitTime.MouseDown
        txtWaitTime.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
