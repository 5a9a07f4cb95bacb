' Edits the settings of a remote command step. Load copies values from the shared string array
' gData into the controls, and OK writes them back only after validation passes. The stdout and
' stderr combo boxes list global and shared variables as "<name>" entries; LoadVariables builds
' them and RefreshVariables rebuilds them while keeping the current choice. gData uses fixed slots
' 0 to 14, so Load and cmdOk_Click must agree on the order of the slots. OK and Cancel end the
' dialog by setting DialogResult.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandREXEC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both combo boxes get identical entries in the same order, global variables first and then
    ''' shared ones. Each name is wrapped as "&lt;name&gt;", so the text saved in gData(5) and
    ''' gData(6) can later be matched with Items.Contains. A collection that is Nothing is skipped.
    ''' An exception is swallowed, which leaves the lists filled only up to that point.
    ''' </summary>
    Private Sub LoadVariables()

        Try

            ' Reset all
            cmbStdOut.Items.Clear()
            cmbStdErr.Items.Clear()

            ' Load global variables
            If Not gVariables Is Nothing Then
                For Each gvar As clsVariable In gVariables
                    cmbStdOut.Items.Add("<" & gvar.varName & ">")
                    cmbStdErr.Items.Add("<" & gvar.varName & ">")
                Next
            End If
            ' Load shared variables
            If Not gVariablesShared Is Nothing Then
                For Each svar As clsVariable In gVariablesShared
                    cmbStdOut.Items.Add("<" & svar.varName & ">")
                    cmbStdErr.Items.Add("<" & svar.varName & ">")
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Keeps the current text before LoadVariables clears the lists, and restores it only if an
    ''' item with exactly that text still exists. For example, "&lt;count&gt;" is not restored once
    ''' its variable has been deleted.
    ''' </summary>
    Private Sub RefreshVariables()

        Try

            Dim tmpStdOut As String = cmbStdOut.Text
            Dim tmpStdErr As String = cmbStdErr.Text

            LoadVariables()
            If Not tmpStdOut = "" And cmbStdOut.Items.Contains(tmpStdOut) Then cmbStdOut.Text = tmpStdOut
            If Not tmpStdErr = "" And cmbStdErr.Items.Contains(tmpStdErr) Then cmbStdErr.Text = tmpStdErr
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmCommandREXEC_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Add DefaultFirewallTypes to combobox
        cmbFirewall.Items.Clear()
        ' The firewall choices are the enum names as text, and slot 8 is later matched against
        ' those names.
        cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwNone.ToString())
        cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwSOCKS4.ToString())
        cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwSOCKS5.ToString())
        cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwTunnel.ToString())
        ' Starts with no firewall; a non-empty saved slot 8 replaces this default below.
        cmbFirewall.Text = nsoftware.IPWorks.FirewallTypes.fwNone.ToString()
        'Load variables
        Call LoadVariables()
        ' Load config data
        txtHostname.Text = gData(0)
        ' Load expects gData to hold at least 15 elements. Slots 1, 7, 8, 10, 13 and 14 are
        ' applied only when they are non-empty, so an empty slot keeps the designer default.
        If gData(1) <> "" Then txtTimeout.Text = gData(1)
        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)
        txtCommand.Text = gData(4)
        'Selects stdOut item
        If gData(5) <> "" AndAlso cmbStdOut.Items.Contains(gData(5)) Then _
        cmbStdOut.Text = gData(5)
        'Selects stdErr item
        If gData(6) <> "" AndAlso cmbStdErr.Items.Contains(gData(6)) Then _
        cmbStdErr.Text = gData(6)

        ' CBool turns the stored "1" or "0" into True or False. If this changes chkSaveStdOut or
        ' chkSaveStdErr, their CheckedChanged handlers also enable or disable the matching combo
        ' box.
        If gData(7) <> "" Then chkFirewallAutodetect.Checked = CBool(gData(7))
        If gData(8) <> "" Then cmbFirewall.Text = gData(8)
        txtFWhostname.Text = gData(9)
        If gData(10) <> "" Then txtFWport.Text = gData(10)
        txtFWusername.Text = gData(11)
        txtFWpassword.Text = gData(12)
        If gData(13) <> "" Then chkSaveStdOut.Checked = CBool(gData(13))
        If gData(14) <> "" Then chkSaveStdErr.Checked = CBool(gData(14))

    End Sub
    ''' <summary>
    ''' Checks run in the order hostname, timeout, stdout, stderr. The first failure marks its
    ''' control and exits without touching gData, so later controls keep whatever marker they
    ''' already had. Each check that passes clears its own marker.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        'Check, hostname
        If txtHostname.Text = "" Then
            ErrorProvider1.SetError(txtHostname, "Hostname not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtHostname, "")
        End If

        'Check, timeout
        If txtTimeout.Text = "" Then
            ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTimeout, "")
        End If

        'Check if item from combobox stdOut is selected
        If chkSaveStdOut.Checked = True And cmbStdOut.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(cmbStdOut, "stdOut variable not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbStdOut, "")
        End If

        'Check if item from combobox stdErr is selected
        If chkSaveStdErr.Checked = True And cmbStdErr.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(cmbStdErr, "stdErr variable not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbStdErr, "")
        End If

        ' Save config data
        ReDim gData(14)
        gData(0) = txtHostname.Text()
        gData(1) = txtTimeout.Text()
        gData(2) = txtUsername.Text()
        ' Both password slots are stored with "_$PW$_" appended. Load copies slots 3 and 12 into
        ' the text boxes exactly as stored.
        gData(3) = txtPassword.Text() & "_$PW$_"
        gData(4) = txtCommand.Text()
        ' The combo text is stored even when capture is unticked, so the choice returns the next
        ' time the dialog opens.
        gData(5) = cmbStdOut.Text()
        gData(6) = cmbStdErr.Text()

        If chkFirewallAutodetect.Checked Then
            ' Flags are saved as "1" or "0" so that CBool in Load can read them back.
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If

        gData(8) = cmbFirewall.Text()
        gData(9) = txtFWhostname.Text
        gData(10) = txtFWport.Text()
        gData(11) = txtFWusername.Text()
        gData(12) = txtFWpassword.Text() & "_$PW$_"
        If chkSaveStdOut.Checked Then gData(13) = "1" Else gData(13) = "0"
        If chkSaveStdErr.Checked Then gData(14) = "1" Else gData(14) = "0"

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
    ''' <summary>
    ''' Each icon handler first focuses its own field, then shows the popup menu from
    ''' ContextPopupMenu(Me) at the click point relative to the icon. This keeps that field the
    ''' active control while the menu is open.
    ''' </summary>
    Private Sub picCommand_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picCommand.MouseDown

        txtCommand.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picFWhostname_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFWhostname.MouseDown

        txtFWhostname.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picFWpassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFWpassword.MouseDown

        txtFWpassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picFWport_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFWport.MouseDown

        txtFWport.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picFWusername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFWusername.MouseDown

        txtFWusername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picHostname_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picHostname.MouseDown

        txtHostname.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picPassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown

        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picTimeout_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown

        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub picUsername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown

        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub
    Private Sub chkSaveStdOut_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveStdOut.CheckedChanged

        ' A combo box is usable only while its capture box is ticked, which is the same case in
        ' which cmdOk_Click requires a selection.
        cmbStdOut.Enabled = chkSaveStdOut.Checked

    End Sub
    Private Sub chkSaveStdErr_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveStdErr.CheckedChanged

        cmbStdErr.Enabled = chkSaveStdErr.Checked

    End Sub
    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click

        ' Lets the user pick up variables added after the dialog opened without losing a selection
        ' that is still valid.
        RefreshVariables()

    End Sub
End Class
