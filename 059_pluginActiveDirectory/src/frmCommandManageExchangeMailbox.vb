''' <summary>
''' A dialog that edits a 21-slot string array, gData, holding the settings of an Exchange mailbox
''' command. Load copies each slot into its control, and OK validates the required fields and
''' rebuilds the array in the same slot order. The radio handlers enable, disable or show controls
''' to suit the chosen server type, mailbox action and removal mode. The variable combo lists the
''' names from gVariables and gVariablesShared in angle brackets. Each picture box opens a shared
''' context menu for its paired text box.
''' </summary>
Friend Class frmCommandManageExchangeMailbox
    ''' <summary>
    ''' Rebuilds the combo from scratch, with local variables first and then shared ones, so a name
    ''' present in both lists appears twice. A variable named Count is listed as &lt;Count&gt;. Any
    ''' exception is swallowed, which can leave the list partly filled.
    ''' </summary>
    Private Sub LoadVariables()
        Try
            cmbVarName.Items.Clear()

            If gVariables IsNot Nothing Then
                For Each ovar As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & ovar.varName & ">")
                Next
            End If

            If gVariablesShared IsNot Nothing Then
                For Each ovar As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & ovar.varName & ">")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the current text before reloading because Items.Clear empties the selection. The old
    ''' text is put back only if an item with that exact text still exists, so a variable that was
    ''' deleted leaves the combo blank.
    ''' </summary>
    Private Sub RefreshVariables()
        Try
            Dim xVar As String = cmbVarName.Text
            Call LoadVariables()
            If xVar <> "" And cmbVarName.Items.Contains(xVar) Then
                cmbVarName.Text = xVar
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The order of the steps matters: the variables must be loaded before gData(17) is matched
    ''' against the combo items, and the option buttons must be set before the text fields are
    ''' filled.
    ''' </summary>
    Private Sub frmCommandManageExchangeMailbox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'check if variables are there
        If gVariables Is Nothing And gVariablesShared Is Nothing Then
            MessageBox.Show("There are no variables defined!" & vbNewLine & vbNewLine &
                            "Please define at least one user-defined variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If

        Call LoadVariables()

        ' Checking a server option fires its CheckedChanged handler, which writes a placeholder
        ' URL into txtPowerShellURL. Doing this before the fields are filled lets the stored
        ' gData(0) replace that placeholder. An unknown or empty code checks no server option.
        Select Case gData(18)
            Case "2010"
                optServerOther.Checked = True
            Case "2013"
                optServer2013.Checked = True
            Case "2013OP"
                optServer2013OP.Checked = True
        End Select


        'set data in dialog
        txtPowerShellURL.Text = gData(0)
        txtDomain.Text = gData(1)
        txtDatabase.Text = gData(2)
        txtUsername.Text = gData(3)
        txtPassword.Text = gData(4)
        txtOU.Text = gData(5)
        txtAccountName.Text = gData(6)
        txtFirstname.Text = gData(7)
        txtLastname.Text = gData(8)
        txtEmail.Text = gData(9)
        txtUserPassword.Text = gData(10)
        ' Flags are stored as "1" or "0", and CBool turns these into True or False. Empty slots
        ' are skipped because CBool of an empty string throws.
        If gData(11) <> "" Then chkRemoveAddresses.Checked = CBool(gData(11))
        If gData(12) <> "" Then chkResetPassword.Checked = CBool(gData(12))

        ' Checking an action option fires its handler, which sets which identity fields are
        ' enabled for that action.
        Select Case gData(13)
            Case "ENABLE"
                optEnable.Checked = True
            Case "CHANGE"
                optChange.Checked = True
            Case "DELETE"
                optDelete.Checked = True
            Case Else
                optCreate.Enabled = True
        End Select

        txtPrimaryEmailAddress.Text = gData(14)
        txtFallback1.Text = gData(15)
        txtFallback2.Text = gData(16)

        ' Restores the target variable only if it is still defined. Otherwise the combo stays
        ' empty.
        If gData(17) <> "" Then
            If cmbVarName.Items.Contains(gData(17)) Then cmbVarName.Text = gData(17)
        End If

        If gData(19) <> "" Then chkPermanent.Checked = CBool(gData(19))
        ' An unknown or empty removal code checks neither option, and chkPermanent then keeps its
        ' designer visibility.
        Select Case gData(20)
            Case "DISABLE"
                optDisable.Checked = True
            Case "REMOVE"
                optRemove.Checked = True
        End Select
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Each check runs in turn and stops at the first empty required field, marking only that field
    ''' with an error. Fields that pass have their earlier error cleared. The domain is required
    ''' only when the Create action is chosen.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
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

        If optCreate.Checked Then
            If txtDomain.Text = "" Then
                ErrorProvider1.SetError(txtDomain, "Domain not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDomain, "")
            End If
        End If

        ' ReDim without Preserve throws away the old contents and creates slots 0 to 20. The slot
        ' order must match the reads in Load.
        ReDim gData(20)
        gData(0) = txtPowerShellURL.Text
        gData(1) = txtDomain.Text
        gData(2) = txtDatabase.Text
        gData(3) = txtUsername.Text
        ' The literal suffix _$PW$_ is added to both password slots, 4 and 10. Load copies these
        ' slots back into the boxes as they are.
        gData(4) = txtPassword.Text & "_$PW$_"
        gData(5) = txtOU.Text
        gData(6) = txtAccountName.Text
        gData(7) = txtFirstname.Text
        gData(8) = txtLastname.Text
        gData(9) = txtEmail.Text
        gData(10) = txtUserPassword.Text & "_$PW$_"
        If chkRemoveAddresses.Checked Then
            gData(11) = "1"
        Else
            gData(11) = "0"
        End If
        If chkResetPassword.Checked Then
            gData(12) = "1"
        Else
            gData(12) = "0"
        End If
        ' Any state other than Create, Enable or Change is stored as DELETE.
        If optCreate.Checked Then
            gData(13) = "CREATE"
        ElseIf optEnable.Checked Then
            gData(13) = "ENABLE"
        ElseIf optChange.Checked Then
            gData(13) = "CHANGE"
        Else
            gData(13) = "DELETE"
        End If

        gData(14) = txtPrimaryEmailAddress.Text
        gData(15) = txtFallback1.Text
        gData(16) = txtFallback2.Text
        ' Stores the combo text as shown, brackets included, for example <Count>, which is the
        ' form Load matches against the items.
        gData(17) = cmbVarName.Text

        ' If no server option is checked, slot 18 stays Nothing after the ReDim. Load's Select
        ' Case then matches none of its cases.
        If optServerOther.Checked Then
            gData(18) = "2010"
        ElseIf optServer2013.Checked Then
            gData(18) = "2013"
        ElseIf optServer2013OP.Checked Then
            gData(18) = "2013OP"
        End If
        If chkPermanent.Checked Then
            gData(19) = "1"
        Else
            gData(19) = "0"
        End If

        ' Any state other than Disable is saved as REMOVE, so an unset pair defaults to removal.
        If optDisable.Checked Then
            gData(20) = "DISABLE"
        Else
            gData(20) = "REMOVE"
        End If

        ' Setting DialogResult on a form shown with ShowDialog closes it and returns this result
        ' to the caller. The validation exits above leave the dialog open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The handler does not test optCreate.Checked, so it runs when the option is unchecked too.
    ''' The layout ends up as set by whichever action handler fires last. Create is the only action
    ''' that enables the domain, OU, name, user password and reset-password fields.
    ''' </summary>
    Private Sub optCreate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optCreate.CheckedChanged
        txtDomain.Enabled = True
        picDomain.Enabled = True
        txtOU.Enabled = True
        picOU.Enabled = True
        txtAccountName.Enabled = True
        picAccountName.Enabled = True
        txtFirstname.Enabled = True
        picFirstname.Enabled = True
        txtLastname.Enabled = True
        picLastname.Enabled = True
        txtUserPassword.Enabled = True
        picUserPassword.Enabled = True
        chkResetPassword.Enabled = True
        panelExtra.Visible = True
        panelDelete.Visible = False
    End Sub

    ''' <summary>
    ''' For Enable, only the account name stays editable among the identity fields, and the extra
    ''' panel stays visible.
    ''' </summary>
    Private Sub optEnable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optEnable.CheckedChanged
        txtDomain.Enabled = False
        picDomain.Enabled = False
        txtOU.Enabled = False
        picOU.Enabled = False
        txtAccountName.Enabled = True
        picAccountName.Enabled = True
        txtFirstname.Enabled = False
        picFirstname.Enabled = False
        txtLastname.Enabled = False
        picLastname.Enabled = False
        txtUserPassword.Enabled = False
        picUserPassword.Enabled = False
        chkResetPassword.Enabled = False
        panelExtra.Visible = True
        panelDelete.Visible = False
    End Sub

    ''' <summary>
    ''' This sets exactly the same layout as the Enable handler.
    ''' </summary>
    Private Sub optChange_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optChange.CheckedChanged
        txtDomain.Enabled = False
        picDomain.Enabled = False
        txtOU.Enabled = False
        picOU.Enabled = False
        txtAccountName.Enabled = True
        picAccountName.Enabled = True
        txtFirstname.Enabled = False
        picFirstname.Enabled = False
        txtLastname.Enabled = False
        picLastname.Enabled = False
        txtUserPassword.Enabled = False
        picUserPassword.Enabled = False
        chkResetPassword.Enabled = False
        panelExtra.Visible = True
        panelDelete.Visible = False
    End Sub

    ''' <summary>
    ''' For Delete, the extra panel is swapped for the delete panel, which holds the Disable/Remove
    ''' choice and chkPermanent.
    ''' </summary>
    Private Sub optDelete_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDelete.CheckedChanged
        txtDomain.Enabled = False
        picDomain.Enabled = False
        txtOU.Enabled = False
        picOU.Enabled = False
        txtAccountName.Enabled = True
        picAccountName.Enabled = True
        txtFirstname.Enabled = False
        picFirstname.Enabled = False
        txtLastname.Enabled = False
        picLastname.Enabled = False
        txtUserPassword.Enabled = False
        picUserPassword.Enabled = False
        chkResetPassword.Enabled = False
        panelExtra.Visible = False
        panelDelete.Visible = True
    End Sub

    ''' <summary>
    ''' Focus moves to the paired text box first, so that box is the focused control while the
    ''' shared context menu opens at the click point. The other picture-box handlers below repeat
    ''' this pattern for their own boxes.
    ''' </summary>
    Private Sub picAccountName_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccountName.MouseDown
        txtAccountName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDatabase_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDatabase.MouseDown
        txtDatabase.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDomain_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picEmail_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEmail.MouseDown
        txtEmail.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFirstname_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFirstname.MouseDown
        txtFirstname.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picLastname_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLastname.MouseDown
        txtLastname.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOU_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOU.MouseDown
        txtOU.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPowerShellURL_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPowerShellURL.MouseDown
        txtPowerShellURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUserPassword_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUserPassword.MouseDown
        txtUserPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPrimaryEmailAddress_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPrimaryEmailAddress.MouseDown
        txtPrimaryEmailAddress.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFallback1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFallback1.MouseDown
        txtFallback1.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFallback2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFallback2.MouseDown
        txtFallback2.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Each of the three server handlers overwrites txtPowerShellURL with the same placeholder, so
    ''' switching servers by hand discards the URL the user entered. This one leaves the database
    ''' field enabled.
    ''' </summary>
    Private Sub optServerOther_CheckedChanged(sender As Object, e As EventArgs) Handles optServerOther.CheckedChanged
        txtDatabase.Enabled = True
        picDatabase.Enabled = True
        lblServer.Text = "Exchange server powershell URL :"
        txtPowerShellURL.Text = "https://servername/powershell"
        lblFallback1.Text = "Fallback-1 primary address (optional) :"
        panel2010.Visible = True
        panel2010B.Visible = True
        lblOU.Text = "Organizational unit (optional) :"
        optEnable.Text = "Enable"
        optChange.Visible = True
        optDelete.Visible = True
    End Sub

    ''' <summary>
    ''' The only difference from the other two server handlers is that the database field is
    ''' disabled, so whatever text it holds is still saved to slot 2.
    ''' </summary>
    Private Sub optServer2013_CheckedChanged(sender As Object, e As EventArgs) Handles optServer2013.CheckedChanged
        txtDatabase.Enabled = False
        picDatabase.Enabled = False
        lblServer.Text = "Exchange server powershell URL :"
        txtPowerShellURL.Text = "https://servername/powershell"
        lblFallback1.Text = "Fallback-1 primary address (optional) :"
        panel2010.Visible = True
        panel2010B.Visible = True
        lblOU.Text = "Organizational unit (optional) :"
        optEnable.Text = "Enable"
        optChange.Visible = True
        optDelete.Visible = True
    End Sub

    ''' <summary>
    ''' This sets the same layout as the handler for the other server type, with the database field
    ''' enabled.
    ''' </summary>
    Private Sub optServer2013OP_CheckedChanged(sender As Object, e As EventArgs) Handles optServer2013OP.CheckedChanged
        txtDatabase.Enabled = True
        picDatabase.Enabled = True
        lblServer.Text = "Exchange server powershell URL :"
        txtPowerShellURL.Text = "https://servername/powershell"
        lblFallback1.Text = "Fallback-1 primary address (optional) :"
        panel2010.Visible = True
        panel2010B.Visible = True
        lblOU.Text = "Organizational unit (optional) :"
        optEnable.Text = "Enable"
        optChange.Visible = True
        optDelete.Visible = True
    End Sub

    ''' <summary>
    ''' Reloads the variable list while keeping the current selection if it still exists.
    ''' </summary>
    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        Call RefreshVariables()
    End Sub

    ''' <summary>
    ''' The permanent flag is hidden when disabling is chosen, but its checked state is still saved
    ''' to slot 19.
    ''' </summary>
    Private Sub optDisable_CheckedChanged(sender As Object, e As EventArgs) Handles optDisable.CheckedChanged
        chkPermanent.Visible = False
    End Sub

    ''' <summary>
    ''' The permanent checkbox is shown only for the Remove mode.
    ''' </summary>
    Private Sub optRemove_CheckedChanged(sender As Object, e As EventArgs) Handles optRemove.CheckedChanged
        chkPermanent.Visible = True
    End Sub
End Class
