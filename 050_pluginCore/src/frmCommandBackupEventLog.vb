''' <summary>
''' Edits the settings for backing up an event log, held in the shared array gData: index 0 is
''' "LOCAL" or "REMOTE", 1 the remote machine, 2 the log name and 3 the output file. Load copies
''' gData into the controls, and OK validates the input and writes it back before closing with an OK
''' result. Cancel leaves gData untouched. The two picture buttons open a shared context menu for
''' the text box beside them.
''' </summary>
Friend Class frmCommandBackupEventLog

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Reads gData(0) to gData(3), so the array must hold at least four entries before the form is
    ''' shown.
    ''' </summary>
    Private Sub frmCommandBackupEventLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.cmbLogName.Text = "Application"
        If gData(0) = "REMOTE" Then
            optRemoteMachine.Checked = True
        Else
            optLocalMachine.Checked = True
        End If
        Me.txtRemoteMachine.Text = gData(1)
        ' An empty saved log name keeps the "Application" default set above.
        If (gData(2)) <> "" Then
            Me.cmbLogName.Text = gData(2)
        End If
        Me.txtOutputfile.Text = gData(3)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If optRemoteMachine.Checked Then
            ' Only a remote choice needs a machine name; the error mark is cleared once it is
            ' filled in.
            If txtRemoteMachine.Text = "" Then
                ErrorProvider1.SetError(txtRemoteMachine, "Remote Machine not configured!")
                Return
            Else
                ErrorProvider1.SetError(txtRemoteMachine, "")
            End If
        End If

        ' ReDim without Preserve drops the old contents and leaves exactly indices 0 to 3.
        ReDim gData(3)
        If optLocalMachine.Checked Then
            gData(0) = "LOCAL"
        Else
            gData(0) = "REMOTE"
        End If

        ' Stored upper-cased, so "srv01" is saved as "SRV01".
        gData(1) = txtRemoteMachine.Text.ToUpper
        gData(2) = cmbLogName.Text
        gData(3) = txtOutputfile.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "Eventlog files|*.evt|Text files|*.txt"
            ' The dialog is only seeded from text that is usable as a path; otherwise it opens
            ' with an empty file name.
            If Me.txtOutputfile.Text <> "" And Not Me.txtOutputfile.Text.Contains("<") And Me.txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtOutputfile.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtOutputfile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Local mode greys out the remote machine box and its menu button.
    ''' </summary>
    Private Sub optLocalMachine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLocalMachine.CheckedChanged
        Me.picRemoteMachine.Enabled = False
        Me.txtRemoteMachine.Enabled = False
    End Sub

    Private Sub optRemoteMachine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRemoteMachine.CheckedChanged
        Me.picRemoteMachine.Enabled = True
        Me.txtRemoteMachine.Enabled = True
    End Sub

    Private Sub picOutputfile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        ' The menu opens at the click point, relative to the picture box.
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picRemoteMachine_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRemoteMachine.MouseDown
        txtRemoteMachine.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

End Class
