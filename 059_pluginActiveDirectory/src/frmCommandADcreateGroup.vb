''' <summary>
''' Dialog for editing the parameters of a group-creation command, kept in the shared gData string
''' array by fixed index. Load copies the stored values into the controls. OK checks the required
''' fields, rebuilds the array from the controls and closes with OK. Cancel leaves gData untouched.
''' Index 7 is neither read nor written here.
''' </summary>
Friend Class frmCommandADcreateGroup
    Inherits Form

    Private Sub frmCommandADcreateGroup_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        txtDomain.Text = gData(0)

        If gData(1) <> "" Then
            ' Any nonzero integer checks the box, and "1" is what OK writes. Setting Checked here
            ' raises CheckedChanged, which can replace the domain loaded just above with
            ' "RootDSE".
            chkLocalMachine.Checked = CBool(Integer.Parse(gData(1)))
        End If

        txtOU.Text = gData(2)

        txtGroupName.Text = gData(3)

        ' Any value other than DomainLocal or Universal, including an empty string, falls back to
        ' Global.
        Select Case gData(4)

            Case "DomainLocal"
                optScopeDomainLocal.Checked = True

            Case "Universal"
                optScopeUniversal.Checked = True

            Case Else
                optScopeGlobal.Checked = True

        End Select

        ' Every value except Distribution selects Security.
        Select Case gData(5)

            Case "Distribution"
                optTypeDistribution.Checked = True

            Case Else
                optTypeSecurity.Checked = True

        End Select


        txtGroupDescription.Text = gData(6)


        txtUsername.Text = gData(8)
        txtPassword.Text = gData(9)

    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOk.Click

        ' Controllo dati obbligatori

        If txtDomain.Text = "" Then
            ErrorProvider1.SetError(txtDomain, "Domain not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDomain, "")
        End If

        If txtGroupName.Text = "" Then
            ErrorProvider1.SetError(txtGroupName, "Group name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtGroupName, "")
        End If

        If txtGroupDescription.Text = "" Then
            ErrorProvider1.SetError(txtGroupDescription, "Group description not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtGroupDescription, "")
        End If

        ' ReDim without Preserve allocates a fresh array of ten elements, indexes 0 to 9. Anything
        ' stored before is dropped, and index 7 ends up Nothing.
        ReDim gData(9)

        gData(0) = txtDomain.Text

        If chkLocalMachine.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If

        gData(2) = txtOU.Text
        gData(3) = txtGroupName.Text

        If optScopeDomainLocal.Checked Then
            gData(4) = "DomainLocal"
        ElseIf optScopeUniversal.Checked Then
            gData(4) = "Universal"
        Else
            gData(4) = "Global"
        End If

        If optTypeDistribution.Checked Then
            gData(5) = "Distribution"
        Else
            gData(5) = "Security"
        End If

        gData(6) = txtGroupDescription.Text

        gData(8) = txtUsername.Text
        ' A fixed suffix is appended to the password, so the stored value never equals the raw
        ' text box contents.
        gData(9) = txtPassword.Text & "_$PW$_"

        ' Setting DialogResult closes a modally shown form and reports the outcome to its caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown

        ' Focus moves to the matching text box before the shared popup menu opens at the click
        ' point.
        txtDomain.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picGroupName_MouseDown(sender As Object, e As MouseEventArgs) Handles picGroupName.MouseDown

        txtGroupName.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picOU_MouseDown(sender As Object, e As MouseEventArgs) Handles picOU.MouseDown

        txtOU.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub chkLocalMachine_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocalMachine.CheckedChanged

        ' When local machine is chosen, the domain cannot be edited and is set to RootDSE, so the
        ' domain check in OK always passes. Unchecking re-enables the box but keeps that text.
        picDomain.Enabled = Not chkLocalMachine.Checked
        txtDomain.Enabled = Not chkLocalMachine.Checked

        If chkLocalMachine.Checked Then
            txtDomain.Text = "RootDSE"
        End If

    End Sub

    Private Sub picGroupDescription_MouseDown(sender As Object, e As MouseEventArgs) Handles picGroupDescription.MouseDown

        txtGroupDescription.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown

        txtUsername.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown

        txtPassword.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
End Class
