''' <summary>
''' Edits the settings of a delete-user command, exchanging them with the caller through the shared
''' gData string array. Load fills the controls from gData; OK validates, rebuilds gData and sets
''' DialogResult so the caller can read the values back. Cancel sets DialogResult without touching
''' gData.
''' </summary>
Friend Class frmCommandADdeleteUser
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmCommandADdeleteUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtDomain.Text = gData(0)

        ' Expects "1" or "0" as OK writes them, so any other non-numeric text makes Integer.Parse
        ' throw. Checking the box raises CheckedChanged, which replaces the domain loaded above
        ' with "RootDSE".
        If gData(1) <> "" Then chkLocalMachine.Checked = CBool(Integer.Parse(gData(1)))

        txtLogonName.Text = gData(3)

        ' Any value other than "2012" leaves the option buttons as designed, and OK then writes
        ' "2008".
        If gData(4) = "2012" Then
            opt2012.Checked = True
        End If

        txtUsername.Text = gData(5)
        txtPasswordLogon.Text = gData(6)

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' A failed check shows its message and exits without setting DialogResult, so the dialog
        ' stays open. A pass clears any earlier message.
        If txtDomain.Text = "" Then
            ErrorProvider1.SetError(txtDomain, "Domain not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDomain, "")
        End If

        If txtLogonName.Text = "" Then
            ErrorProvider1.SetError(txtLogonName, "Logon name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtLogonName, "")
        End If

        ' New String(6) gives seven slots, indices 0 to 6, and index 2 is always left empty.
        gData = New String(6) {}
        gData(0) = txtDomain.Text
        If chkLocalMachine.Checked Then gData(1) = "1" Else gData(1) = "0"
        gData(2) = ""
        gData(3) = txtLogonName.Text
        If opt2012.Checked Then gData(4) = "2012" Else gData(4) = "2008"
        gData(5) = txtUsername.Text
        ' Load puts gData(6) back into the box unchanged, suffix included.
        gData(6) = txtPasswordLogon.Text & "_$PW$_"

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub chkLocalMachine_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocalMachine.CheckedChanged

        picDomain.Enabled = Not chkLocalMachine.Checked
        txtDomain.Enabled = Not chkLocalMachine.Checked
        ' In local-machine mode the domain is forced to "RootDSE", so the empty-domain check in OK
        ' passes.
        If chkLocalMachine.Checked Then txtDomain.Text = "RootDSE"

    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown

        ' Each picture box focuses its paired text box, then shows the ContextPopupMenu at the
        ' click point.
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picLogonName_MouseDown(sender As Object, e As MouseEventArgs) Handles picLogonName.MouseDown

        txtLogonName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown

        txtUsername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub txtPasswordLogon_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles txtPasswordLogon.MouseDoubleClick

        txtPasswordLogon.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

End Class
