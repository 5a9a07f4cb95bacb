''' <summary>
''' Dialog for editing the settings of an Active Directory contact-deletion command, exchanged
''' through the shared gData array. Load copies gData slots 0 to 6 into the controls. OK checks that
''' domain and contact name are filled, then rebuilds gData from the controls in the same slot
''' order. Cancel only sets the dialog result. Each picture box moves focus to its text field and
''' opens the popup menu from ContextPopupMenu.
''' </summary>
Friend Class frmCommandADdeleteContact

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmCommandADdeleteContact_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' gData must already hold at least seven entries here, or indexing fails.
        txtDomain.Text = gData(0)
        If gData(1) = "" Then
            'Do Nothing
        Else
            ' Only integer text is accepted: "1" checks the box and "0" clears it, while
            ' non-numeric text throws. Checking the box fires CheckedChanged, which replaces the
            ' domain just loaded with "RootDSE".
            chkLocalMachine.Checked = CBool(Integer.Parse(gData(1)))
        End If
        txtContactName.Text = gData(2)
        txtOU.Text = gData(3)
        ' Any value other than "2012" leaves the designer's default option selected.
        If gData(4) = "2012" Then
            opt2012.Checked = True
        End If
        txtUsername.Text = gData(5)
        txtPasswordLogon.Text = gData(6)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click

        ' Validation stops at the first empty required field, so a later field's error is not
        ' shown until the earlier one is filled.
        If txtDomain.Text = "" Then
            ErrorProvider1.SetError(txtDomain, "Domain not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDomain, "")
        End If

        If txtContactName.Text = "" Then
            ErrorProvider1.SetError(txtContactName, "Contact name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtContactName, "")
        End If

        ' ReDim without Preserve discards the old contents and leaves exactly seven slots.
        ReDim gData(6)
        gData(0) = txtDomain.Text
        If chkLocalMachine.Checked = True Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        gData(2) = txtContactName.Text
        gData(3) = txtOU.Text
        If opt2012.Checked = True Then
            gData(4) = "2012"
        Else
            ' Every state other than opt2012 is saved as "2008".
            gData(4) = "2008"
        End If
        gData(5) = txtUsername.Text
        ' The suffix is appended even to an empty password, which is then stored as "_$PW$_".
        gData(6) = txtPasswordLogon.Text & "_$PW$_"

        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub chkLocalMachine_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLocalMachine.CheckedChanged

        If chkLocalMachine.Checked Then
            picDomain.Enabled = False
            txtDomain.Enabled = False
            txtDomain.Text = "RootDSE"
        Else
            picDomain.Enabled = True
            txtDomain.Enabled = True
        End If

    End Sub

    Private Sub picDomain_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDomain.MouseDown

        txtDomain.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picContactName_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picContactName.MouseDown

        txtContactName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picOU_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picOU.MouseDown

        txtOU.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picUsername.MouseDown

        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPasswordLogon_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picPasswordLogon.MouseDown

        txtPasswordLogon.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
