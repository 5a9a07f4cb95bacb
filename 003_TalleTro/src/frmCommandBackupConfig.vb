''' <summary>
''' Edits a backup command's settings: a directory, six on/off options and whether the command
''' targets this daemon or all daemons. On load it fills the controls from the shared garrData
''' array. On OK it writes them back into the shared gData string in the same order, separated by
''' MASTER_SEP_5. The caller must fill garrData before showing the form, and should read gData only
''' after an OK result, because Cancel and a failed check leave it untouched.
''' </summary>
Public Class frmCommandBackupConfig

    ''' <summary>
    ''' A blank checkbox entry keeps the designer default, and a non-blank one is converted to
    ''' Boolean on assignment. Any exception is swallowed, so a short array or an unconvertible
    ''' value leaves the later controls at their defaults.
    ''' </summary>
    Private Sub frmCommandBackupConfig_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Get the current values

            txtDirectory.Text = garrData(0)

            If garrData(1) <> "" Then
                chkIncludeLogging.Checked = garrData(1)
            End If

            If garrData(2) <> "" Then
                chkCleanAllLog.Checked = garrData(2)
            End If

            If garrData(3) <> "" Then
                chkIncludeSystem.Checked = garrData(3)
            End If

            If garrData(4) <> "" Then
                chkResetSystem.Checked = garrData(4)
            End If

            If garrData(5) <> "" Then
                chkIncludePool.Checked = garrData(5)
            End If

            If garrData(6) <> "" Then
                chkResetPool.Checked = garrData(6)
            End If

            ' Any value other than "THIS", including blank, selects all daemons, and checking
            ' either option fires its CheckedChanged handler, which sets the system checkboxes'
            ' enabled state.
            Select Case garrData(7)
                Case "THIS"
                    optThisDaemon.Checked = True
                Case Else
                    optAllDaemons.Checked = True
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' An empty directory flags the box and returns without setting DialogResult, so the form
        ' stays open and gData is not rebuilt.
        If txtDirectory.Text = "" Then
            ErrorProvider1.SetError(txtDirectory, "Directory not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDirectory, "")
        End If

        ' Fields must follow garrData indexes 0 to 7 as read on load; for example, directory D:\Bk
        ' with only logging checked and this daemon gives D:\Bk, 1, 0, 0, 0, 0, 0, THIS joined by
        ' MASTER_SEP_5, with no separator after the last field.
        gData = txtDirectory.Text & MASTER_SEP_5

        If chkIncludeLogging.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If chkCleanAllLog.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If chkIncludeSystem.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If chkResetSystem.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If chkIncludePool.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If chkResetPool.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If optThisDaemon.Checked Then
            gData = gData & "THIS"
        Else
            gData = gData & "ALL"
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub picDirectory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDirectory.MouseDown
        txtDirectory.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDirectory.Click
        ' shows a folder browse dialog to select a directory

        With FolderBrowserDialog1

            ' Text containing "<" is not passed as the starting path, so the dialog opens at its
            ' default location.
            If txtDirectory.Text <> "" AndAlso Not txtDirectory.Text.Contains("<") Then .SelectedPath = txtDirectory.Text

            .Description = "Select directory to backup to"
            ' A cancelled dialog leaves the directory text unchanged.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDirectory.Text = .SelectedPath
            End If
        End With

    End Sub

    Private Sub optThisDaemon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optThisDaemon.CheckedChanged
        ' These checkboxes are only disabled, so their checked state is still written into gData
        ' on OK.
        chkIncludeSystem.Enabled = False
        chkResetSystem.Enabled = False
    End Sub

    Private Sub optAllDaemons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAllDaemons.CheckedChanged
        chkIncludeSystem.Enabled = True
        chkResetSystem.Enabled = True
    End Sub
End Class
