''' <summary>
''' Edits five values passed through the shared array gData: the username, password, domain, group
''' and user. On load the boxes are filled from gData indexes 0 to 4. OK writes them back to the
''' same indexes, but only once every box is non-empty. The picture beside each box focuses that box
''' and opens the ContextPopupMenu popup at the click point.
''' </summary>
Public Class frmCommandADaddGroupMember

    ''' <summary>
    ''' Expects gData to already hold at least five entries, or indexing throws.
    ''' </summary>
    Private Sub frmCommandAddGroupMember_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

        ' Checks run top to bottom and stop at the first empty box, so only that box is flagged;
        ' an empty message clears the icon on boxes that now pass.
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

        ' ReDim without Preserve replaces gData with a new five-slot array, dropping any extra
        ' entries.
        ReDim gData(4)
        gData(0) = txtUsername.Text
        ' The stored password gets the "_$PW$_" suffix appended.
        gData(1) = txtPassword.Text & "_$PW$_"
        gData(2) = txtDomain.Text
        gData(3) = txtGroup.Text
        gData(4) = txtUser.Text

        ' Setting DialogResult closes the modal form; Cancel leaves gData unchanged.
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Focusing first keeps the matching box active while the menu is open; the other picture
    ''' handlers repeat this.
    ''' </summary>
    Private Sub picDomain_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picGroup_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picGroup.MouseDown
        txtGroup.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUser_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picUser.MouseDown
        txtUser.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
