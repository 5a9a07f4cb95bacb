' Edits one mail-on-server trigger stored in the shared gData array: the form fills its controls
' from gData on load and rewrites gData through SaveSettings, either before closing with OK or
' before a test run. The slots are 0 trigger name, 1 protocol, 2 server, 3 user, 4 password, 5
' mailbox, 6 sender filter, 7 subject filter, 8 unread flag as "1" or "0", and 9 match count. A
' test passes the rewritten array to modMailOnServer.TriggerMailOnServer and shows its Boolean
' result. For IMAP, the mailbox list can be filled by logging in with MailBee and downloading
' folder names.
Imports MailBee
Imports MailBee.ImapMail

Imports triggerMailOnServer.modCommon
Imports triggerMailOnServer.modMailOnServer
Imports triggerMailOnServer.modPopupMenus

Friend Class frmTriggerSetup

    Private Sub frmTriggerSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If gData has fewer than ten slots, an out-of-range read just skips that line and the
        ' control keeps its designer value.
        On Error Resume Next

        ' Any value other than "IMAP", including an empty one, selects POP.
        Select Case gData(1)
            Case "POP"
                optPOP.Checked = True
            Case "IMAP"
                optIMAP.Checked = True
            Case Else
                optPOP.Checked = True
        End Select

        txtServer.Text = gData(2)
        txtUsername.Text = gData(3)
        txtPassword.Text = gData(4)
        cmbMailbox.Text = gData(5)
        txtFilterFrom.Text = gData(6)
        ' Empty slots 7 to 9 keep the designer defaults; CBool turns the stored "1" into True and
        ' "0" into False, matching what SaveSettings writes.
        If gData(7) <> "" Then txtFilterSubject.Text = gData(7)
        If gData(8) <> "" Then chkUnread.Checked = CBool(gData(8))
        If gData(9) <> "" Then txtMatchCount.Text = gData(9)

        cmdTest.Enabled = gAllowTest

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, so one click shows at most one error; a
    ''' field that passes clears its earlier error icon.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If txtServer.Text = "" Then
            ErrorProvider1.SetError(txtServer, "Server not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtServer, "")
        End If

        If txtMatchCount.Text = "" Or Not IsNumeric(txtMatchCount.Text) Then
            ErrorProvider1.SetError(txtMatchCount, "Number of messages not configured or illegal value!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtMatchCount, "")
        End If

        ' A mailbox is required only when IMAP is selected.
        If optIMAP.Checked Then
            If cmbMailbox.Text = "" Then
                ErrorProvider1.SetError(cmbMailbox, "Mailbox not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbMailbox, "")
            End If
        End If

        ' At least one filter must be filled; both may be set.
        If txtFilterFrom.Text = "" And txtFilterSubject.Text = "" Then
            MessageBox.Show("You must configure at least one of the filters!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        SaveSettings()

        ' gData already holds the new values when the caller sees OK.
        DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' ReDim without Preserve rebuilds gData with exactly ten fresh slots, so any extra slots the
    ''' caller's array held are dropped.
    ''' </summary>
    Private Sub SaveSettings(Optional bNoPWIDENT As Boolean = False)

        ReDim gData(9)

        gData(0) = gTriggerName
        If optPOP.Checked Then
            gData(1) = "POP"
        Else
            gData(1) = "IMAP"
        End If
        gData(2) = txtServer.Text
        gData(3) = txtUsername.Text
        gData(4) = txtPassword.Text
        ' Saved passwords get "_$PW$_" appended; the test path passes True so the trigger receives
        ' the password as typed.
        If Not bNoPWIDENT Then gData(4) &= "_$PW$_"
        gData(5) = cmbMailbox.Text
        gData(6) = txtFilterFrom.Text
        gData(7) = txtFilterSubject.Text
        If chkUnread.Checked Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        gData(9) = txtMatchCount.Text

    End Sub

    ''' <summary>
    ''' Cancel does not restore gData; after a test run it still holds the values written by
    ''' SaveSettings(True).
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click

        Cursor = Cursors.WaitCursor
        txtStatusInfo.Text = "Running trigger, please wait..."
        ' The status bar is repainted before the blocking trigger call so the wait message is
        ' visible while it runs.
        sbStatus.Refresh()

        SaveSettings(True)
        Dim bRes As Boolean = modMailOnServer.TriggerMailOnServer(gData)

        Cursor = Cursors.Default
        txtStatusInfo.Text = "Trigger result: " & bRes.ToString
        MessageBox.Show(bRes.ToString, "Trigger Result", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Runs whenever optPOP changes, checked or unchecked, and only disables; the optIMAP handler
    ''' is what re-enables these controls.
    ''' </summary>
    Private Sub optPOP_CheckedChanged(sender As Object, e As EventArgs) Handles optPOP.CheckedChanged
        lblMailbox.Enabled = False
        picMailbox.Enabled = False
        cmbMailbox.Enabled = False
        cmdSelectMailbox.Enabled = False
        chkUnread.Enabled = False
    End Sub

    Private Sub optIMAP_CheckedChanged(sender As Object, e As EventArgs) Handles optIMAP.CheckedChanged
        lblMailbox.Enabled = True
        picMailbox.Enabled = True
        cmbMailbox.Enabled = True
        cmdSelectMailbox.Enabled = True
        chkUnread.Enabled = True
    End Sub

    Private Sub picFrom_MouseDown(sender As Object, e As MouseEventArgs) Handles picFrom.MouseDown
        txtFilterFrom.Focus()
        ' The field gets focus first, then the menu from ContextPopupMenu(Me) opens at the click
        ' point on the picture box.
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picMailbox_MouseDown(sender As Object, e As MouseEventArgs) Handles picMailbox.MouseDown
        With cmbMailbox
            ' The selection is saved and restored around Focus so that focusing the combo box does
            ' not change which text is selected.
            Dim iStart As Integer = .SelectionStart
            Dim iLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iStart
            .SelectionLength = iLength
        End With
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picServer_MouseDown(sender As Object, e As MouseEventArgs) Handles picServer.MouseDown
        txtServer.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picSubject_MouseDown(sender As Object, e As MouseEventArgs) Handles picSubject.MouseDown
        txtFilterSubject.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picMatchCount_MouseDown(sender As Object, e As MouseEventArgs) Handles picMatchCount.MouseDown
        txtMatchCount.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub cmdSelectMailbox_Click(sender As Object, e As EventArgs) Handles cmdSelectMailbox.Click

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            ' Clearing first means a failed connection leaves the list empty.
            cmbMailbox.Items.Clear()

            ' The license key is set before the Imap object is created.
            Global.MailBee.Global.LicenseKey = ReadSerial("MailBee")

            Using imap As New Imap
                With imap
                    .Connect(txtServer.Text)
                    .Login(txtUsername.Text, txtPassword.Text, AuthenticationMethods.Auto)

                    For Each f As Folder In .DownloadFolders(False)
                        cmbMailbox.Items.Add(f.Name)
                    Next

                    .Disconnect()
                End With
            End Using

            ' The first folder replaces the typed mailbox text; with no folders, the text is left
            ' unchanged.
            If cmbMailbox.Items.Count > 0 Then cmbMailbox.Text = cmbMailbox.Items(0).ToString()

            MessageBox.Show(cmbMailbox.Items.Count.ToString & " folder(s) retrieved", "Retrieve Folders", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Any connection, login or download error is shown as a message, and Finally restores
            ' the cursor on both paths.
            MessageBox.Show(ex.Message, "Retrieve Folders", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub
End Class
