''' <summary>
''' Dialog that loads five command settings from the shared gData array into text boxes, requires
''' every one to be non-empty when OK is pressed, and writes them back to gData in the same slot
''' order before closing with an OK result. Cancel closes without touching gData, so gData holds the
''' edited values only after an OK result. Each picture box focuses its own text box and then opens
''' the popup menu built by ContextPopupMenu at the click point.
''' </summary>
Public Class frmCommandADremoveGroupMember

    Private Sub frmCommandADremoveGroupMember_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Slots 0 to 4 hold username, password, domain, group and user, so gData must already have
        ' at least five elements when the form loads.
        txtUsername.Text = gData(0)
        txtPassword.Text = gData(1)
        txtDomain.Text = gData(2)
        txtGroup.Text = gData(3)
        txtUser.Text = gData(4)

    End Sub
    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub
    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Fields are checked in order, and the first empty one gets the error and ends the click,
        ' so fields after it keep whatever error mark they had before.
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

        If txtDomain.Text = "" Then
            ErrorProvider1.SetError(txtDomain, "Domain not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDomain, "")
        End If

        If txtGroup.Text = "" Then
            ErrorProvider1.SetError(txtGroup, "Group not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtGroup, "")
        End If

        If txtUser.Text = "" Then
            ErrorProvider1.SetError(txtUser, "User not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtUser, "")
        End If

        ' ReDim without Preserve clears gData and sizes it to exactly five elements, indexes 0 to
        ' 4, so any extra slots are dropped.
        ReDim gData(4)

        gData(0) = txtUsername.Text
        ' The password is stored with a marker suffix, so "abc" becomes "abc_$PW$_".
        gData(1) = txtPassword.Text & "_$PW$_"
        gData(2) = txtDomain.Text
        gData(3) = txtGroup.Text
        gData(4) = txtUser.Text

        Me.DialogResult = DialogResult.OK

    End Sub
    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown

        ' The text box gets focus before the menu opens at the click point, which is relative to
        ' the picture box; the other four picture-box handlers follow the same pattern.
        Me.txtDomain.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picGroup.MouseDown

        Me.txtGroup.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown

        Me.txtPassword.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picUser_MouseDown(sender As Object, e As MouseEventArgs) Handles picUser.MouseDown

        Me.txtUser.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown

        Me.txtUsername.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
End Class
