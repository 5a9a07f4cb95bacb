' Edits one feed trigger's settings, held in the shared gData array: slot 0 is the trigger name, 1
' the feed address, 2 the condition name, 3 the article count and 4 the feed format. Load copies
' gData into the controls. OK validates, then SaveSettings rebuilds gData before the dialog
' closes. Test rebuilds gData the same way and passes it to modRSSfeed.TriggerRSSfeed. The
' radio-button handlers enable the count box only for the count condition.
Partial Friend Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

    Private Sub frmTriggerSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any statement that raises an error, such as reading a gData slot that does not exist, is
        ' skipped, so that control keeps its designer default.
        On Error Resume Next

        txtFeedAddress.Text = gData(1)

        ' An empty or unrecognised condition name falls back to FeedHasArticles, so one condition
        ' is always selected.
        Select Case gData(2)

            Case "FeedHasArticles"
                optFeedHasArticles.Checked = True

            Case "FeedHasNewArticles"
                optFeedHasNewArticles.Checked = True

            Case "FeedHasNumArticles"
                optFeedHasNumArticles.Checked = True

            Case "FeedHasNoArticles"
                optFeedHasNoArticles.Checked = True

            Case Else
                optFeedHasArticles.Checked = True

        End Select

        If gData(3) <> "" Then
            txtNumArticles.Text = gData(3)
        End If

        ' Any value other than "ATOM" selects RSS, which matches the two values SaveSettings
        ' writes.
        Select Case gData(4)
            Case "ATOM"
                optATOM.Checked = True
            Case Else
                optRSS.Checked = True
        End Select

        cmdTest.Enabled = gAllowTest
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If txtFeedAddress.Text = "" Then
            ErrorProvider1.SetError(txtFeedAddress, "Feed address not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFeedAddress, "")
        End If

        ' The count is required only for the count condition. Its contents are not checked here.
        If optFeedHasNumArticles.Checked = True Then
            If txtNumArticles.Text = "" Then
                ErrorProvider1.SetError(txtNumArticles, "Number of articles not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtNumArticles, "")
            End If
        End If

        SaveSettings()
        ' Setting DialogResult closes the form when it is shown with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub


    Private Sub SaveSettings()
        ' ReDim without Preserve drops the old contents and leaves exactly five slots, 0 to 4.
        ReDim gData(4)
        gData(0) = gTriggerName
        gData(1) = txtFeedAddress.Text
        If optFeedHasArticles.Checked = True Then
            gData(2) = "FeedHasArticles"
        ElseIf optFeedHasNewArticles.Checked = True Then
            gData(2) = "FeedHasNewArticles"
        ElseIf optFeedHasNumArticles.Checked = True Then
            gData(2) = "FeedHasNumArticles"
        ElseIf optFeedHasNoArticles.Checked = True Then
            gData(2) = "FeedHasNoArticles"
        End If
        ' The count is stored even when the count box is disabled.
        gData(3) = txtNumArticles.Text
        If optATOM.Checked = True Then
            gData(4) = "ATOM"
        Else
            gData(4) = "RSS"
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        Me.Cursor = Cursors.WaitCursor

        txtStatusInfo.Text = "Running trigger, please wait..."
        ' Refreshing the status bar makes the message show before the trigger call blocks the UI
        ' thread.
        sbStatus.Refresh()

        ' gData is rebuilt from the current controls, so the test uses unsaved edits, and gData
        ' keeps them even if the user then cancels.
        SaveSettings()

        Dim Result As Boolean = modRSSfeed.TriggerRSSfeed(gData)

        Me.Cursor = Cursors.Default
        txtStatusInfo.Text = "Trigger result: " & Result.ToString

        MessageBox.Show(Result.ToString, "Trigger Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub picFeedAddress_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFeedAddress.MouseDown
        txtFeedAddress.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The count box and its label are enabled only by the FeedHasNumArticles handler.
    ''' </summary>
    Private Sub optFeedHasArticles_CheckedChanged(sender As Object, e As EventArgs) Handles optFeedHasArticles.CheckedChanged
        lblNumArticles.Enabled = False
        txtNumArticles.Enabled = False
    End Sub

    Private Sub optFeedHasNewArticles_CheckedChanged(sender As Object, e As EventArgs) Handles optFeedHasNewArticles.CheckedChanged
        lblNumArticles.Enabled = False
        txtNumArticles.Enabled = False
    End Sub

    Private Sub optFeedHasNumArticles_CheckedChanged(sender As Object, e As EventArgs) Handles optFeedHasNumArticles.CheckedChanged
        lblNumArticles.Enabled = True
        txtNumArticles.Enabled = True
    End Sub

    Private Sub optFeedHasNoArticles_CheckedChanged(sender As Object, e As EventArgs) Handles optFeedHasNoArticles.CheckedChanged
        lblNumArticles.Enabled = False
        txtNumArticles.Enabled = False
    End Sub
End Class
