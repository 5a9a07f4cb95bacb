''' <summary>
''' Dialog for editing the settings of an RSH command step, which are kept in the shared string
''' array gData. On load it fills the firewall list from the IPWorks firewall types, fills the
''' stdout and stderr lists from the local and shared variables, and then copies each gData slot
''' into its control. On OK it validates the input, rebuilds gData as 15 slots (0 to 14) and returns
''' DialogResult.OK; Cancel leaves gData untouched. Each small picture box next to a field focuses
''' that field and then opens the shared context popup menu.
''' </summary>
Friend Class frmCommandRSH

    ''' <summary>
    ''' Rebuilds both combo lists from scratch, with local variables first and shared ones after,
    ''' each in bracketed form, so a variable named count appears as "&lt;count&gt;". Duplicate
    ''' names are not filtered. Any exception is swallowed, which can leave the lists only partly
    ''' filled.
    ''' </summary>
    Private Sub LoadVariables()
        Try
            Me.cmbStdOut.Items.Clear()
            Me.cmbStdErr.Items.Clear()

            If (Not gVariables Is Nothing) Then
                For Each _Variable As clsVariable In gVariables
                    Me.cmbStdOut.Items.Add("<" & _Variable.varName & ">")
                    Me.cmbStdErr.Items.Add("<" & _Variable.varName & ">")
                Next
            End If
            If (Not gVariablesShared Is Nothing) Then
                For Each _Variable As clsVariable In gVariablesShared
                    Me.cmbStdOut.Items.Add("<" & _Variable.varName & ">")
                    Me.cmbStdErr.Items.Add("<" & _Variable.varName & ">")
                Next
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Captures the current stdout and stderr text before reloading the lists. It puts each value
    ''' back only when it is non-empty and still present in the new list, so a selection whose
    ''' variable no longer exists is not restored.
    ''' </summary>
    Private Sub RefreshVariables()
        Try
            Dim _cmbStdOut As String = Me.cmbStdOut.Text
            Dim _cmbStdErr As String = Me.cmbStdErr.Text
            LoadVariables()
            If _cmbStdOut <> "" And (Me.cmbStdOut.Items.Contains(_cmbStdOut)) Then
                Me.cmbStdOut.Text = _cmbStdOut
            End If
            If _cmbStdErr <> "" And (Me.cmbStdErr.Items.Contains(_cmbStdErr)) Then
                Me.cmbStdErr.Text = _cmbStdErr
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The Contains checks on slots 5 and 6 depend on LoadVariables having filled the lists first.
    ''' Otherwise a saved variable would never be restored.
    ''' </summary>
    Private Sub frmCommandRSH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmbFirewall.Items.Clear()
        Me.cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwNone.ToString)
        Me.cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwSOCKS4.ToString)
        Me.cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwSOCKS5.ToString)
        Me.cmbFirewall.Items.Add(nsoftware.IPWorks.FirewallTypes.fwTunnel.ToString)
        ' fwNone is the default until slot 8 overrides it below.
        Me.cmbFirewall.Text = nsoftware.IPWorks.FirewallTypes.fwNone.ToString

        LoadVariables()

        Me.txtHostname.Text = gData(0)
        ' Timeout, the checkboxes and the firewall port are only set when their slot is non-empty,
        ' so an empty slot keeps the designer default.
        If gData(1) <> "" Then Me.txtTimeout.Text = gData(1)
        Me.txtUsername.Text = gData(2)

        Me.txtCommand.Text = gData(4)
        If gData(5) <> "" AndAlso Me.cmbStdOut.Items.Contains(gData(5)) = True Then Me.cmbStdOut.Text = gData(5)
        If gData(6) <> "" AndAlso Me.cmbStdErr.Items.Contains(gData(6)) = True Then Me.cmbStdErr.Text = gData(6)

        ' Slots 7, 13 and 14 hold "1" or "0" as written by cmdOk_Click, and CBool turns these into
        ' True or False.
        If gData(7) <> "" Then Me.chkFirewallAutodetect.Checked = CBool(gData(7))
        If gData(8) <> "" Then Me.cmbFirewall.Text = gData(8)
        Me.txtFWhostname.Text = gData(9)
        If gData(10) <> "" Then Me.txtFWport.Text = gData(10)
        Me.txtFWusername.Text = gData(11)
        Me.txtFWpassword.Text = gData(12)

        If gData(13) <> "" Then Me.chkSaveStdOut.Checked = CBool(gData(13))
        If gData(14) <> "" Then Me.chkSaveStdErr.Checked = CBool(gData(14))

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Each check that passes clears its
    ''' own error marker, so a fixed field loses its marker on the next click.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Me.txtHostname.Text = "" Then
            ErrorProvider1.SetError(Me.txtHostname, "Hostname not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtHostname, "")
        End If
        If Me.txtTimeout.Text = "" Then
            ErrorProvider1.SetError(Me.txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtTimeout, "")
        End If
        ' A variable is only required when saving is switched on. This check tests SelectedItem
        ' rather than Text, so typed text that was never selected from the list fails it.
        If Me.chkSaveStdOut.Checked = True And Me.cmbStdOut.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(Me.cmbStdOut, "stdOut variable not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.cmbStdOut, "")
        End If
        If Me.chkSaveStdErr.Checked = True And Me.cmbStdErr.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(Me.cmbStdErr, "stdErr variable not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.cmbStdErr, "")
        End If

        ' ReDim without Preserve drops the old contents and gives indices 0 to 14, matching the
        ' slots read in frmCommandRSH_Load.
        ReDim gData(14)
        gData(0) = Me.txtHostname.Text
        gData(1) = Me.txtTimeout.Text
        gData(2) = Me.txtUsername.Text
        ' Slot 3 is always written as empty, and the load handler never reads it.
        gData(3) = ""
        gData(4) = Me.txtCommand.Text
        gData(5) = Me.cmbStdOut.Text
        gData(6) = Me.cmbStdErr.Text
        If Me.chkFirewallAutodetect.Checked = True Then gData(7) = "1" Else gData(7) = "0"
        gData(8) = Me.cmbFirewall.Text
        gData(9) = Me.txtFWhostname.Text
        gData(10) = Me.txtFWport.Text
        gData(11) = Me.txtFWusername.Text
        ' Slot 12 holds the typed password followed by the fixed suffix "_$PW$_".
        gData(12) = Me.txtFWpassword.Text & "_$PW$_"
        If Me.chkSaveStdOut.Checked = True Then gData(13) = "1" Else gData(13) = "0"
        If Me.chkSaveStdErr.Checked = True Then gData(14) = "1" Else gData(14) = "0"

        ' Setting DialogResult closes the form when it was shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Focusing the text box first makes it the active control while the menu is open. The menu is
    ''' placed at the click point, relative to the picture box.
    ''' </summary>
    Private Sub picCommand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCommand.MouseDown
        Me.txtCommand.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picFWhostname_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFWhostname.MouseDown
        Me.txtFWhostname.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picFWpassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFWpassword.MouseDown
        Me.txtFWpassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picFWport_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFWport.MouseDown
        Me.txtFWport.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picFWusername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFWusername.MouseDown
        Me.txtFWusername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picHostname_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHostname.MouseDown
        Me.txtHostname.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        Me.txtTimeout.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
        Me.txtUsername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    ''' <summary>
    ''' The combo box is enabled only while its checkbox is ticked, which matches the OK check that
    ''' only requires a variable in that case.
    ''' </summary>
    Private Sub chkSaveStdOut_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveStdOut.CheckedChanged
        Me.cmbStdOut.Enabled = Me.chkSaveStdOut.Checked
    End Sub

    Private Sub chkSaveStdErr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveStdErr.CheckedChanged
        Me.cmbStdErr.Enabled = Me.chkSaveStdErr.Checked
    End Sub

    ''' <summary>
    ''' Lets the user pick up variables added elsewhere without losing a selection that still
    ''' exists.
    ''' </summary>
    Private Sub cmdReloadVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub

End Class
