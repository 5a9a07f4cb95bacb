''' <summary>
''' Edits one trigger's settings, which live in the shared string array gData. On load, slots 1 to 8
''' fill the controls, and SaveSettings writes them back as domain, local-machine flag "1"/"0", OU,
''' subtree flag, filter, "GROUP"/"USER", "GE"/"LE"/"EQ" and the record-count text. Slot 0 holds
''' gTriggerName. OK checks the domain, saves and closes, while Test saves and then passes gData to
''' modActiveDirectory.TriggerActiveDirectory. Because Test saves first, gData keeps the tested
''' values even if the dialog is then cancelled.
''' </summary>
Friend Class frmTriggerSetup

    Public Sub New()

        ' Init vents
        InitializeComponent()

    End Sub

    Private Sub frmTriggerSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any failing assignment, such as a short gData or a flag CBool cannot convert, is skipped
        ' and leaves that control at its designer default.
        On Error Resume Next


        txtDomain.Text = gData(1)
        ' An empty flag leaves the checkbox untouched, and the "1"/"0" written by SaveSettings
        ' converts to True/False.
        If gData(2) <> "" Then chkLocalMachine.Checked = CBool(gData(2))
        txtOU.Text = gData(3)
        If gData(4) <> "" Then chkIncludeSubtree.Checked = CBool(gData(4))
        txtFilter.Text = gData(5)

        ' Anything but "GROUP", including empty, selects user info.
        If gData(6) = "GROUP" Then
            optGetGroupInfo.Checked = True
        Else
            optGetUserInfo.Checked = True
        End If
        ' Empty or unknown values fall back to EQ, matching the default branch in SaveSettings.
        Select Case gData(7)
            Case "GE"
                optGE.Checked = True
            Case "LE"
                optLE.Checked = True
            Case Else
                optEQ.Checked = True
        End Select
        If gData(8) <> "" Then txtNumrec.Text = gData(8)

        cmdTest.Enabled = gAllowTest

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' The domain is required only when the local machine is not used.
        If Not chkLocalMachine.Checked Then
            If txtDomain.Text = "" Then
                ErrorProvider1.SetError(txtDomain, "Domain not configured!")
                Exit Sub
            Else
                ' Clears a marker left by an earlier failed attempt.
                ErrorProvider1.SetError(txtDomain, "")
            End If
        End If

        ' Save configuration
        SaveSettings()

        DialogResult = DialogResult.OK

    End Sub

    Private Sub SaveSettings()

        ' ReDim without Preserve drops the old contents, so all nine slots, 0 to 8, are rebuilt
        ' here.
        ReDim gData(8)

        gData(0) = gTriggerName
        gData(1) = txtDomain.Text
        If chkLocalMachine.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        gData(3) = txtOU.Text
        If chkIncludeSubtree.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        gData(5) = txtFilter.Text
        If optGetGroupInfo.Checked Then
            gData(6) = "GROUP"
        Else
            gData(6) = "USER"
        End If
        If optGE.Checked Then
            gData(7) = "GE"
        ElseIf optLE.Checked Then
            gData(7) = "LE"
        Else
            gData(7) = "EQ"
        End If
        ' Stored exactly as typed, with no numeric check.
        gData(8) = txtNumrec.Text

    End Sub

    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click

        Dim lRes As Boolean

        Cursor = Cursors.WaitCursor
        txtStatusInfo.Text = "Running trigger, please wait..."
        ' Repaints the status strip so the message shows before the blocking call below runs.
        sbStatus.Refresh()

        ' Saves first so the test runs with the values now on screen.
        SaveSettings()
        lRes = modActiveDirectory.TriggerActiveDirectory(gData)

        Cursor = Cursors.Default
        txtStatusInfo.Text = "Trigger result: " & lRes.ToString()
        MessageBox.Show(lRes.ToString, "Trigger Result", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown

        txtDomain.Focus()
        ' Focuses the matching text box, then opens the menu from ContextPopupMenu(Me) at the
        ' click point.
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picFilter_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilter.MouseDown

        txtFilter.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picNumrec_MouseDown(sender As Object, e As MouseEventArgs) Handles picNumrec.MouseDown

        txtNumrec.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picOU_MouseDown(sender As Object, e As MouseEventArgs) Handles picOU.MouseDown

        txtOU.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub chkLocalMachine_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocalMachine.CheckedChanged

        picDomain.Enabled = Not chkLocalMachine.Checked
        txtDomain.Enabled = Not chkLocalMachine.Checked

        ' Unchecking later keeps "RootDSE" and does not restore the earlier domain.
        If chkLocalMachine.Checked Then txtDomain.Text = "RootDSE"

    End Sub
End Class
