''' <summary>
''' Edits a domain, OU, group name, remove-users flag and logon credentials held in the shared gData
''' array. Load copies slots 0–4, 6 and 7 into the controls, and OK validates the input, then writes
''' those slots back, storing each check box as "1" or "0". Slot 5 is never read or written here.
''' The caller must fill gData before showing the form and read it back only after DialogResult OK.
''' </summary>
Friend Class frmCommandADdeleteGroup
  Private Sub FrmCommandADdeleteGroup_Load(sender As Object, e As EventArgs) Handles Me.Load

    Me.txtDomain.Text = gData(0)
    ' The check state is parsed as an integer that converts to Boolean, so nonzero means checked.
    ' Empty text is skipped because Integer.Parse would throw on it.
    If gData(1) <> "" Then Me.chkLocalMachine.Checked = Integer.Parse(gData(1))
    Me.txtOU.Text = gData(2)
    Me.txtGroupName.Text = gData(3)
    If gData(4) <> "" Then Me.chkRemoveUsers.Checked = Integer.Parse(gData(4))
    Me.txtUsername.Text = gData(6)
    Me.txtPasswordLogon.Text = gData(7)

  End Sub
  Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

    ' Checks stop at the first empty required field and leave the form open. A field's error mark
    ' is cleared only once that field passes.
    If Me.txtDomain.Text = "" Then
      ErrorProvider1.SetError(txtDomain, "Domain not configured!")

      Exit Sub
    End If
    ErrorProvider1.SetError(txtDomain, "")

    If Me.txtGroupName.Text = "" Then
      ErrorProvider1.SetError(txtGroupName, "Group name not configured!")

      Exit Sub
    End If
    ErrorProvider1.SetError(txtGroupName, "")

    ' ReDim without Preserve discards the old contents and gives eight slots, 0–7, so slot 5 is
    ' left Nothing.
    ReDim gData(7)
    gData(0) = Me.txtDomain.Text
    If Me.chkLocalMachine.Checked = True Then
      gData(1) = "1"
    Else
      gData(1) = "0"
    End If
    gData(2) = Me.txtOU.Text
    gData(3) = Me.txtGroupName.Text
    If Me.chkRemoveUsers.Checked = True Then
      gData(4) = "1"
    Else
      gData(4) = "0"
    End If
    gData(6) = Me.txtUsername.Text
    gData(7) = Me.txtPasswordLogon.Text & "_$PW$_"

    ' Setting DialogResult closes the modal dialog and returns OK to the caller.
    Me.DialogResult = Windows.Forms.DialogResult.OK

  End Sub
  Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

    Me.DialogResult = Windows.Forms.DialogResult.Cancel

  End Sub
  Private Sub chkLocalMachine_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocalMachine.CheckedChanged

    Me.picDomain.Enabled = Not (Me.chkLocalMachine.Checked)
    Me.txtDomain.Enabled = Not (Me.chkLocalMachine.Checked)

    ' Checking the box overwrites the domain with "RootDSE". Unchecking it re-enables the field
    ' but does not restore the earlier text.
    If Me.chkLocalMachine.Checked = True Then Me.txtDomain.Text = "RootDSE"

  End Sub
  Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown

    Me.txtDomain.Focus()
    ' Focus moves to the matching text box before the shared popup menu opens at the click point.
    ' The other picture-box handlers follow the same pattern.
    ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

  End Sub
  Private Sub picGroupName_MouseDown(sender As Object, e As MouseEventArgs) Handles picGroupName.MouseDown

    Me.txtGroupName.Focus()
    ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

  End Sub
  Private Sub picOU_MouseDown(sender As Object, e As MouseEventArgs) Handles picOU.MouseDown

    Me.txtOU.Focus()
    ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

  End Sub
  Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown

    Me.txtUsername.Focus()
    ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

  End Sub
  Private Sub picPasswordLogon_MouseDown(sender As Object, e As MouseEventArgs) Handles picPasswordLogon.MouseDown

    Me.txtPasswordLogon.Focus()
    ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

  End Sub
End Class
