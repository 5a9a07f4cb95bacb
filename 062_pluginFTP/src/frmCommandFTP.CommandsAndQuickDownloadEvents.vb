' Event handlers for the FTP command form's controls. Clicking a small picture box focuses its
' textbox and opens the shared context popup menu at the click point. Rows added to the commands
' grid get their command and condition dropdown lists filled, and the browse button fills the
' quick-download destination path.
#Region "Classes"
Imports Dart.Ftp.Enums
Imports Dart.Ftp


#End Region

Partial Friend Class frmCommandFTP
    Inherits System.Windows.Forms.Form

#Region "Textbox Values"
    'Allow the user to insert a variable value into a textbox at the cursor position
    Private Sub picUploadMask_MouseDown(sender As Object, e As MouseEventArgs) Handles picUploadMask.MouseDown
        ' Focus moves to the textbox before the menu opens, so the textbox is the focused control
        ' while the menu is shown.
        txtUploadMask.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPreCommand_MouseDown(sender As Object, e As MouseEventArgs) Handles picPreCommand.MouseDown
        txtPreCommand.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
#End Region

    Private Sub chkPassive_CheckedChanged(sender As Object, e As EventArgs) Handles chkPassive.CheckedChanged
        ' Unchecking passive disables the secure-passive box but leaves its checked state
        ' unchanged.
        chkSecurePassive.Enabled = chkPassive.Checked
    End Sub

    Private Sub gridCommands_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles gridCommands.RowsAdded
        Try
            ' Covers every row in the added batch; for example, RowIndex 3 and RowCount 2 give
            ' rows 3 and 4.
            For RowIndex As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            ' Column 0 holds the command and column 2 holds the condition; if either cell is not a
            ' combo cell, the cast throws and the Catch below handles it.
            Dim cboCommand As DataGridViewComboBoxCell = gridCommands.Rows(RowIndex).Cells(0)
            Dim cboCondition As DataGridViewComboBoxCell = gridCommands.Rows(RowIndex).Cells(2)

            ' Splitting on single spaces gives one dropdown item per token, added exactly as
            ' written.
            Dim Commands As String() = "ABOR ACCT ADATRFC ALLO APPE AUTHRFC CCCRFC CDUP CONFRFC CWD DELE ENCRFC EPRTRFC EPSVRFC FEATRFC HELP LANGRFC LIST LPRTRFC LPSVRFC MDTMRFC MICRFC MKD MLSDRFC MLSTRFC MODE NLST NOOP OPTSRFC PASS PASV PBSZRFC PORT PROTRFC PWD REIN REST RETR RMD RNFR RNTO SITE SIZERFC SMNT STAT STOR STOU STRU SYST TYPE USER XCUP XMKD XPWD XRCP XRMD XRSQ XSEM XSEN".Split(" ")
            For Each Command As String In Commands
                cboCommand.Items.Add(Command)
            Next

            ' Local variables come first, then shared ones, each wrapped in angle brackets; a list
            ' that is Nothing is skipped, and duplicate names are not filtered out.
            If Not (gVariables Is Nothing) Then
                For Each Variable As clsVariable In gVariables
                    cboCondition.Items.Add("<" & Variable.varName & ">")
                Next
            End If

            If Not (gVariablesShared Is Nothing) Then
                For Each Variable As clsVariable In gVariablesShared
                    cboCondition.Items.Add("<" & Variable.varName & ">")
                Next
            End If
            Next
        Catch ex As Exception
            ' An exception stops filling any remaining rows in the batch.
            MessageBox.Show(ex.Message, "Rows Added", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#Region "Quick Download"
    Private Sub picQuickDownloadKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picQuickDownloadKey.MouseDown
        txtQuickDownloadKey.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picQuickDownloadDestinationFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picQuickDownloadDestinationFile.MouseDown
        txtQuickDownloadDestinationFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseQuickDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseQuickDestination.Click
        With SaveFileDialog1
            .Filter = "All files (*.*)|*.*"
            .OverwritePrompt = True
            ' The path changes only on OK; cancelling keeps the earlier text.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtQuickDownloadDestinationFile.Text = .FileName
            End If
        End With
    End Sub
#End Region

End Class
