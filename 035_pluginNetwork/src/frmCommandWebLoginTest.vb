''' <summary>
''' Edits the settings of a web login test command, which are held as eleven strings in the shared
''' gData array. Load fills both variable combo boxes with the names from gVariables and
''' gVariablesShared, written as "&lt;name&gt;", and then copies gData into the controls. The OK
''' handler checks the required fields one at a time and stops at the first empty one. If all are
''' set, it rebuilds gData in the same slot order and returns OK. The picture handlers focus their
''' text box and then open the popup menu from ContextPopupMenu.
''' </summary>
Friend Class frmCommandWebLoginTest

    Private Sub frmCommandWebLoginTest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.cmbVarResult.Items.Clear()
        Me.cmbVarDuration.Items.Clear()

        If gVariables IsNot Nothing Then
            ' search variables
            Dim v As clsVariable
            ' A name that is in both lists is added twice. Each combo gets the same entries, so
            ' the later Contains checks work the same way for both.
            For Each v In gVariables
                Me.cmbVarResult.Items.Add("<" & v.varName & ">")
                Me.cmbVarDuration.Items.Add("<" & v.varName & ">")
            Next
        End If

        If gVariablesShared IsNot Nothing Then
            ' search variables
            Dim v As clsVariable
            For Each v In gVariablesShared
                Me.cmbVarResult.Items.Add("<" & v.varName & ">")
                Me.cmbVarDuration.Items.Add("<" & v.varName & ">")
            Next
        End If

        ' Slots 0 to 10 must all exist, or indexing throws. The password in slot 4 is shown just
        ' as it is stored.
        Me.txtURL.Text = gData(0)
        Me.txtUsernameField.Text = gData(1)
        Me.txtUsername.Text = gData(2)
        Me.txtPasswordField.Text = gData(3)
        Me.txtPassword.Text = gData(4)
        Me.txtLoginFailSearchText.Text = gData(5)
        Me.txtLogoutURL.Text = gData(6)

        ' The empty check guards against CBool(""), which throws. Saved values are "1" or "0",
        ' which CBool turns into True and False.
        If gData(7) <> "" Then Me.chkSaveResult.Checked = CBool(gData(7))

        If gData(8) <> "" Then
            ' A saved variable is restored only if it is still listed. Otherwise the combo is left
            ' blank, and that blank is what a later OK saves.
            If Me.cmbVarResult.Items.Contains(gData(8)) Then
                Me.cmbVarResult.Text = gData(8)
            End If
        End If

        If gData(9) <> "" Then Me.chkSaveDuration.Checked = CBool(gData(9))

        If gData(10) <> "" Then
            If Me.cmbVarDuration.Items.Contains(gData(10)) Then
                Me.cmbVarDuration.Text = gData(10)
            End If
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Each required field that is empty shows its error and stops the save. A field that
        ' passes has its old error cleared, so only the first missing field is marked. Logout URL,
        ' the check boxes and the combos are optional.
        If Me.txtURL.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtURL, "URL not configured!")
            Exit Sub
        End If
        Me.ErrorProvider1.SetError(Me.txtURL, "")
        
        If Me.txtUsernameField.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtUsernameField, "Username form field not configured!")
            Exit Sub
        End If
        Me.ErrorProvider1.SetError(Me.txtUsernameField, "")


        If Me.txtUsername.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtUsername, "Username not configured!")
            Exit Sub
        End If
        Me.ErrorProvider1.SetError(Me.txtUsername, "")

        If Me.txtPasswordField.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtPasswordField, "Password form field not configured!")
            Exit Sub
        End If
        Me.ErrorProvider1.SetError(Me.txtPasswordField, "")

        If Me.txtPassword.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtPassword, "Password not configured!")
            Exit Sub
        End If
        Me.ErrorProvider1.SetError(Me.txtPassword, "")

        If Me.txtLoginFailSearchText.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtLoginFailSearchText, "Login fail search text not configured!")
            Exit Sub
        End If
        Me.ErrorProvider1.SetError(Me.txtLoginFailSearchText, "")

       
        ' ReDim without Preserve makes a new 11-element array (0 to 10). Every slot below is
        ' written again, so no old value survives.
        ReDim gData(10)
        gData(0) = Me.txtURL.Text
        gData(1) = Me.txtUsernameField.Text
        gData(2) = Me.txtUsername.Text
        gData(3) = Me.txtPasswordField.Text
        ' The fixed marker "_$PW$_" is added to the end of the password. For example, "abc" is
        ' stored as "abc_$PW$_".
        gData(4) = Me.txtPassword.Text & "_$PW$_"
        gData(5) = Me.txtLoginFailSearchText.Text
        gData(6) = Me.txtLogoutURL.Text

        ' Check boxes are saved as "1" or "0", the format Load reads back with CBool.
        If Me.chkSaveResult.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If

        gData(8) = Me.cmbVarResult.Text

        If Me.chkSaveDuration.Checked Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If

        gData(10) = Me.cmbVarDuration.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub picLoginFailSearchText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLoginFailSearchText.MouseDown

        Me.txtLoginFailSearchText.Focus()
        ' The text box gets focus before the menu opens, at the click point relative to the
        ' picture that was clicked.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picLogoutURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLogoutURL.MouseDown

        Me.txtLogoutURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown

        Me.txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picURL.MouseDown

        Me.txtURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown

        Me.txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub chkSaveResult_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSaveResult.CheckedChanged

        ' This runs only when Checked changes. If Load leaves the box at its default, the panel
        ' keeps its designer state.
        Me.navSaveResult.Enabled = Me.chkSaveResult.Checked

    End Sub

    Private Sub chkSaveDuration_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSaveDuration.CheckedChanged

        Me.navSaveDuration.Enabled = Me.chkSaveDuration.Checked

    End Sub

   
    Private Sub picUsernameField_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picUsernameField.MouseDown

        Me.txtUsernameField.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPasswordField_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPasswordField.MouseDown

        Me.txtPasswordField.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub txtPasswordField_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtPasswordField.MouseDown

        Me.txtPasswordField.Focus()
        ' This opens on any mouse button pressed in the text box itself, not only on its picture.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
