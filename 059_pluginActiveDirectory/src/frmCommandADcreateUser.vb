''' <summary>
''' Edits the parameter set of either the ADcreateUser or the ADmodifyUser command, chosen by the
''' shared gCommandName, and exchanges it with its caller through the shared string array gData. On
''' load, slots 0 to 23 of gData are copied into the controls, and the visible pages and check boxes
''' are adjusted to the command. On OK, the domain and logon name are required, gData is rebuilt in
''' the same slot order, and DialogResult is set. The property grid is backed by tableProperties and
''' can be filled from gData slot 12 or from a colon-separated config file in the startup folder;
''' both paths skip a property name that is already present. The remaining handlers keep enabled
''' states in step with check boxes and open the shared context menu beside each field.
''' </summary>
Friend Class frmCommandADcreateUser
    ''' <summary>
    ''' Reads gData by fixed index up to 23, so the caller must supply at least 24 slots; an empty
    ''' slot usually leaves the control at its designer default.
    ''' </summary>
    Private Sub frmCommandADModifyUser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Create mode applies every section, so the per-section enable boxes and the unlock box
        ' are hidden and all three navigator pages are forced enabled.
        Select Case gCommandName
            Case "ADcreateUser"
                Text = "ADcreateUser Properties"
                picIcon.Visible = True
                ilModifyUser.Visible = False
                pageGroupMembershipCreate.Visible = True
                pageGroupMembershipModify.Visible = False

                chkUnlock.Visible = False
                chkEnable1.Visible = False
                navAccountProperties.Enabled = True
                chkEnable2.Visible = False
                navGroupMembership.Enabled = True
                chkEnable3.Visible = False
                navADproperties.Enabled = True
            Case "ADmodifyUser"
                Text = "ADmodifyUser Properties"
                picIcon.Visible = False
                ilModifyUser.Visible = True
                pageGroupMembershipCreate.Visible = False
                pageGroupMembershipModify.Visible = True

                chkUnlock.Visible = True
                ' In modify mode the three enable boxes overlap; only the first page's box is
                ' raised here, and navMain_SelectedPageChanged swaps them as pages change.
                chkEnable1.BringToFront()
                chkEnable2.SendToBack()
                chkEnable3.SendToBack()
        End Select

        txtDomain.Text = gData(0)
        ' Flags stored as "1" or "0" are parsed to 1 or 0, and the implicit Integer-to-Boolean
        ' conversion makes any nonzero value True. Setting Checked here also runs
        ' chkLocalMachine_CheckedChanged, which replaces the domain just loaded from slot 0 with
        ' "RootDSE" when the flag is 1.
        If gData(1) <> "" Then chkLocalMachine.Checked = Integer.Parse(gData(1))
        txtLogonName.Text = gData(2)
        txtOU.Text = gData(3)
        ' Any value other than "DISABLE", including an empty slot, selects the enabled option.
        If gData(4) = "DISABLE" Then
            optDisableAccount.Checked = True
        Else
            optEnableAccount.Checked = True
        End If
        If gData(5) <> "" Then chkChangePassword.Checked = Integer.Parse(gData(5))
        ' Both boxes receive the same stored text, so after the second assignment the TextChanged
        ' handlers colour them as matching. Any "_$PW$_" suffix that cmdOk appended is shown as
        ' part of the text.
        txtPassword.Text = gData(6)
        txtVerifyPassword.Text = gData(6)
        ' "EXPIRATION" and "UNCHANGED" select their options; anything else, including the
        ' "NOEXPIRATION" written by cmdOk or an empty slot, selects never expires.
        If gData(7) = "EXPIRATION" Then
            optPasswordExpires.Checked = True
        ElseIf gData(7) = "UNCHANGED" Then
            optPasswordUnchanged.Checked = True
        Else
            optPasswordNeverExpires.Checked = True
        End If
        txtPasswordExpiration.Text = gData(8)
        If gData(9) <> "" Then chkMustChangePassword.Checked = Integer.Parse(gData(9))
        If gData(10) <> "" Then chkNoChangePassword.Checked = Integer.Parse(gData(10))
        If gData(11) <> "" Then chkUnlock.Checked = Integer.Parse(gData(11))
        ' Slot 12 holds property rows separated by MASTER_SEP_4, and each row holds group,
        ' description, property and value separated by MASTER_SEP_7. cmdOk ends every row with
        ' MASTER_SEP_4, so the final split element is empty and the sItem check skips it.
        If gData(12) <> "" Then
            Dim sSplitted1() As String
            sSplitted1 = Split(gData(12), MASTER_SEP_4, -1, CompareMethod.Text)
            For Each sItem As String In sSplitted1
                If sItem <> "" Then
                    Dim sSplitted() As String
                    Dim bFound As Boolean
                    sSplitted = Split(sItem, MASTER_SEP_7, -1, CompareMethod.Text)
                    bFound = False
                    ' Rows are matched on the property column only; if the same property appears
                    ' twice, the first row and its value are kept and the later one is dropped.
                    For Each dr As DataRow In tableProperties.Rows
                        If dr("colProperty").ToString = sSplitted(2) Then
                            bFound = True
                            Exit For
                        End If
                    Next
                    If bFound = False Then
                        Dim dr As DataRow = tableProperties.NewRow()
                        dr.Item("colGroup") = sSplitted(0)
                        dr.Item("colDescription") = sSplitted(1)
                        dr.Item("colProperty") = sSplitted(2)
                        dr.Item("colValue") = sSplitted(3)

                        tableProperties.Rows.Add(dr)
                    End If
                End If
            Next
        End If
        ' Slot 13 holds the group list in both modes, and slot 14 holds the groups to remove in
        ' modify mode. Lines are stored joined by MASTER_SEP_9; both MASTER_SEP_9 and MASTER_SEP_6
        ' are turned back into line breaks for display.
        Select Case gCommandName
            Case "ADcreateUser"
                If gData(13) <> "" Then
                    txtGroups.Text = gData(13).Replace(MASTER_SEP_9, vbCrLf).Replace(MASTER_SEP_6, vbCrLf)
                End If
            Case "ADmodifyUser"
                If gData(13) <> "" Then
                    txtGroupsAdd.Text = gData(13).Replace(MASTER_SEP_9, vbCrLf).Replace(MASTER_SEP_6, vbCrLf)
                End If
                If gData(14) <> "" Then
                    txtGroupRemove.Text = gData(14).Replace(MASTER_SEP_9, vbCrLf).Replace(MASTER_SEP_6, vbCrLf)
                End If
        End Select
        ' CBool accepts the "1"/"0" text that cmdOk writes, so a slot of "0" gives False and "1"
        ' gives True; setting Checked also runs the handlers that enable the matching navigator
        ' pages.
        If gData(15) <> "" Then chkEnable1.Checked = CBool(gData(15))
        If gData(16) <> "" Then chkEnable2.Checked = CBool(gData(16))
        If gData(17) <> "" Then chkEnable3.Checked = CBool(gData(17))

        'W2012
        If gData(18) = "2012" Then opt2012.Checked = True
        ' Slot 18 selects opt2012 only when it is exactly "2012"; slot 19 is the expiration date
        ' text, copied unparsed.
        txtExpirationDate.Text = gData(19)
        If gData(20) <> "" Then chkPasswordNeverExpires.Checked = CBool(gData(20))
        If gData(21) <> "" Then chkOptionsEnable.Checked = CBool(gData(21))

        'LogonName
        txtUsername.Text = gData(22)
        ' Slots 22 and 23 hold the logon user name and password used by the logon section.
        txtPasswordLogon.Text = gData(23)
    End Sub
    ''' <summary>
    ''' Validation stops at the first empty required field and leaves the dialog open with an
    ''' ErrorProvider mark; a field that passes has any earlier mark cleared.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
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

        ' ReDim without Preserve discards the loaded values and gives exactly 24 empty slots (0 to
        ' 23). Every slot is refilled below except slot 14 in create mode, which stays Nothing.
        ReDim gData(23)
        gData(0) = txtDomain.Text
        If chkLocalMachine.Checked = True Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        gData(2) = txtLogonName.Text
        gData(3) = txtOU.Text
        If optEnableAccount.Checked = True Then
            gData(4) = "ENABLE"
        Else
            gData(4) = "DISABLE"
        End If
        If chkChangePassword.Checked = True Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        ' The literal "_$PW$_" is appended after the password text; slot 23 gets the same suffix.
        gData(6) = txtPassword.Text & "_$PW$_"
        If optPasswordExpires.Checked = True Then
            gData(7) = "EXPIRATION"
        ElseIf optPasswordUnchanged.Checked = True Then
            gData(7) = "UNCHANGED"
        Else
            ' Reached when neither the expires option nor the unchanged option is checked.
            gData(7) = "NOEXPIRATION"
        End If
        gData(8) = txtPasswordExpiration.Text
        If chkMustChangePassword.Checked = True Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If
        If chkNoChangePassword.Checked = True Then
            gData(10) = "1"
        Else
            gData(10) = "0"
        End If
        If chkUnlock.Checked = True Then
            gData(11) = "1"
        Else
            gData(11) = "0"
        End If

        ' Each non-placeholder grid row becomes its four cells followed by MASTER_SEP_4. For
        ' example, cells "Account", "Mail", "mail" and an empty value give Account, SEP7, Mail,
        ' SEP7, mail, SEP7, an empty field, then SEP4. Concatenating with "" turns a Nothing cell
        ' into an empty string, and rows without a value are kept unless the cleanup button
        ' removed them.
        gData(12) = ""
        For Each dgRow As DataGridViewRow In gridProperties.Rows
            If dgRow.IsNewRow = False Then
                gData(12) = gData(12) & (dgRow.Cells(0).Value & "").ToString & MASTER_SEP_7 & (dgRow.Cells(1).Value & "").ToString & MASTER_SEP_7 & (dgRow.Cells(2).Value & "").ToString & MASTER_SEP_7 & (dgRow.Cells(3).Value & "").ToString & MASTER_SEP_4
            End If
        Next
        ' Only the group boxes visible for the current command are saved; line breaks become
        ' MASTER_SEP_9, the reverse of the load step.
        Select Case gCommandName
            Case "ADcreateUser"
                gData(13) = txtGroups.Text.Replace(vbCrLf, MASTER_SEP_9)
            Case "ADmodifyUser"
                gData(13) = txtGroupsAdd.Text.Replace(vbCrLf, MASTER_SEP_9)
                gData(14) = txtGroupRemove.Text.Replace(vbCrLf, MASTER_SEP_9)
        End Select
        If chkEnable1.Checked = True Then
            gData(15) = "1"
        Else
            gData(15) = "0"
        End If
        If chkEnable2.Checked = True Then
            gData(16) = "1"
        Else
            gData(16) = "0"
        End If
        If chkEnable3.Checked = True Then
            gData(17) = "1"
        Else
            gData(17) = "0"
        End If

        'W2012
        If opt2012.Checked = True Then
            ' Any state other than opt2012 checked is saved as "2008".
            gData(18) = "2012"
        Else
            gData(18) = "2008"
        End If
        gData(19) = txtExpirationDate.Text
        If chkPasswordNeverExpires.Checked = True Then
            gData(20) = "1"
        Else
            gData(20) = "0"
        End If
        If chkOptionsEnable.Checked = True Then
            gData(21) = "1"
        Else
            gData(21) = "0"
        End If
        'LogonName
        gData(22) = txtUsername.Text
        gData(23) = txtPasswordLogon.Text & "_$PW$_"

        ' Setting DialogResult closes the modal dialog and tells the caller that gData now holds
        ' the edited values.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Exit Sub
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' gData is left untouched, so the caller keeps the values it passed in.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Exit Sub
    End Sub
    ''' <summary>
    ''' Checking the box disables the domain input and forces "RootDSE"; unchecking it re-enables
    ''' the input but keeps whatever text is there.
    ''' </summary>
    Private Sub chkLocalMachine_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLocalMachine.CheckedChanged
        picDomain.Enabled = Not chkLocalMachine.Checked
        txtDomain.Enabled = Not chkLocalMachine.Checked
        If chkLocalMachine.Checked = True Then
            txtDomain.Text = "RootDSE"
        End If
    End Sub
    ''' <summary>
    ''' The password and verification fields are editable only while password change is checked.
    ''' </summary>
    Private Sub chkChangePassword_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkChangePassword.CheckedChanged
        lblP1.Enabled = chkChangePassword.Checked
        lblP2.Enabled = chkChangePassword.Checked
        picPassword.Enabled = chkChangePassword.Checked
        picVerifyPassword.Enabled = chkChangePassword.Checked
        txtPassword.Enabled = chkChangePassword.Checked
        txtVerifyPassword.Enabled = chkChangePassword.Checked
    End Sub
    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        ' Recolours both boxes on every edit of either one: red while the texts differ and green
        ' when they are equal, including when both are empty.
        If txtPassword.Text <> txtVerifyPassword.Text Then
            txtPassword.StateCommon.Back.Color1 = Color.Red
            txtVerifyPassword.StateCommon.Back.Color1 = Color.Red
        Else
            txtPassword.StateCommon.Back.Color1 = Color.Green
            txtVerifyPassword.StateCommon.Back.Color1 = Color.Green
        End If
    End Sub
    Private Sub txtVerifyPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVerifyPassword.TextChanged
        ' Mirrors txtPassword_TextChanged so the colour stays correct whichever box is edited.
        If txtPassword.Text <> txtVerifyPassword.Text Then
            txtPassword.StateCommon.Back.Color1 = Color.Red
            txtVerifyPassword.StateCommon.Back.Color1 = Color.Red
        Else
            txtPassword.StateCommon.Back.Color1 = Color.Green
            txtVerifyPassword.StateCommon.Back.Color1 = Color.Green
        End If
    End Sub
    ''' <summary>
    ''' Runs on both check and uncheck of this option and always disables the expiration fields,
    ''' whatever the new state is.
    ''' </summary>
    Private Sub optPasswordNeverExpires_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPasswordNeverExpires.CheckedChanged
        picExpiration.Enabled = False
        txtPasswordExpiration.Enabled = False
        lblDays.Enabled = False
        picExpirationDate.Enabled = False
        txtExpirationDate.Enabled = False
        lbDate.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs on both check and uncheck and always enables the expiration fields; no handler here
    ''' reacts to optPasswordUnchanged.
    ''' </summary>
    Private Sub optPasswordExpires_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPasswordExpires.CheckedChanged
        picExpiration.Enabled = True
        txtPasswordExpiration.Enabled = True
        lblDays.Enabled = True
        picExpirationDate.Enabled = True
        txtExpirationDate.Enabled = True
        lbDate.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads ActiveDirectoryEdit.config from the startup folder with the system default encoding
    ''' and appends one row with an empty value for each new property. Existing rows keep their
    ''' values. bSilent suppresses the message boxes for a missing file or an exception; the only
    ''' call shown uses the default False.
    ''' </summary>
    Private Sub LoadPropertyList(Optional ByVal bSilent As Boolean = False)
        Try
            If FileExists(Application.StartupPath & "\ActiveDirectoryEdit.config") = True Then
                Using oReader As New System.IO.StreamReader(Application.StartupPath & "\ActiveDirectoryEdit.config", System.Text.Encoding.Default)
                    Do While Not oReader.EndOfStream
                        Dim sLine() As String = oReader.ReadLine.Split(":"c)
                        ' Only lines with exactly two colons are used. For example,
                        ' "Account:Mail:mail" gives group Account, description Mail and property
                        ' mail, while a line with a third colon is ignored.
                        If sLine.Length = 3 Then
                            ' A line whose first field starts with an apostrophe is treated as a
                            ' comment and skipped.
                            If sLine(0).Substring(0, 1) <> "'" Then
                                Dim bFound As Boolean
                                bFound = False
                                For Each dr As DataRow In tableProperties.Rows
                                    If dr("colProperty").ToString = sLine(2) Then
                                        bFound = True
                                        Exit For
                                    End If
                                Next
                                If bFound = False Then
                                    Dim dr As DataRow = tableProperties.NewRow()
                                    dr.Item("colGroup") = sLine(0)
                                    dr.Item("colDescription") = sLine(1)
                                    dr.Item("colProperty") = sLine(2)

                                    tableProperties.Rows.Add(dr)
                                End If
                            End If
                        End If
                    Loop
                End Using
            Else
                If bSilent = False Then
                    MessageBox.Show("[" & Application.StartupPath & "\ActiveDirectoryEdit.config] not found!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            ' Any read or parse exception ends the whole load; rows added before it stay in the
            ' table.
            If bSilent = False Then
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    Private Sub cmdLoadPropertyList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadPropertyList.Click
        LoadPropertyList()
    End Sub
    Private Sub cmdCleanupList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCleanupList.Click
' Removing a row during For Each would invalidate the enumeration, so after each removal the scan
' restarts from the top. It ends after a full pass that finds no row with an empty value cell.
Again:
        For Each dgRow As DataGridViewRow In gridProperties.Rows
            If dgRow.IsNewRow = False Then
                If (dgRow.Cells(3).Value & "").ToString = "" Then
                    gridProperties.Rows.Remove(dgRow)
                    GoTo Again
                End If
            End If
        Next
    End Sub
    Private Sub picDomain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDomain.MouseDown
        ' Focus moves to the paired text box before the menu returned by ContextPopupMenu(Me)
        ' opens at the click point, relative to the picture; the other picture handlers follow the
        ' same pattern.
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picExpiration_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExpiration.MouseDown
        txtPasswordExpiration.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picGroupRemove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGroupRemove.MouseDown
        txtGroupRemove.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picGroups_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGroups.MouseDown
        txtGroups.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picGroupsAdd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGroupsAdd.MouseDown
        txtGroupsAdd.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picLogonName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLogonName.MouseDown
        txtLogonName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picOU_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOU.MouseDown
        txtOU.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picVerifyPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVerifyPassword.MouseDown
        txtVerifyPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub chkEnable1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnable1.CheckedChanged
        ' Each enable box gates one navigator page; their states are saved to slots 15 to 17.
        navAccountProperties.Enabled = chkEnable1.Checked
    End Sub
    Private Sub chkEnable2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnable2.CheckedChanged
        navGroupMembership.Enabled = chkEnable2.Checked
    End Sub
    Private Sub chkEnable3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnable3.CheckedChanged
        navADproperties.Enabled = chkEnable3.Checked
    End Sub
    Private Sub navMain_SelectedPageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navMain.SelectedPageChanged
        ' Only modify mode layers the enable boxes. The page is matched by its title text, so a
        ' renamed page falls through and keeps the previous ordering.
        If gCommandName = "ADmodifyUser" Then
            Select Case navMain.SelectedPage.Text
                Case "Account Properties"
                    chkEnable1.BringToFront()
                    chkEnable2.SendToBack()
                    chkEnable3.SendToBack()
                Case "Group Membership"
                    chkEnable1.SendToBack()
                    chkEnable2.BringToFront()
                    chkEnable3.SendToBack()
                Case "Active Directory Properties"
                    chkEnable1.SendToBack()
                    chkEnable2.SendToBack()
                    chkEnable3.BringToFront()
            End Select
        End If
    End Sub
    Private Sub picExpirationDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExpirationDate.MouseDown
        txtExpirationDate.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub chkOptionsEnable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkOptionsEnable.CheckedChanged
        ' The options group is usable only while chkOptionsEnable is checked; its state is saved
        ' to slot 21.
        groupOptions.Enabled = chkOptionsEnable.Checked

    End Sub
    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        ' Focuses the logon user name box, which is saved to slot 22, before showing the menu.
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picPasswordLogon_MouseDown(sender As Object, e As MouseEventArgs) Handles picPasswordLogon.MouseDown
        ' Focuses the logon password box, which is saved to slot 23 with the "_$PW$_" suffix,
        ' before showing the menu.
        txtPasswordLogon.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
