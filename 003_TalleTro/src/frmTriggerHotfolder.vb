' Edits the hotfolder trigger settings of the workflow in gSelectedWorkflow. On load, FormInit
' copies every workflow field into the controls. On OK, cmdOk_Click checks the stable timer,
' writes each control back to the workflow and builds setupData, a record of values each followed
' by MASTER_SEP_5. The remaining handlers keep the screen consistent while the user edits: they
' maintain the list of several hotfolders, enable panels to match their options, open the zoom
' editor for the filters and show popup menus beside fields. The navigator page chosen (Default,
' Recordset or Query) is saved as the hotfolder type, and its page text is the key both when
' loading and when saving.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit
Public Class frmTriggerHotfolder
    ''' <summary>
    ''' Filled only by a successful OK. After Cancel, or after a stable timer that is not a whole
    ''' number, it keeps its initial value. The caller reads it once the dialog has closed.
    ''' </summary>
    Friend setupData As String = ""

    Private Sub frmTriggerHotfolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormInit()
    End Sub

    ''' <summary>
    ''' Loads controls from gSelectedWorkflow. Any exception shows its message and stops the load,
    ''' so the controls after the failing step keep their designer values.
    ''' </summary>
    Private Sub FormInit()
        Try
            cmbHandle.Items.Clear()
            cmbQueryHandle.Items.Clear()
            ' Both handle combos get the same list of database preset names. Their text is set
            ' later from the workflow, so a handle that no preset has still appears as typed text.
            For Each o As clsDBpreset In gDatabasePresets
                cmbHandle.Items.Add(o.dbName)
                cmbQueryHandle.Items.Add(o.dbName)
            Next


            Dim dir() As String
            Dim tmp As String
            tmp = ""
            txtStabletimer.Text = gSelectedWorkflow.StableTimer.ToString

            txtStabletimer.Text = gSelectedWorkflow.StableTimer.ToString

            cmbHotfolder.Items.Clear()
            cmbHotfolder.Text = ""
            ' ScanDirectory holds either one path or several paths each ending in ";". Splitting
            ' "C:\a;C:\b;" gives "C:\a", "C:\b" and "". The empty last part is skipped, leaving
            ' two list items. A single "C:\a" gives one part, which goes into the text box instead
            ' of the list.
            If gSelectedWorkflow.ScanDirectory <> "" Then
                dir = gSelectedWorkflow.ScanDirectory.Split(";"c)
                If dir.Length = 1 Then
                    cmbHotfolder.Text = dir(0)
                Else

                    For Each tmp In dir
                        If tmp <> "" Then cmbHotfolder.Items.Add(tmp)
                    Next
                End If

                If cmbHotfolder.Items.Count > 0 Then cmbHotfolder.SelectedIndex = 0
                ' More than one hotfolder is marked by a background colour. The add, remove and
                ' text-change handlers keep a similar highlight up to date through the Krypton
                ' state colour.
                If cmbHotfolder.Items.Count > 1 Then cmbHotfolder.BackColor = Color.Khaki
            End If

            chkIncludeSubdir.Checked = gSelectedWorkflow.IncludeSubdir
            chkIncludeHidden.Checked = gSelectedWorkflow.IncludeHiddenFiles
            chkSingleFileHandling.Checked = gSelectedWorkflow.SingleFileHandling
            chkAutoTouch.Checked = gSelectedWorkflow.AutoTouch
            chkUseArchiveBit.Checked = gSelectedWorkflow.UseArchiveBit
            ' Set directly because CheckedChanged fires only when the value actually changes, so
            ' the handler below may not run during load.
            grArchive.Enabled = chkUseArchiveBit.Checked
            txtRejectDir.Text = gSelectedWorkflow.RejectedDirectory

            ' A stored option of zero selects the "on" button. Any other value selects the "off"
            ' button.
            If gSelectedWorkflow.ArchiveBitOption = 0 Then
                optArchiveOn.Checked = True
            Else
                optArchiveOff.Checked = True
            End If

            chkDirTrigger.Checked = gSelectedWorkflow.DirectoryTrigger

            chkAllowLockedFiles.Checked = gSelectedWorkflow.ProcessLockedFiles

            ' Sort order and reject option have no Case Else. A value outside the listed cases
            ' leaves whichever option button the designer checked.
            Select Case gSelectedWorkflow.FileSortOrder
                Case enumFileOrder.OldestFirst
                    optSortOldestFirst.Checked = True
                Case enumFileOrder.NewestFirst
                    optSortNewestFirst.Checked = True
                Case enumFileOrder.SmallestFirst
                    optSortSmallesFirst.Checked = True
                Case enumFileOrder.BiggestFirst
                    optSortBiggestFirst.Checked = True
                Case enumFileOrder.FilenameAZ
                    optSortAZ.Checked = True
                Case enumFileOrder.FilenameZA
                    optSortZA.Checked = True
            End Select

            txtDOSfilter.Text = gSelectedWorkflow.DOSfilter
            txtFilter.Text = gSelectedWorkflow.InputFilter
            txtRejectFilter.Text = gSelectedWorkflow.RejectFilter

            Select Case gSelectedWorkflow.RejectedOption
                Case enumRejectedOption.Skip
                    optRejectSkip.Checked = True
                Case enumRejectedOption.Remove
                    optRejectDelete.Checked = True
                Case enumRejectedOption.Move
                    optRejectMove.Checked = True
            End Select


            chkTimestamp.Checked = gSelectedWorkflow.UseTimestamp
            ' Timestamp type falls back to creation date and timestamp option falls back to After
            ' for any value not listed.
            Select Case gSelectedWorkflow.TimestampType
                Case enumTimestamp.ModificationDate
                    optModificationDate.Checked = True
                Case Else
                    optCreationDate.Checked = True
            End Select
            txtTimestamp.Text = gSelectedWorkflow.Timestamp

            Select Case gSelectedWorkflow.TimestampOption
                Case enumTimestampOption.Exact
                    optTimestampExact.Checked = True
                Case enumTimestampOption.Before
                    optTimestampBefore.Checked = True
                Case Else
                    optTimestampAfter.Checked = True
            End Select

            ' The stored type is compared with the page captions that cmdOk_Click saves. Anything
            ' other than "Recordset" or "Query" opens the Default page.
            Select Case gSelectedWorkflow.HotFolderType
                Case "Recordset"
                    navHotfolder.SelectedPage = pageRecordset
                Case "Query"
                    navHotfolder.SelectedPage = pageQuery
                Case Else
                    navHotfolder.SelectedPage = pageDefault
            End Select
            cmbHandle.Text = gSelectedWorkflow.RecordsetHandle
            txtHotfolderColumn.Text = gSelectedWorkflow.RecordsetHotfolderColumn

            cmbQueryHandle.Text = gSelectedWorkflow.QueryHandle
            txtQuery.Text = gSelectedWorkflow.QueryHotfolderQuery
            txtQueryHotfolderColumn.Text = gSelectedWorkflow.QueryHotfolderColumn

        Catch ex As Exception
            MessageBox.Show(ex.Message, "FormInit", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Closes the modal dialog without touching gSelectedWorkflow or setupData.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The stable timer is checked before anything is stored, so a bad value leaves the
        ' workflow as it was and the dialog open.
        Dim iStableTimer As Integer
        If Not Integer.TryParse(txtStabletimer.Text, iStableTimer) Then
            MessageBox.Show("The stable timer must be a whole number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'store data in workflow setting
        If cmbHotfolder.Items.Count > 0 Then
            gSelectedWorkflow.ScanDirectory = ""
            For Each dir As Object In cmbHotfolder.Items
                gSelectedWorkflow.ScanDirectory &= dir & ";"
            Next
            ' remove trailing ";" if there is only one item
            If cmbHotfolder.Items.Count = 1 Then
                gSelectedWorkflow.ScanDirectory = gSelectedWorkflow.ScanDirectory.Substring(0, gSelectedWorkflow.ScanDirectory.Length - 1)
            End If
        Else
            gSelectedWorkflow.ScanDirectory = cmbHotfolder.Text
        End If

        ' Each value appended to setupData is followed by MASTER_SEP_5, the last one included. A
        ' field's position is set only by the order of these appends, so inserting or moving one
        ' shifts every later field. Flags are written as "1" or "0", and options as the enum
        ' member's name.
        setupData = gSelectedWorkflow.ScanDirectory & MASTER_SEP_5

        gSelectedWorkflow.IncludeSubdir = chkIncludeSubdir.Checked
        If gSelectedWorkflow.IncludeSubdir Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        ' Any whole number is accepted here, including -1, which the Disable menu item fills in.
        gSelectedWorkflow.StableTimer = iStableTimer
        setupData &= gSelectedWorkflow.StableTimer.ToString & MASTER_SEP_5

        gSelectedWorkflow.SingleFileHandling = chkSingleFileHandling.Checked
        If gSelectedWorkflow.SingleFileHandling Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        gSelectedWorkflow.ProcessLockedFiles = chkAllowLockedFiles.Checked
        If gSelectedWorkflow.ProcessLockedFiles Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        gSelectedWorkflow.IncludeHiddenFiles = chkIncludeHidden.Checked
        If gSelectedWorkflow.IncludeHiddenFiles Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        gSelectedWorkflow.UseArchiveBit = chkUseArchiveBit.Checked
        If gSelectedWorkflow.UseArchiveBit Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        ' The archive bit choice is stored even when the archive bit is not used, so it survives
        ' the box being switched off and on again.
        If optArchiveOn.Checked Then
            gSelectedWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn
            setupData &= "ArchiveBitOn" & MASTER_SEP_5
        Else
            gSelectedWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff
            setupData &= "ArchiveBitOff" & MASTER_SEP_5
        End If

        gSelectedWorkflow.DirectoryTrigger = chkDirTrigger.Checked
        If gSelectedWorkflow.DirectoryTrigger Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        gSelectedWorkflow.DOSfilter = txtDOSfilter.Text
        setupData &= gSelectedWorkflow.DOSfilter & MASTER_SEP_5


        ' The two regex filters are written to the workflow here, but they go into setupData only
        ' after the auto-touch flag, at the 15th and 16th positions.
        gSelectedWorkflow.InputFilter = txtFilter.Text
        gSelectedWorkflow.RejectFilter = txtRejectFilter.Text

        ' Skip and Move are tested first, and Remove is whatever remains when neither is checked.
        ' The reject directory is saved for every option, not only Move.
        If optRejectSkip.Checked = True Then
            gSelectedWorkflow.RejectedOption = enumRejectedOption.Skip
            setupData &= "Skip" & MASTER_SEP_5
        ElseIf optRejectMove.Checked = True Then
            gSelectedWorkflow.RejectedOption = enumRejectedOption.Move
            setupData &= "Move" & MASTER_SEP_5
        Else
            gSelectedWorkflow.RejectedOption = enumRejectedOption.Remove
            setupData &= "Remove" & MASTER_SEP_5
        End If
        gSelectedWorkflow.RejectedDirectory = txtRejectDir.Text
        setupData &= gSelectedWorkflow.RejectedDirectory & MASTER_SEP_5


        ' FilenameZA is the fallback when none of the other five sort buttons is checked.
        If optSortOldestFirst.Checked = True Then
            gSelectedWorkflow.FileSortOrder = enumFileOrder.OldestFirst
            setupData &= "OldestFirst" & MASTER_SEP_5
        ElseIf optSortNewestFirst.Checked = True Then
            gSelectedWorkflow.FileSortOrder = enumFileOrder.NewestFirst
            setupData &= "NewestFirst" & MASTER_SEP_5
        ElseIf optSortSmallesFirst.Checked = True Then
            gSelectedWorkflow.FileSortOrder = enumFileOrder.SmallestFirst
            setupData &= "SmallestFirst" & MASTER_SEP_5
        ElseIf optSortBiggestFirst.Checked = True Then
            gSelectedWorkflow.FileSortOrder = enumFileOrder.BiggestFirst
            setupData &= "BiggestFirst" & MASTER_SEP_5
        ElseIf optSortAZ.Checked = True Then
            gSelectedWorkflow.FileSortOrder = enumFileOrder.FilenameAZ
            setupData &= "FilenameAZ" & MASTER_SEP_5
        Else
            gSelectedWorkflow.FileSortOrder = enumFileOrder.FilenameZA
            setupData &= "FilenameZA" & MASTER_SEP_5
        End If

        gSelectedWorkflow.AutoTouch = chkAutoTouch.Checked
        If chkAutoTouch.Checked = True Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        ' Taken from the text boxes, which hold the same values just written to InputFilter and
        ' RejectFilter.
        setupData &= txtFilter.Text & MASTER_SEP_5
        setupData &= txtRejectFilter.Text & MASTER_SEP_5

        gSelectedWorkflow.UseTimestamp = chkTimestamp.Checked
        If chkTimestamp.Checked = True Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If


        If optModificationDate.Checked = True Then
            gSelectedWorkflow.TimestampType = enumTimestamp.ModificationDate
            setupData &= "ModificationDate" & MASTER_SEP_5
        Else
            gSelectedWorkflow.TimestampType = enumTimestamp.CreationDate
            setupData &= "CreationDate" & MASTER_SEP_5
        End If

        gSelectedWorkflow.Timestamp = txtTimestamp.Text
        setupData &= txtTimestamp.Text & MASTER_SEP_5

        If optTimestampExact.Checked = True Then
            gSelectedWorkflow.TimestampOption = enumTimestampOption.Exact
            setupData &= "Exact" & MASTER_SEP_5
        ElseIf optTimestampBefore.Checked Then
            gSelectedWorkflow.TimestampOption = enumTimestampOption.Before
            setupData &= "Before" & MASTER_SEP_5
        Else
            gSelectedWorkflow.TimestampOption = enumTimestampOption.After
            setupData &= "After" & MASTER_SEP_5
        End If

        ' The page caption becomes the stored type, so renaming a page changes both the saved
        ' value and what FormInit and navHotfolder_SelectedPageChanged will match.
        gSelectedWorkflow.HotFolderType = navHotfolder.SelectedPage.Text
        setupData &= navHotfolder.SelectedPage.Text & modEncryption.MASTER_SEP_5

        ' Recordset and query settings are saved whichever page is active, so switching pages and
        ' back loses nothing.
        gSelectedWorkflow.RecordsetHandle = cmbHandle.Text
        setupData &= cmbHandle.Text & modEncryption.MASTER_SEP_5
        gSelectedWorkflow.RecordsetHotfolderColumn = txtHotfolderColumn.Text
        setupData &= txtHotfolderColumn.Text & modEncryption.MASTER_SEP_5

        gSelectedWorkflow.QueryHandle = cmbQueryHandle.Text
        setupData &= cmbQueryHandle.Text & modEncryption.MASTER_SEP_5
        gSelectedWorkflow.QueryHotfolderQuery = txtQuery.Text
        setupData &= txtQuery.Text & modEncryption.MASTER_SEP_5
        gSelectedWorkflow.QueryHotfolderColumn = txtQueryHotfolderColumn.Text
        setupData &= txtQueryHotfolderColumn.Text & modEncryption.MASTER_SEP_5

        ' Runs after every workflow field has been written, so both calls see the new values.
        gDocument.Changed()
        UpdateWorkflowContent()

        ' Setting DialogResult closes the modal dialog. Nothing sets it on the early exit, so the
        ' form stays open there.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub


    Private Sub cmdHotfolderAdd_Click(sender As Object, e As EventArgs) Handles cmdHotfolderAdd.Click
        Try
            ' The blank test trims, but the text is added untrimmed. Duplicates are caught only by
            ' an exact string match, so the same path in different letter case is added twice.
            If cmbHotfolder.Text.Trim <> "" And Not cmbHotfolder.Items.Contains(cmbHotfolder.Text) Then cmbHotfolder.Items.Add(cmbHotfolder.Text)
            If cmbHotfolder.Items.Count > 1 Then
                ' The highlight is shown only while there are at least two items, the case in
                ' which cmdOk_Click saves a separated list.
                cmbHotfolder.StateCommon.ComboBox.Back.Color1 = Color.AntiqueWhite
            Else
                cmbHotfolder.StateCommon.ComboBox.Back.Color1 = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmdHotfolderRemove_Click(sender As Object, e As EventArgs) Handles cmdHotfolderRemove.Click
        ' After a removal, the first remaining item is selected; when none remain, the text is
        ' cleared. Without this, the removed path would stay in the box and be saved as typed
        ' text.
        If cmbHotfolder.SelectedItem IsNot Nothing Then
            cmbHotfolder.Items.Remove(cmbHotfolder.SelectedItem)
            If cmbHotfolder.Items.Count > 0 Then
                cmbHotfolder.SelectedItem = cmbHotfolder.Items(0)
            Else
                cmbHotfolder.Text = ""
            End If
        End If
        If cmbHotfolder.Items.Count > 1 Then
            cmbHotfolder.StateCommon.ComboBox.Back.Color1 = Color.AntiqueWhite
        Else
            cmbHotfolder.StateCommon.ComboBox.Back.Color1 = Nothing
        End If
    End Sub

    Private Sub chkUseArchiveBit_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseArchiveBit.CheckedChanged
        grArchive.Enabled = chkUseArchiveBit.Checked
    End Sub

    Private Sub cmdBrowseRejectDir_Click(sender As Object, e As EventArgs) Handles cmdBrowseRejectDir.Click
        Try

            ' Starts at the current reject directory, or at the folder of the running executable
            ' when the box is blank. Cancelling the browser leaves the text unchanged.
            With FolderBrowserDialog
                If txtRejectDir.Text <> "" Then
                    .SelectedPath = txtRejectDir.Text
                Else
                    .SelectedPath = Path.GetDirectoryName(Application.ExecutablePath)
                End If

                .Description = "Select Directory"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtRejectDir.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdREfilter_Click(sender As Object, e As EventArgs) Handles cmdREfilter.Click
        Using _frmZoom As New frmZoom
            ' The filter is stored on one line with "[CRLF]" marking line breaks. For example,
            ' "a[CRLF]b" is edited as two lines and converted back on return. Cancelling the zoom
            ' editor keeps the old filter.
            _frmZoom.txtData.Text = txtFilter.Text.Replace("[CRLF]", vbCrLf)
            _frmZoom.ShowDialog()
            If _frmZoom.isCanceled = False Then
                txtFilter.Text = _frmZoom.strData.Replace(vbCrLf, "[CRLF]")
            End If
        End Using
    End Sub

    Private Sub cmdREReject_Click(sender As Object, e As EventArgs) Handles cmdREReject.Click
        Using _frmZoom As New frmZoom
            ' Same round trip as the input filter: the "[CRLF]" markers become real line breaks
            ' for editing and are turned back into markers when the editor is not cancelled.
            _frmZoom.txtData.Text = txtRejectFilter.Text.Replace("[CRLF]", vbCrLf)
            _frmZoom.ShowDialog()
            If _frmZoom.isCanceled = False Then
                txtRejectFilter.Text = _frmZoom.strData.Replace(vbCrLf, "[CRLF]")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The reject options panel is usable only while a reject filter is present. It also updates
    ''' when FormInit loads a filter that differs from the current text.
    ''' </summary>
    Private Sub txtRejectFilter_TextChanged(sender As Object, e As EventArgs) Handles txtRejectFilter.TextChanged
        If txtRejectFilter.Text = "" Then
            grReject.Enabled = False
        Else
            grReject.Enabled = True
        End If
    End Sub

    Private Sub picPopupHotfolder_MouseDown(sender As Object, e As MouseEventArgs) Handles picPopupHotfolder.MouseDown
        ' Focusing the combo box can change its caret and selection, so both are saved first and
        ' restored after focus moves. This leaves the field focused, with its selection intact,
        ' when the shared popup menu opens at the mouse position on the icon.
        With cmbHotfolder
            Dim selstart As Integer = .SelectionStart
            Dim sellen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selstart
            .SelectionLength = sellen
        End With
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPopupStabletimer_MouseDown(sender As Object, e As MouseEventArgs) Handles picPopupStabletimer.MouseDown
        cmStabletimer.Show(picPopupStabletimer, e.Location)
    End Sub

    ''' <summary>
    ''' Moves focus to the field next to the icon before the shared popup menu opens at the mouse
    ''' position.
    ''' </summary>
    Private Sub picFilter_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilter.MouseDown
        txtFilter.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFilterReject_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilterReject.MouseDown
        txtRejectFilter.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRejectMove_MouseDown(sender As Object, e As MouseEventArgs) Handles picRejectMove.MouseDown
        txtRejectDir.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub mnuStabletimerDefault_Click(sender As Object, e As EventArgs) Handles mnuStabletimerDefault.Click
        ' Fills in the value behind the Default menu item; like typed input, it is applied only
        ' when OK succeeds.
        txtStabletimer.Text = "20"
    End Sub

    Private Sub mnuStabletimerDisable_Click(sender As Object, e As EventArgs) Handles mnuStabletimerDisable.Click
        ' -1 is the value that the Disable menu item writes into the stable timer box.
        txtStabletimer.Text = "-1"
    End Sub

    Private Sub picDOSfilter_MouseDown(sender As Object, e As MouseEventArgs) Handles picDOSfilter.MouseDown
        txtDOSfilter.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub txtDOSfilter_LostFocus(sender As Object, e As EventArgs) Handles txtDOSfilter.LostFocus
        ' Applied only when the box loses focus, so a blank filter loaded from the workflow stays
        ' blank unless the user enters and leaves the box.
        If txtDOSfilter.Text = "" Then txtDOSfilter.Text = "*"
    End Sub

    Private Sub cmbHotfolder_TextChanged(sender As Object, e As EventArgs) Handles cmbHotfolder.TextChanged
        ' Keeps the highlight in step with the list after the text changes, using the same rule as
        ' the add and remove buttons.
        If cmbHotfolder.Items.Count > 1 Then
            cmbHotfolder.StateCommon.ComboBox.Back.Color1 = Color.AntiqueWhite
        Else
            cmbHotfolder.StateCommon.ComboBox.Back.Color1 = Nothing
        End If
    End Sub

    Private Sub chkDirTrigger_CheckedChanged(sender As Object, e As EventArgs) Handles chkDirTrigger.CheckedChanged

    End Sub

    ''' <summary>
    ''' Move is the only reject option that uses the directory panel. Skip and Delete switch it off.
    ''' </summary>
    Private Sub optRejectSkip_CheckedChanged(sender As Object, e As EventArgs) Handles optRejectSkip.CheckedChanged
        panelMove.Enabled = False
    End Sub

    Private Sub optRejectDelete_CheckedChanged(sender As Object, e As EventArgs) Handles optRejectDelete.CheckedChanged
        panelMove.Enabled = False
    End Sub

    Private Sub optRejectMove_CheckedChanged(sender As Object, e As EventArgs) Handles optRejectMove.CheckedChanged
        panelMove.Enabled = True
    End Sub

    Private Sub chkTimestamp_CheckedChanged(sender As Object, e As EventArgs) Handles chkTimestamp.CheckedChanged
        ' The timestamp fields can be edited only while the timestamp check is on, but their
        ' values are still saved when it is off.
        panelTimestamp.Enabled = chkTimestamp.Checked
    End Sub

    Private Sub picTimestamp_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimestamp.MouseDown
        txtTimestamp.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub kbBrowseLogdir_Click(sender As Object, e As EventArgs) Handles kbBrowseLogdir.Click
        ' Holding Shift opens the hotfolder in Explorer instead of browsing. The path is first
        ' passed through CommandInterpreter, and Explorer starts only if the resulting directory
        ' exists. Without Shift, the folder browser starts from the raw text or from the
        ' executable's folder.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            If DirectoryExists(CommandInterpreter(cmbHotfolder.Text)) Then
                Process.Start("explorer.exe", CommandInterpreter(cmbHotfolder.Text))
            End If
        Else
            With FolderBrowserDialog
                If cmbHotfolder.Text <> "" Then
                    .SelectedPath = cmbHotfolder.Text
                Else
                    .SelectedPath = Path.GetDirectoryName(Application.ExecutablePath)
                End If

                .Description = "Select Hotfolder"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    cmbHotfolder.Text = .SelectedPath
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same save, focus and restore of the selection as for the hotfolder combo box, here for the
    ''' recordset handle.
    ''' </summary>
    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown
        With cmbHandle
            Dim selstart As Integer = .SelectionStart
            Dim sellen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selstart
            .SelectionLength = sellen
        End With
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Moves focus to the recordset hotfolder column box before the shared popup menu opens.
    ''' </summary>
    Private Sub picHotfolderColumn_MouseDown(sender As Object, e As MouseEventArgs) Handles picHotfolderColumn.MouseDown
        txtHotfolderColumn.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Same save, focus and restore of the selection as for the hotfolder combo box, here for the
    ''' query handle.
    ''' </summary>
    Private Sub picQueryHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picQueryHandle.MouseDown
        With cmbQueryHandle
            Dim selstart As Integer = .SelectionStart
            Dim sellen As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selstart
            .SelectionLength = sellen
        End With
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Moves focus to the query box before the shared popup menu opens.
    ''' </summary>
    Private Sub picQuery_MouseDown(sender As Object, e As MouseEventArgs) Handles picQuery.MouseDown
        txtQuery.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Moves focus to the query hotfolder column box before the shared popup menu opens.
    ''' </summary>
    Private Sub picQueryHotfolderColumn_MouseDown(sender As Object, e As MouseEventArgs) Handles picQueryHotfolderColumn.MouseDown
        txtQueryHotfolderColumn.Focus()
        ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub navHotfolder_SelectedPageChanged(sender As Object, e As EventArgs) Handles navHotfolder.SelectedPageChanged
        ' The page captions are matched as literal strings. A page with any other caption leaves
        ' the info text as it was.
        Select Case navHotfolder.SelectedPage.Text
            Case "Default"
                lblInfo.Text = ""
            Case "Recordset"
                lblInfo.Text = "the trigger will run once for each record in the recordset"
            Case "Query"
                lblInfo.Text = "the trigger will execute the query and run once for each record in the resulting recordset"
        End Select
    End Sub


End Class
