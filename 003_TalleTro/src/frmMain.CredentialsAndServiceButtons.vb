' Handles the main form's events for the credentials grid, the variable grids, the configuration
' page, the plugin search box and the service toolbar buttons. Most configuration handlers copy
' the control value straight into gConfiguration and then call gDocument.SharedChanged, or
' gDocument.Changed for auto tracking and restart confirmation. The grid handlers that check
' gStartup do nothing while it is False. Password and hidden-variable cells keep the real value in
' the cell Tag and show a placeholder, and the EditingControlShowing handlers copy the Tag back
' into the editor so edits start from the real text. Service buttons confirm first, then pass an
' action word to the matching start, stop or restart routine.
#Region "Imports"
Imports GemBox.Spreadsheet.SpreadsheetException
Imports System.Management
Imports ComponentFactory.Krypton.Toolkit
Imports System.ServiceProcess
Imports GemBox.Spreadsheet
Imports ComponentFactory.Krypton.Navigator
Imports System.Net.Mail
Imports ActiproSoftware.Text.Implementation
Imports wcfRemoteControl.RemoteControl
Imports MindFusion.Diagramming
Imports System.Xml.Serialization

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Events Credentials"

#Region "gridVariables"

    ''' <summary>
    ''' Puts the cell's Tag text into the editor instead of the displayed text. If Tag is Nothing,
    ''' ToString throws and the empty Catch leaves the editor showing the normal cell text.
    ''' </summary>
    Private Sub gridVariables_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
        Handles gridVariables.EditingControlShowing
        Try
            ' An empty Tag means there is no stored value, so the editor keeps its normal text.
            If gridVariables.CurrentCell.Tag.ToString = "" Then Exit Sub
            e.Control.Text = gridVariables.CurrentCell.Tag.ToString
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "gridCredentials"

    ''' <summary>
    ''' Masks column 4, the password column of the layout used in cmCredentialsEdit_Click, for
    ''' display only. The cell Value is not changed. For example, a Value of "abc" becomes Tag "abc"
    ''' and is drawn as "{password}". If Value is Nothing, ToString throws because VB's And
    ''' evaluates both sides, and the Catch leaves the cell unmasked.
    ''' </summary>
    Private Sub gridCredentials_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) _
        Handles gridCredentials.CellFormatting
        Try
            If e.ColumnIndex = 4 And e.Value.ToString <> "" Then
                gridCredentials.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = e.Value
                e.Value = "{password}"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The password Tag set during CellFormatting is placed in the editor, so the user edits the
    ''' real password rather than "{password}".
    ''' </summary>
    Private Sub gridCredentials_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
        Handles gridCredentials.EditingControlShowing
        Try
            If gridCredentials.CurrentCell.Tag.ToString = "" Then Exit Sub
            e.Control.Text = gridCredentials.CurrentCell.Tag.ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Marks the shared document as changed only when gStartup is True, so value changes made while
    ''' it is False are not reported.
    ''' </summary>
    Private Sub gridCredentials_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) _
        Handles gridCredentials.CellValueChanged
        If gStartup = False Then
            Exit Sub
        End If
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' Uses the same gStartup guard as CellValueChanged, so rows added while it is False are not
    ''' reported.
    ''' </summary>
    Private Sub gridCredentials_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) _
        Handles gridCredentials.RowsAdded
        If gStartup = False Then
            Exit Sub
        End If
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' If CheckSaveCredentials returns False, cancelling keeps focus on the current row so the user
    ''' cannot leave it.
    ''' </summary>
    Private Sub gridCredentials_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) _
        Handles gridCredentials.RowValidating
        If gStartup = False Then
            Exit Sub
        End If
        If CheckSaveCredentials() = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The result of CheckSaveCredentials is ignored here because the row is already gone. Any
    ''' exception from the check or from SharedChanged is swallowed.
    ''' </summary>
    Private Sub gridCredentials_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) _
        Handles gridCredentials.UserDeletedRow
        Try
            If gStartup = False Then
                Exit Sub
            End If
            CheckSaveCredentials()
            gDocument.SharedChanged()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuFileSaveSharedIni_Click(sender As Object, e As EventArgs) Handles mnuFileSaveSharedIni.Click
        MainSave(False, False, True, True, True)
    End Sub


#End Region

#Region "Configuration Page"

    Private Sub txtMailServer1Name_TextChanged(sender As Object, e As EventArgs) Handles txtMailServer1Name.TextChanged
        gConfiguration.MailServer1Name = txtMailServer1Name.Text
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' The port is stored as raw text with no numeric check. The timeout below is stored the same
    ''' way.
    ''' </summary>
    Private Sub txtMailServer1Port_TextChanged(sender As Object, e As EventArgs) Handles txtMailServer1Port.TextChanged
        gConfiguration.MailServer1Port = txtMailServer1Port.Text
        gDocument.SharedChanged()
    End Sub

    Private Sub txtMailServer1Username_TextChanged(sender As Object, e As EventArgs) _
        Handles txtMailServer1Username.TextChanged
        gConfiguration.MailServer1Username = txtMailServer1Username.Text
        gDocument.SharedChanged()
    End Sub

    Private Sub txtMailServer1Password_TextChanged(sender As Object, e As EventArgs) _
        Handles txtMailServer1Password.TextChanged
        gConfiguration.MailServer1Password = txtMailServer1Password.Text
        gDocument.SharedChanged()
    End Sub

    Private Sub txtMailServer1Timeout_TextChanged(sender As Object, e As EventArgs) _
        Handles txtMailServer1Timeout.TextChanged
        gConfiguration.MailServer1Timeout = txtMailServer1Timeout.Text
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' The SSL flag is stored as the string "1" or "0", not as a Boolean.
    ''' </summary>
    Private Sub chkMailServer1SSL_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkMailServer1SSL.CheckedChanged
        If chkMailServer1SSL.Checked Then
            gConfiguration.MailServer1SSL = "1"
        Else
            gConfiguration.MailServer1SSL = "0"
        End If
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' Calls gDocument.Changed rather than SharedChanged, unlike the mail server fields above.
    ''' </summary>
    Private Sub chkAutoTracking_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoTracking.CheckedChanged
        gConfiguration.AutoTracking = chkAutoTracking.Checked
        gDocument.Changed()
    End Sub

#End Region

#Region "tsPluginFind"

    Private Sub tsPluginDoFind_Click(sender As Object, e As EventArgs) Handles tsPluginDoFind.Click
        DoFindPlugin()
    End Sub

    ''' <summary>
    ''' Finds the next plugin node whose Tag contains the search text. Each plugin node under the
    ''' root's children from index 1 onward gets a 1-based running number, teller, and myPosPlugin
    ''' holds the number of the last hit, so each call resumes after it. When nothing further
    ''' matches, the method beeps and leaves myPosPlugin unchanged, so the next call beeps again
    ''' until the text changes or Enter is pressed.
    ''' </summary>
    Private Sub DoFindPlugin()
        MainCursorBusy()
        Try

            ' Rewriting Text raises tsPluginFind_TextChanged, which resets myPosPlugin to 0, so a
            ' query that contained spaces always searches from the first node.
            If tsPluginFind.Text.Contains(" ") Then tsPluginFind.Text = tsPluginFind.Text.Replace(" ", "").ToLower
            ' Clears the selection first, so no node stays selected when there is no match.
            tvCommandList.SelectedNode = Nothing
            tvCommandList.Focus()

            Dim teller As Integer = 1
            If tsPluginFind.Text <> "" Then

                'search through list
                For j As Integer = 1 To tvCommandList.Nodes(0).Nodes.Count - 1

                    For Each tnPlugin As TreeNode In tvCommandList.Nodes(0).Nodes(j).Nodes

                        ' myPosPlugin = 0 means search from the start. For example, with
                        ' myPosPlugin = 3, nodes numbered 1 to 3 are skipped and the first match
                        ' at number 4 or later is selected and becomes the new myPosPlugin.
                        If teller > myPosPlugin Or myPosPlugin = 0 Then
                            ' Only the query is lowercased; the Tag is compared as it stands, so
                            ' only Tags containing the lowercase text match.
                            If tnPlugin.Tag.ToString.Contains(tsPluginFind.Text.ToLower) Then
                                tvCommandList.SelectedNode = tnPlugin
                                tnPlugin.EnsureVisible()
                                myPosPlugin = teller
                                Exit Sub
                            End If
                        End If
                        teller += 1
                    Next
                Next
            End If

            ' Reached when the search text is empty or there is no match after myPosPlugin.
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in DoFindPlugin", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            MainCursorDefault()
        End Try
    End Sub

    Private Sub tsPluginFind_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tsPluginFind.KeyPress
        MainCursorBusy()
        Try
            ' Key code 13 is Enter. Pressing it restarts the search from the first node, and
            ' Handled stops the key from reaching the text box.
            If Asc(e.KeyChar) = 13 Then
                myPosPlugin = 0
                DoFindPlugin()
                e.Handled = True
            End If
        Catch ex As Exception
        Finally
            MainCursorDefault()
        End Try
    End Sub

    Private Sub tsPluginFind_TextChanged(sender As Object, e As EventArgs) Handles tsPluginFind.TextChanged
        ' Any edit to the query makes the next search start from the first node again.
        myPosPlugin = 0
    End Sub

#End Region

#Region "gridVariables"

    Private Sub gridSharedVariables_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) _
        Handles gridSharedVariables.CellFormatting
        If e.ColumnIndex = 1 Then
            ' Column 3 is the hide flag for the value in column 1. While it is set, the real value
            ' is copied to the Tag and "{hidden}" is shown. Once it is cleared, the Tag is
            ' refreshed from the current value, which is shown again.
            If CBool(gridSharedVariables.Rows(e.RowIndex).Cells(3).Value) Then
                gridSharedVariables.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = e.Value
                e.Value = "{hidden}"
            Else
                gridSharedVariables.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = e.Value
                ' When Value is Nothing, the Tag is Nothing too and the displayed value is left as
                ' it is.
                If gridSharedVariables.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag IsNot Nothing Then
                    e.Value = gridSharedVariables.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag.ToString
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the stored value into the editor. For a hidden row, this is the real value instead of
    ''' "{hidden}".
    ''' </summary>
    Private Sub gridSharedVariables_EditingControlShowing(sender As Object,
                                                          e As DataGridViewEditingControlShowingEventArgs) _
        Handles gridSharedVariables.EditingControlShowing
        Try
            If gridSharedVariables.CurrentCell.Tag.ToString = "" Then Exit Sub
            e.Control.Text = gridSharedVariables.CurrentCell.Tag.ToString
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub chkIncludeTriggerStatus_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkIncludeTriggerStatus.CheckedChanged
        gConfiguration.ShowTriggerTabStatus = chkIncludeTriggerStatus.Checked
        ' Like the configuration page, this checkbox and the remote-control password below write
        ' straight to gConfiguration and call SharedChanged.
        gDocument.SharedChanged()
    End Sub

    Private Sub txtRCpassword_TextChanged(sender As Object, e As EventArgs) Handles txtRCpassword.TextChanged
        Try
            gConfiguration.RemoteControlFileTransferPassword = txtRCpassword.Text
            gDocument.SharedChanged()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Edits one credential row in frmCredentialsEdit. The row is the first selected row or,
    ''' failing that, the first selected cell's row; with no selection it beeps and returns. Columns
    ''' are 0 enabled, 1 UNC path, 2 drive letter, 3 username, 4 password, 5 remote control, 6
    ''' daemon numbers and 7 description. Grid values are copied into the dialog, and on OK copied
    ''' back before CheckSaveCredentials runs.
    ''' </summary>
    Private Sub cmCredentialsEdit_Click(sender As Object, e As EventArgs) Handles cmCredentialsEdit.Click
        Using myFrm As New frmCredentialsEdit
            Dim rInt As Integer
            If gridCredentials.SelectedRows.Count > 0 Then
                rInt = gridCredentials.SelectedRows.Item(0).Index
            ElseIf gridCredentials.SelectedCells.Count > 0 Then
                rInt = gridCredentials.SelectedCells.Item(0).RowIndex
            Else
                Beep()
                Exit Sub
            End If

            If gridCredentials.Rows(rInt) IsNot Nothing Then
                myFrm.chkEnabled.Checked = CBool(gridCredentials.Rows(rInt).Cells(0).Value)
                ' If(CStr(...), "") turns a Nothing cell value into an empty string before it
                ' reaches the dialog.
                myFrm.txtUNCpath.Text = If(CStr(gridCredentials.Rows(rInt).Cells(1).Value), "").ToString
                myFrm.cmbDriveLetter.Text = If(CStr(gridCredentials.Rows(rInt).Cells(2).Value), "").ToString & ""
                myFrm.txtUsername.Text = If(CStr(gridCredentials.Rows(rInt).Cells(3).Value), "").ToString & ""
                ' The password comes from the Tag that CellFormatting filled. If the cell was
                ' never formatted, the Tag is Nothing and the dialog's password box keeps its
                ' initial text.
                If gridCredentials.Rows(rInt).Cells(4).Tag IsNot Nothing Then
                    myFrm.txtPassword.Text = gridCredentials.Rows(rInt).Cells(4).Tag.ToString & ""
                End If
                myFrm.chkRemoteControl.Checked = CBool(gridCredentials.Rows(rInt).Cells(5).Value)
                ' The daemon list is wrapped in commas. For example, "1,3" is handed over as
                ' ",1,3,".
                myFrm.strDaemons = "," & If(CStr(gridCredentials.Rows(rInt).Cells(6).Value), "").ToString & ","
                myFrm.txtDescription.Text = If(CStr(gridCredentials.Rows(rInt).Cells(7).Value), "").ToString & ""
            End If

            If gConfiguration.PairingType = "MEMBER" Then
                ' The Boolean passed to CredentialsInitDaemonList depends only on whether
                ' PairingType is exactly "MEMBER".
                myFrm.CredentialsInitDaemonList(True)
            Else
                myFrm.CredentialsInitDaemonList(False)
            End If

            If myFrm.ShowDialog() = DialogResult.OK Then
                gridCredentials.Rows(rInt).Cells(0).Value = myFrm.chkEnabled.Checked
                gridCredentials.Rows(rInt).Cells(1).Value = myFrm.txtUNCpath.Text
                gridCredentials.Rows(rInt).Cells(2).Value = myFrm.cmbDriveLetter.Text
                gridCredentials.Rows(rInt).Cells(3).Value = myFrm.txtUsername.Text
                ' Writing the plain password back changes the Value, and the next CellFormatting
                ' pass masks it again and refreshes the Tag.
                gridCredentials.Rows(rInt).Cells(4).Value = myFrm.txtPassword.Text
                gridCredentials.Rows(rInt).Cells(5).Value = myFrm.chkRemoteControl.Checked
                'init
                gridCredentials.Rows(rInt).Cells(6).Value = ""
                ' Rebuilds column 6 from the checked items as 1-based numbers. For example, if
                ' items 0 and 2 are checked, the column becomes "1,3,", and the trailing comma is
                ' then trimmed to give "1,3".
                For k As Integer = 0 To myFrm.listDaemons.Items.Count - 1
                    If myFrm.listDaemons.GetItemChecked(k) = True Then
                        gridCredentials.Rows(rInt).Cells(6).Value = If(CStr(gridCredentials.Rows(rInt).Cells(6).Value), "").ToString & (k + 1).ToString & ","
                    End If
                Next
                ' An empty list is skipped, so Substring is never called with a length of 0.
                If If(CStr(gridCredentials.Rows(rInt).Cells(6).Value), "").ToString <> "" Then
                    If If(CStr(gridCredentials.Rows(rInt).Cells(6).Value), "").ToString.Substring(If(CStr(gridCredentials.Rows(rInt).Cells(6).Value), "").ToString.Length - 1, 1) = "," Then
                        gridCredentials.Rows(rInt).Cells(6).Value = If(CStr(gridCredentials.Rows(rInt).Cells(6).Value), "").ToString.Substring(0, If(CStr(gridCredentials.Rows(rInt).Cells(6).Value), "").ToString.Length - 1)
                    End If
                End If
                gridCredentials.Rows(rInt).Cells(7).Value = myFrm.txtDescription.Text

                ' The result of CheckSaveCredentials is ignored, so the dialog's values stay in
                ' the row even if the check fails.
                CheckSaveCredentials()
            End If
        End Using

        ' Redraws the grid so CellFormatting runs again and the password column shows its
        ' placeholder.
        gridCredentials.Refresh()
    End Sub


    ''' <summary>
    ''' Enables the context menu only when exactly one row or exactly one cell is selected, and it
    ''' is not in the grid's last row. For example, with 5 rows, a selection in row index 4 disables
    ''' the menu. Any exception also disables it.
    ''' </summary>
    Private Sub gridCredentials_MouseDown(sender As Object, e As MouseEventArgs) Handles gridCredentials.MouseDown
        Try
            Dim show As Boolean = False
            If gridCredentials.SelectedRows.Count = 1 Then
                If gridCredentials.SelectedRows.Item(0).Index < gridCredentials.Rows.Count - 1 Then
                    show = True
                End If
            ElseIf gridCredentials.SelectedCells.Count = 1 Then
                If gridCredentials.SelectedCells.Item(0).RowIndex < gridCredentials.Rows.Count - 1 Then
                    show = True
                End If
            End If
            cmCredentials.Enabled = show
        Catch ex As Exception
            cmCredentials.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' This and the following Supervisor, Remote Control and Syslog buttons ask for confirmation,
    ''' then call their routine with "start" or "stop", or with an empty string for Restart.
    ''' </summary>
    Private Sub tsSupervisorRestart_Click(sender As Object, e As EventArgs) Handles tsSupervisorRestart.Click
        If MessageBox.Show("Are you sure you want to restart the Supervisor service?", "Restart Supervisor",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartSupervisor("")
        End If
    End Sub

    Private Sub tsSupervisorStart_Click(sender As Object, e As EventArgs) Handles tsSupervisorStart.Click
        If MessageBox.Show("Are you sure you want to start the Supervisor service?", "Start Supervisor",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartSupervisor("start")
        End If
    End Sub

    Private Sub tsSupervisorStop_Click(sender As Object, e As EventArgs) Handles tsSupervisorStop.Click
        If MessageBox.Show("Are you sure you want to stop the Supervisor service?", "Stop Supervisor",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartSupervisor("stop")
        End If
    End Sub

    Private Sub tsRemoteControlRestart_Click(sender As Object, e As EventArgs) Handles tsRemoteControlRestart.Click
        If MessageBox.Show("Are you sure you want to restart the Remote Control service?", "Restart Remote Control",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartRemoteControl("")
        End If
    End Sub

    Private Sub tsRemoteControlStart_Click(sender As Object, e As EventArgs) Handles tsRemoteControlStart.Click
        If MessageBox.Show("Are you sure you want to start the Remote Control service?", "Start Remote Control",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartRemoteControl("start")
        End If
    End Sub

    Private Sub tsRemoteControlStop_Click(sender As Object, e As EventArgs) Handles tsRemoteControlStop.Click
        If MessageBox.Show("Are you sure you want to stop the Remote Control service?", "Stop Remote Control",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartRemoteControl("stop")
        End If
    End Sub


    Private Sub tsSyslogStop_Click(sender As Object, e As EventArgs) Handles tsSyslogStop.Click
        If MessageBox.Show("Are you sure you want to stop the Syslog service?", "Stop Syslog", MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartSyslog("stop")
        End If
    End Sub

    Private Sub tsSyslogRestart_Click(sender As Object, e As EventArgs) Handles tsSyslogRestart.Click
        If MessageBox.Show("Are you sure you want to restart the Syslog service?", "Restart Syslog",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartSyslog("")
        End If
    End Sub

    Private Sub tsSyslogStart_Click(sender As Object, e As EventArgs) Handles tsSyslogStart.Click
        If MessageBox.Show("Are you sure you want to start the Syslog service?", "Start Syslog",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RestartSyslog("start")
        End If
    End Sub

    Private Sub tsMainServiceStop_Click(sender As Object, e As EventArgs) Handles tsMainServiceStop.Click
        'check if confirmation is needed
        If gConfiguration.RestartConfirmation Then
            Dim actionText As String = "stop"
            ' Builds the text for the confirmation message. PadLeft gives two digits, so dInstance
            ' "7" becomes "daemon #07", while "12" stays "daemon #12". When the button tooltip
            ' reads "Stop Pool", the text is "pool 7" instead.
            Dim infoText As String = "daemon #" + dInstance.PadLeft(2, CChar("0"))
            If tsMainServiceStop.ToolTipText = "Stop Pool" Then infoText = "pool " & dInstance
            ' Replaces the <action>, <info> and [CrLf] markers in the configured template. The
            ' caption combines the same values, for example "stop daemon #07". Answering No
            ' cancels.
            If MessageBox.Show(gConfiguration.RestartConfirmationMessage.Replace("<action>", actionText).
                                                                                Replace("<info>", infoText).
                                                                                Replace("[CrLf]", vbCrLf), actionText & " " & infoText, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No _
            Then
                Exit Sub
            End If
        End If

        ' The tooltip text alone decides between the pool call and the single-daemon call, and it
        ' must equal "Stop Pool" exactly.
        Select Case tsMainServiceStop.ToolTipText
            Case "Stop Pool"
                StopPool()

            Case Else
                StartStopService("stop", dInstance)
        End Select

    End Sub

    Private Sub tsMainServiceStart_Click(sender As Object, e As EventArgs) Handles tsMainServiceStart.Click
        'check if confirmation is needed
        If gConfiguration.RestartConfirmation Then
            Dim actionText As String = "start"
            ' Works the same way as the Stop button, with "start" and the tooltip "Start Pool".
            Dim infoText As String = "daemon #" + dInstance.PadLeft(2, CChar("0"))
            If tsMainServiceStart.ToolTipText = "Start Pool" Then infoText = "pool " & dInstance
            If MessageBox.Show(gConfiguration.RestartConfirmationMessage.Replace("<action>", actionText).
                                    Replace("<info>", infoText).Replace("[CrLf]", vbCrLf), actionText & " " & infoText, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No _
            Then
                Exit Sub
            End If
        End If

        Select Case tsMainServiceStart.ToolTipText
            Case "Start Pool"
                StartPool()

            Case Else
                StartStopService("start", dInstance)
        End Select

    End Sub

    Private Sub tsMainServiceRestart_Click(sender As Object, e As EventArgs) Handles tsMainServiceRestart.Click
        'check if confirmation is needed
        If gConfiguration.RestartConfirmation Then
            Dim actionText As String = "restart"
            ' Works the same way as the Stop button, with "restart" and the tooltip "Restart
            ' Pool".
            Dim infoText As String = "daemon #" + dInstance.PadLeft(2, CChar("0"))
            If tsMainServiceRestart.ToolTipText = "Restart Pool" Then infoText = "pool " & dInstance

            If MessageBox.Show(gConfiguration.RestartConfirmationMessage.Replace("<action>", actionText).
                                    Replace("<info>", infoText).Replace("[CrLf]", vbCrLf), actionText & " " & infoText, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No _
            Then
                Exit Sub
            End If
        End If
        Select Case tsMainServiceRestart.ToolTipText
            Case "Restart Pool"
                RestartPool()

            Case Else
                StartStopService("restart", dInstance)
        End Select
    End Sub

    Private Sub mnuStyle13_Click(sender As Object, e As EventArgs) Handles mnuStyle13.Click
        SetMainStyle("13")
    End Sub

    ''' <summary>
    ''' After RemoteConnect, a connection to any server other than "localhost" resets the document
    ''' and then selects a daemon page. Any exception is swallowed.
    ''' </summary>
    Private Sub cmdRemoteConnect_Click_1(sender As Object, e As EventArgs) Handles cmdRemoteConnect.Click
        Try
            RemoteConnect(False, False)

            If gRemoteConnected And lRemoteServer <> "localhost" Then
                gDocument.Reset()
                'make first tab of daemon control visible after remote connect
                For j As Integer = 1 To navDaemons.Pages.Count - 1
                    If navDaemons.Pages(j).Visible And navDaemons.Pages(j).Enabled Then
                        navDaemons.SelectedIndex = j
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsWorkflowDrawCommentBoxes_CheckedChanged(sender As Object, e As EventArgs) _
        Handles tsWorkflowDrawCommentBoxes.CheckedChanged
        Try
            ' When checked, dragging on the diagram draws shapes and the info label is shown. When
            ' unchecked, dragging draws links and the label is hidden.
            Select Case tsWorkflowDrawCommentBoxes.Checked
                Case True
                    dvWorkflow.Behavior = Behavior.DrawShapes
                    lblCBinfo.Visible = True
                Case False
                    dvWorkflow.Behavior = Behavior.DrawLinks
                    lblCBinfo.Visible = False
            End Select
        Catch ex As Exception
        End Try

    End Sub

    Private Sub chkRestartConfirmation_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkRestartConfirmation.CheckedChanged
        gConfiguration.RestartConfirmation = chkRestartConfirmation.Checked
        ' Like AutoTracking, this setting calls gDocument.Changed instead of SharedChanged.
        gDocument.Changed()
    End Sub

    Private Sub gridVariableGroups_CellValidated(sender As Object, e As DataGridViewCellEventArgs) _
        Handles gridVariableGroups.CellValidated
        ' Checks the variable groups after each validated cell, but only while gStartup is True.
        If gStartup = False Then Exit Sub
        CheckSaveVarGroups()
    End Sub


    Private Sub gridACR_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridACR.DataError
        ' Handling DataError shows the exception message instead of the DataGridView's built-in
        ' error dialog. The same applies to the two grids below.
        MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub gridExceptions_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) _
        Handles gridExceptions.DataError
        MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub gridCredentials_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridCredentials.DataError
        MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub cmdRemoteControlViewPassword_Click(sender As Object, e As EventArgs) Handles cmdRemoteControlViewPassword.Click
        ' With a remote connection to a server other than "localhost", the password is revealed
        ' only when the active account's username is "ADMIN", compared without regard to case.
        ' Otherwise it is revealed at once. This handler never masks it again.
        If gRemoteConnected And lRemoteServer <> "localhost" Then
            If gActiveAccount IsNot Nothing Then
                If gActiveAccount.Username.ToUpper = "ADMIN" Then
                    txtRCpassword.UseSystemPasswordChar = False
                    txtRCpassword.PasswordChar = Nothing
                End If
            End If
        Else
            txtRCpassword.UseSystemPasswordChar = False
            txtRCpassword.PasswordChar = Nothing
        End If
    End Sub
#End Region

End Class
