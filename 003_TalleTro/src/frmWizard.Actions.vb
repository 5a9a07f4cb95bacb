' Drives a multi-page wizard that builds a workflow out of CopyFile, MoveFile and PurgeFile
' commands. Each action page's controls are joined into one MASTER_SEP_5-delimited Data string.
' When the page loses focus, the Add* method either appends a new clsCommand to lCommands and the
' list view, or overwrites the Data of activeCommand in place. The Setup* methods do the reverse:
' they split activeCommand.Data back into the controls and open the matching page. Handlers that
' move between pages set the shared bContinue flag around each SelectedPage change, so
' navMain_SelectedPageChanged can tell a programmatic move from a user's tab click.
Option Explicit On

Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Workspace
Imports System.IO
Imports System.Net.Mail

Imports ComponentOwl.BetterListView
Imports System.Data.SqlClient
Imports System.Security.Cryptography.X509Certificates


Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form

    Private Sub cmdBrowseMoveSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseMoveSource.Click
        With OpenFileDialog1
            ' The current text is used as the starting file only when it holds no "<", because
            ' values such as "<SubDir>\<FileName>" are placeholders and not real paths.
            If txtMoveSource.Text <> "" AndAlso txtMoveSource.Text.Contains("<") = False Then .FileName = txtMoveSource.Text
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtMoveSource.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click
        With FolderBrowserDialog1
            ' The dialog starts in the parent folder of the current value, e.g. "C:\Data\out.txt"
            ' opens at "C:\Data". Text that is empty or holds invalid path characters starts the
            ' dialog with no selection instead.
            If txtDestination.Text <> "" And txtDestination.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtDestination.Text)
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDestination.Text = .SelectedPath
                ' On Yes the placeholder pattern is appended, so picking "D:\Archive" yields
                ' "D:\Archive\<SubDir>\<FileName>". On No the bare folder is kept.
                If MessageBox.Show("Do you want me to add the directory- and file specification as it is normally used?",
                 "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    txtDestination.Text += "\<SubDir>\<FileName>"
                End If
            End If
        End With
    End Sub

    Private Sub cmdBrowseMoveDest_Click(sender As Object, e As EventArgs) Handles cmdBrowseMoveDest.Click
        With FolderBrowserDialog1
            ' Uses the same start-folder rule as the copy destination: the parent folder of the
            ' current value, or no selection when the text is empty or holds invalid path
            ' characters.
            If txtMoveDest.Text <> "" And txtMoveDest.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtMoveDest.Text)
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtMoveDest.Text = .SelectedPath
                ' The same optional placeholder suffix is added here as for the copy destination,
                ' e.g. "D:\Moved" becomes "D:\Moved\<SubDir>\<FileName>".
                If MessageBox.Show("Do you want me to add the directory- and file specification as it is normally used?",
                 "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    txtMoveDest.Text += "\<SubDir>\<FileName>"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' A page change the user makes directly, with bContinue False, hides every page after the one
    ''' selected, which forces the wizard to be walked forward again. With 5 pages and index 1
    ''' selected, pages 2 to 4 are hidden. Code-driven moves set bContinue first so that nothing is
    ''' hidden.
    ''' </summary>
    Private Sub navMain_SelectedPageChanged(sender As Object, e As EventArgs) Handles navMain.SelectedPageChanged
        If Not bContinue Then
            For i As Integer = navMain.SelectedIndex + 1 To navMain.Pages.Count - 1
                navMain.Pages(i).Visible = False
            Next
        End If

        ' The Finalize page is matched by its caption text, so renaming that page stops the
        ' command count from being shown.
        If navMain.SelectedPage.Text = "Finalize" Then
            If lCommands.Count > 0 Then
                lblCommandsInfo.Text = "The workflow contains " & lCommands.Count.ToString & " command(s)."
            Else
                lblCommandsInfo.Text = "The workflow contains no commands yet."
            End If
        End If
    End Sub

    Private Sub KryptonButton5_Click(sender As Object, e As EventArgs) Handles KryptonButton5.Click
        ' The hostname and username are required only when FTP is enabled. Each check clears its
        ' own error marker when it passes, so a fixed field loses its warning on the next click.
        If optFTPyes.Checked And txtHostname.Text = "" Then
            ErrorProvider1.SetError(txtHostname, "Hostname not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtHostname, "")
        End If
        If optFTPyes.Checked And txtUsername.Text = "" Then
            ErrorProvider1.SetError(txtUsername, "Username not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtUsername, "")
        End If

        ' Every branch below shows and selects navActions. bContinue stays True across the
        ' selection so the page-change handler leaves the other pages visible.
        bContinue = True
        If optFTPno.Checked Then
            If gInfo.Version = "LITE" Then
                navActions.Visible = True
                navMain.SelectedPage = navActions
            Else
                navActions.Visible = True
                navMain.SelectedPage = navActions
            End If
        Else
            navActions.Visible = True
            navMain.SelectedPage = navActions
        End If
        bContinue = False
    End Sub

    Private Sub KryptonButton7_Click(sender As Object, e As EventArgs) Handles KryptonButton7.Click
        bContinue = True

        bContinue = False
    End Sub

#Region "Login"

    ''' <summary>
    ''' Leaves the welcome screen: it reveals the wizard panel and the When page, selects that page
    ''' and hides the welcome page.
    ''' </summary>
    Private Sub KryptonButton16_Click(sender As Object, e As EventArgs) Handles KryptonButton16.Click
        navWhen.Visible = True
        navMain.SelectedPage = navWhen
        navWelcome.Visible = False
        panelWizard.Visible = True
    End Sub

    Private Sub KryptonButton17_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

#End Region

#Region "FileActions"

    Private Sub picHotfolder_MouseDown(sender As Object, e As MouseEventArgs) Handles picHotfolder.MouseDown
        ' The text box gets focus before the shared popup menu opens, so the menu is shown while
        ' that box is the active control.
        txtHotfolder.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    ''' <summary>
    ''' Packs the copy settings as source, destination, overwrite and auto-create, with "1"/"0" for
    ''' the flags, e.g. "C:\a.txt&lt;sep&gt;D:\out&lt;sep&gt;1&lt;sep&gt;0". SetupPlugin receives
    ''' this string, and a non-empty reply is read back in the same order.
    ''' </summary>
    Private Sub cmdCopyFileProps_Click(sender As Object, e As EventArgs) Handles cmdCopyFileProps.Click
        Dim sData = txtSourcefile.Text & MASTER_SEP_5 & txtDestination.Text & MASTER_SEP_5
        If chkOverwrite.Checked Then
            sData &= "1" & MASTER_SEP_5
        Else
            sData &= "0" & MASTER_SEP_5
        End If
        If chkAutoCreate.Checked Then
            sData &= "1"
        Else
            sData &= "0"
        End If

        sData = SetupPlugin("CopyFile", sData)
        If sData <> "" Then
            ' CompareMethod.Text makes the separator match case-insensitive. The reply needs at
            ' least four fields, or the index reads below fail.
            Dim sInfo = Split(sData, MASTER_SEP_5, -1, CompareMethod.Text)
            txtSourcefile.Text = sInfo(0)
            txtDestination.Text = sInfo(1)
            ' Assigning "1" or "0" to Checked relies on VB's string-to-Boolean conversion, which
            ' turns "1" into True and "0" into False.
            chkOverwrite.Checked = sInfo(2)
            chkAutoCreate.Checked = sInfo(3)
        End If

    End Sub

    ''' <summary>
    ''' Does the same round trip as the copy properties, with a fifth field for the newer-only flag,
    ''' giving the layout source, destination, overwrite, auto-create, newer.
    ''' </summary>
    Private Sub cmdMoveFileProps_Click(sender As Object, e As EventArgs) Handles cmdMoveFileProps.Click
        Dim sData = txtMoveSource.Text & MASTER_SEP_5 & txtMoveDest.Text & MASTER_SEP_5
        If chkMoveOverwrite.Checked Then
            sData &= "1" & MASTER_SEP_5
        Else
            sData &= "0" & MASTER_SEP_5
        End If
        If chkMoveAutoCreate.Checked Then
            sData &= "1" & MASTER_SEP_5
        Else
            sData &= "0" & MASTER_SEP_5
        End If
        If chkMoveNewer.Checked Then
            sData &= "1"
        Else
            sData &= "0"
        End If

        sData = SetupPlugin("MoveFile", sData)
        If sData <> "" Then
            Dim sInfo() = Split(sData, MASTER_SEP_5, -1, CompareMethod.Text)
            txtMoveSource.Text = sInfo(0)
            txtMoveDest.Text = sInfo(1)
            chkMoveOverwrite.Checked = sInfo(2)
            chkMoveAutoCreate.Checked = sInfo(3)
            chkMoveNewer.Checked = sInfo(4)
        End If

    End Sub

    ''' <summary>
    ''' Shows a command in the list. The Tag holds the command name and the caption joins index and
    ''' name, e.g. "3: MoveFile". Showing lblCommands tells the user the list is no longer empty.
    ''' </summary>
    Private Sub AddListItem(lCommand As clsCommand)
        Dim elem As New BetterListViewItem

        elem.Tag = lCommand.Command

        listCommands.Items.Add(elem)
        elem.EnsureVisible()

        elem.Text = lCommand.Index.ToString & ": " & lCommand.Command
        lblCommands.Visible = True
    End Sub

    ''' <summary>
    ''' When activeCommand is set, that object is edited in place and keeps its command name and
    ''' index. Otherwise a new CopyFile command is numbered one past the current count, so with two
    ''' commands stored the new one gets index 3.
    ''' </summary>
    Private Sub AddCopyFile()
        Dim lCommand As New clsCommand
        If activeCommand IsNot Nothing Then
            lCommand = activeCommand
        Else
            lCommand.Command = "CopyFile"
            lCommand.Index = lCommands.Count + 1
        End If

        ' The Data layout must match what SetupCopyFile and cmdCopyFileProps_Click split: source,
        ' destination, overwrite, auto-create.
        lCommand.Data = txtSourcefile.Text & MASTER_SEP_5 & txtDestination.Text & MASTER_SEP_5
        If chkOverwrite.Checked Then
            lCommand.Data &= "1" & MASTER_SEP_5
        Else
            lCommand.Data &= "0" & MASTER_SEP_5
        End If
        If chkAutoCreate.Checked Then
            lCommand.Data &= "1"
        Else
            lCommand.Data &= "0"
        End If
        ' Only new commands are appended to lCommands and the list view. An edited command is
        ' already in both.
        If activeCommand Is Nothing Then
            lCommands.Add(lCommand)
            AddListItem(lCommand)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same create-or-edit rule as AddCopyFile, writing the five-field move layout that
    ''' SetupMoveFile reads back.
    ''' </summary>
    Private Sub AddMoveFile()
        Dim lCommand As New clsCommand
        If activeCommand IsNot Nothing Then
            lCommand = activeCommand
        Else
            lCommand.Command = "MoveFile"
            lCommand.Index = lCommands.Count + 1
        End If

        lCommand.Data = txtMoveSource.Text & MASTER_SEP_5 & txtMoveDest.Text & MASTER_SEP_5
        If chkMoveOverwrite.Checked Then
            lCommand.Data &= "1" & MASTER_SEP_5
        Else
            lCommand.Data &= "0" & MASTER_SEP_5
        End If
        If chkMoveAutoCreate.Checked Then
            lCommand.Data &= "1" & MASTER_SEP_5
        Else
            lCommand.Data &= "0" & MASTER_SEP_5
        End If
        If chkMoveNewer.Checked Then
            lCommand.Data &= "1"
        Else
            lCommand.Data &= "0"
        End If

        If activeCommand Is Nothing Then
            lCommands.Add(lCommand)
            AddListItem(lCommand)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same create-or-edit rule, writing days, source, FILE or DIR,
    ''' include-subdirectories, include-hidden and purge-empty, each followed by a separator.
    ''' </summary>
    Private Sub AddPurgeFile()
        Dim lCommand As New clsCommand
        If activeCommand IsNot Nothing Then
            lCommand = activeCommand
        Else
            lCommand.Command = "PurgeFile"
            lCommand.Index = lCommands.Count + 1
        End If

        lCommand.Data = txtPurgeDays.Text & MASTER_SEP_5
        lCommand.Data &= txtSourcePurge.Text & MASTER_SEP_5
        If optPurgeFile.Checked Then
            lCommand.Data &= "FILE" & MASTER_SEP_5
        Else
            lCommand.Data &= "DIR" & MASTER_SEP_5
        End If
        If chkPurgeIncludeSubdir.Checked Then
            lCommand.Data &= "1" & MASTER_SEP_5
        Else
            lCommand.Data &= "0" & MASTER_SEP_5
        End If
        If chkPurgeIncludeHidden.Checked Then
            lCommand.Data &= "1" & MASTER_SEP_5
        Else
            lCommand.Data &= "0" & MASTER_SEP_5
        End If
        If chkPurgeEmpty.Checked Then
            lCommand.Data &= "1" & MASTER_SEP_5
        Else
            lCommand.Data &= "0" & MASTER_SEP_5
        End If

        ' The two extra separators give eight in total, so Split yields nine fields. Indexes 0 to
        ' 5 carry values and 6 to 8 are empty, and SetupPurgeFile reads only 0 to 5.
        lCommand.Data &= MASTER_SEP_5 & MASTER_SEP_5

        If activeCommand Is Nothing Then
            lCommands.Add(lCommand)
            AddListItem(lCommand)
        End If
    End Sub

    ''' <summary>
    ''' Checks that the move source and destination are both set, then returns to the actions page.
    ''' </summary>
    Private Sub KryptonButton19_Click(sender As Object, e As EventArgs) Handles KryptonButton19.Click
        If txtMoveSource.Text = "" Then
            ErrorProvider1.SetError(txtMoveSource, "Sourcefile not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtMoveSource, "")
        End If

        If txtMoveDest.Text = "" Then
            ErrorProvider1.SetError(txtMoveDest, "Destinationfile not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtMoveDest, "")
        End If

        bContinue = True

        ' With bContinue True the page-change handler hides nothing, so the loop below hides the
        ' pages after navActions itself.
        navMain.SelectedPage = navActions

        For i As Integer = navMain.SelectedIndex + 1 To navMain.Pages.Count - 1
            navMain.Pages(i).Visible = False
        Next

        bContinue = False
    End Sub

    ''' <summary>
    ''' Checks that the copy source and destination are both set, then returns to the actions page
    ''' and hides the pages after it.
    ''' </summary>
    Private Sub KryptonButton18_Click(sender As Object, e As EventArgs) Handles KryptonButton18.Click
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If txtDestination.Text = "" Then
            ErrorProvider1.SetError(txtDestination, "Destinationfile not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtDestination, "")
        End If

        bContinue = True

        navMain.SelectedPage = navActions

        For i As Integer = navMain.SelectedIndex + 1 To navMain.Pages.Count - 1
            navMain.Pages(i).Visible = False
        Next

        bContinue = False
    End Sub

    Private Sub cmdActionFinalize_Click(sender As Object, e As EventArgs) Handles cmdActionFinalize.Click
        bContinue = True

        ' The Finalize page is made visible before it is selected, because a hidden page cannot be
        ' shown as the current one.
        navFinalize.Visible = True
        navMain.SelectedPage = navFinalize

        bContinue = False
    End Sub

    ''' <summary>
    ''' Needs activeCommand to be set, with Data holding at least four fields. It fills the copy
    ''' page from that data and opens the page without hiding others.
    ''' </summary>
    Private Sub SetupCopyFile()
        Dim sInfo = Split(activeCommand.Data, MASTER_SEP_5, -1, CompareMethod.Text)
        txtSourcefile.Text = sInfo(0)
        txtDestination.Text = sInfo(1)
        chkOverwrite.Checked = sInfo(2)
        chkAutoCreate.Checked = sInfo(3)

        bContinue = True
        navCopy.Visible = True
        navMain.SelectedPage = navCopy

        bContinue = False
    End Sub

    ''' <summary>
    ''' Fills the move page from the five-field Data of activeCommand and opens it.
    ''' </summary>
    Private Sub SetupMoveFile()
        Dim sInfo = Split(activeCommand.Data, MASTER_SEP_5, -1, CompareMethod.Text)
        txtMoveSource.Text = sInfo(0)
        txtMoveDest.Text = sInfo(1)
        chkMoveOverwrite.Checked = sInfo(2)
        chkMoveAutoCreate.Checked = sInfo(3)
        chkMoveNewer.Checked = sInfo(4)

        bContinue = True

        navMove.Visible = True
        navMain.SelectedPage = navMove
        bContinue = False
    End Sub

    Private Sub SetupPurgeFile()
        Dim sInfo = Split(activeCommand.Data, MASTER_SEP_5, -1, CompareMethod.Text)
        txtPurgeDays.Text = sInfo(0)
        txtSourcePurge.Text = sInfo(1)
        ' Any kind value other than "DIR" selects single-file mode.
        If sInfo(2) = "DIR" Then
            optPurgeTree.Checked = True
        Else
            optPurgeFile.Checked = True
        End If
        chkPurgeIncludeSubdir.Checked = sInfo(3)
        chkPurgeIncludeHidden.Checked = sInfo(4)
        chkPurgeEmpty.Checked = sInfo(5)

        bContinue = True
        navPurge.Visible = True
        navMain.SelectedPage = navPurge
        bContinue = False
    End Sub

    ''' <summary>
    ''' A command is saved whenever focus leaves its page. While no command is being edited, each
    ''' such Leave appends one more entry to lCommands.
    ''' </summary>
    Private Sub navCopy_Leave(sender As Object, e As EventArgs) Handles navCopy.Leave
        AddCopyFile()
    End Sub

    Private Sub navMove_Leave(sender As Object, e As EventArgs) Handles navMove.Leave
        AddMoveFile()
    End Sub

    ''' <summary>
    ''' KryptonButton9 is disabled for the "later" choice and enabled for copy, move and purge.
    ''' </summary>
    Private Sub optActionLater_CheckedChanged(sender As Object, e As EventArgs) Handles optActionLater.CheckedChanged
        KryptonButton9.Enabled = False
    End Sub

    Private Sub optActionCopy_CheckedChanged(sender As Object, e As EventArgs) Handles optActionCopy.CheckedChanged
        KryptonButton9.Enabled = True
    End Sub

    Private Sub optActionMove_CheckedChanged(sender As Object, e As EventArgs) Handles optActionMove.CheckedChanged
        KryptonButton9.Enabled = True
    End Sub

#End Region 'FileActions

#Region "Subroutines"

    ''' <summary>
    ''' Sets all seven weekday boxes to the same state. The two handlers below use it for select-all
    ''' and unselect-all.
    ''' </summary>
    Private Sub SetDays(bChecked As Boolean)
        chkMonday.Checked = bChecked
        chkTuesday.Checked = bChecked
        chkWednesday.Checked = bChecked
        chkThursday.Checked = bChecked
        chkFriday.Checked = bChecked
        chkSaturday.Checked = bChecked
        chkSunday.Checked = bChecked
    End Sub

    Private Sub cmDaysSelectAll_Click(sender As Object, e As EventArgs) Handles cmDaysSelectAll.Click
        SetDays(True)
    End Sub

    Private Sub cmDaysUnselectAll_Click(sender As Object, e As EventArgs) Handles cmDaysUnselectAll.Click
        SetDays(False)
    End Sub

    ''' <summary>
    ''' The link on the Finalize page jumps back to the actions page and hides the pages after it,
    ''' the same as the Back buttons.
    ''' </summary>
    Private Sub lblCommandsInfo_LinkClicked(sender As Object, e As EventArgs) Handles lblCommandsInfo.LinkClicked
        bContinue = True

        navMain.SelectedPage = navActions

        For i As Integer = navMain.SelectedIndex + 1 To navMain.Pages.Count - 1
            navMain.Pages(i).Visible = False
        Next

        bContinue = False
    End Sub

    ''' <summary>
    ''' Sets all 24 hour boxes, chk00 to chk23, to one state for the select-all and unselect-all
    ''' handlers.
    ''' </summary>
    Private Sub SetHours(bChecked As Boolean)
        chk00.Checked = bChecked
        chk01.Checked = bChecked
        chk02.Checked = bChecked
        chk03.Checked = bChecked
        chk04.Checked = bChecked
        chk05.Checked = bChecked
        chk06.Checked = bChecked
        chk07.Checked = bChecked
        chk08.Checked = bChecked
        chk09.Checked = bChecked
        chk10.Checked = bChecked
        chk11.Checked = bChecked
        chk12.Checked = bChecked
        chk13.Checked = bChecked
        chk14.Checked = bChecked
        chk15.Checked = bChecked
        chk16.Checked = bChecked
        chk17.Checked = bChecked
        chk18.Checked = bChecked
        chk19.Checked = bChecked
        chk20.Checked = bChecked
        chk21.Checked = bChecked
        chk22.Checked = bChecked
        chk23.Checked = bChecked
    End Sub

    Private Sub cmRunHoursSelectAll_Click(sender As Object, e As EventArgs) Handles cmRunHoursSelectAll.Click
        SetHours(True)
    End Sub

    Private Sub cmRunHoursUnselectAll_Click(sender As Object, e As EventArgs) Handles cmRunHoursUnselectAll.Click
        SetHours(False)
    End Sub

#End Region 'Subroutines

    Private Sub KryptonButton23_Click(sender As Object, e As EventArgs) Handles KryptonButton23.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Requires a purge source, then returns to the actions page and hides the pages after it.
    ''' </summary>
    Private Sub KryptonButton22_Click(sender As Object, e As EventArgs) Handles KryptonButton22.Click
        If txtSourcePurge.Text = "" Then
            ErrorProvider1.SetError(txtSourcePurge, "Source not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSourcePurge, "")
        End If
        bContinue = True

        navMain.SelectedPage = navActions

        For i As Integer = navMain.SelectedIndex + 1 To navMain.Pages.Count - 1
            navMain.Pages(i).Visible = False
        Next

        bContinue = False
    End Sub

    ''' <summary>
    ''' Requires a purge source before going on to the Finalize page.
    ''' </summary>
    Private Sub KryptonButton24_Click(sender As Object, e As EventArgs) Handles KryptonButton24.Click
        If txtSourcePurge.Text = "" Then
            ErrorProvider1.SetError(txtSourcePurge, "Source not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSourcePurge, "")
        End If

        bContinue = True

        navFinalize.Visible = True
        navMain.SelectedPage = navFinalize
        bContinue = False
    End Sub

    ''' <summary>
    ''' Builds the same nine-field purge string as AddPurgeFile and passes it to SetupPlugin. A
    ''' non-empty reply must hold at least six fields to be read back.
    ''' </summary>
    Private Sub KryptonButton21_Click(sender As Object, e As EventArgs) Handles KryptonButton21.Click
        Dim sData = txtPurgeDays.Text & MASTER_SEP_5
        sData &= txtSourcePurge.Text & MASTER_SEP_5
        If optPurgeFile.Checked Then
            sData &= "FILE" & MASTER_SEP_5
        Else
            sData &= "DIR" & MASTER_SEP_5
        End If
        If chkPurgeIncludeSubdir.Checked Then
            sData &= "1" & MASTER_SEP_5
        Else
            sData &= "0" & MASTER_SEP_5
        End If
        If chkPurgeIncludeHidden.Checked Then
            sData &= "1" & MASTER_SEP_5
        Else
            sData &= "0" & MASTER_SEP_5
        End If
        If chkPurgeEmpty.Checked Then
            sData &= "1" & MASTER_SEP_5
        Else
            sData &= "0" & MASTER_SEP_5
        End If

        sData &= MASTER_SEP_5 & MASTER_SEP_5

        sData = SetupPlugin("PurgeFile", sData)
        If sData <> "" Then
            Dim sInfo = Split(sData, MASTER_SEP_5, -1, CompareMethod.Text)
            txtPurgeDays.Text = sInfo(0)
            txtSourcePurge.Text = sInfo(1)
            If sInfo(2) = "DIR" Then
                optPurgeTree.Checked = True
            Else
                optPurgeFile.Checked = True
            End If
            chkPurgeIncludeSubdir.Checked = sInfo(3)
            chkPurgeIncludeHidden.Checked = sInfo(4)
            chkPurgeEmpty.Checked = sInfo(5)
        End If

    End Sub

    ''' <summary>
    ''' This choice locks the source inputs and sets the placeholder "&lt;ScanPathFileName&gt;".
    ''' Choosing KryptonRadioButton5 unlocks them but keeps that text until the user changes it.
    ''' </summary>
    Private Sub KryptonRadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonRadioButton6.CheckedChanged
        picSourcePurge.Enabled = False
        txtSourcePurge.Enabled = False
        cmdBrowsePurge.Enabled = False
        txtSourcePurge.Text = "<ScanPathFileName>"
    End Sub

    Private Sub KryptonRadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonRadioButton5.CheckedChanged
        picSourcePurge.Enabled = True
        txtSourcePurge.Enabled = True
        cmdBrowsePurge.Enabled = True
    End Sub

    Private Sub picSourcePurge_MouseDown(sender As Object, e As MouseEventArgs) Handles picSourcePurge.MouseDown
        txtSourcePurge.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDays_MouseDown(sender As Object, e As MouseEventArgs) Handles picDays.MouseDown
        txtPurgeDays.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Single-file mode hides the directory options. Their checked states are still written into
    ''' Data by AddPurgeFile.
    ''' </summary>
    Private Sub optPurgeFile_CheckedChanged(sender As Object, e As EventArgs) Handles optPurgeFile.CheckedChanged
        chkPurgeEmpty.Visible = False
        chkPurgeIncludeHidden.Visible = False
        chkPurgeIncludeSubdir.Visible = False
    End Sub

    Private Sub optPurgeTree_CheckedChanged(sender As Object, e As EventArgs) Handles optPurgeTree.CheckedChanged
        chkPurgeEmpty.Visible = True
        chkPurgeIncludeHidden.Visible = True
        chkPurgeIncludeSubdir.Visible = True

    End Sub

    ''' <summary>
    ''' File mode browses for a file and tree mode for a folder. Text holding "&lt;" is a
    ''' placeholder and is never used as the starting point.
    ''' </summary>
    Private Sub cmdBrowsePurge_Click(sender As Object, e As EventArgs) Handles cmdBrowsePurge.Click
        If optPurgeFile.Checked Then
            With OpenFileDialog1
                If txtSourcePurge.Text <> "" AndAlso txtSourcePurge.Text.Contains("<") = False Then .FileName = txtSourcePurge.Text
                .Filter = "All files (*.*)|*.*"
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtSourcePurge.Text = .FileName
                End If
            End With
        Else
            With FolderBrowserDialog1
                If txtSourcePurge.Text <> "" And txtSourcePurge.Text.Contains("<") = False Then
                    .SelectedPath = txtSourcePurge.Text
                Else
                    .SelectedPath = ""
                End If
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtSourcePurge.Text = .SelectedPath
                End If
            End With

        End If

    End Sub

    Private Sub optActionPurge_CheckedChanged(sender As Object, e As EventArgs) Handles optActionPurge.CheckedChanged
        KryptonButton9.Enabled = True
    End Sub

    Private Sub navPurge_Leave(sender As Object, e As EventArgs) Handles navPurge.Leave
        AddPurgeFile()
    End Sub

    ''' <summary>
    ''' The command list and the edit target are reset each time the form is shown, so the first new
    ''' command is numbered 1.
    ''' </summary>
    Private Sub frmWizard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lCommands = New Collection
        activeCommand = Nothing
    End Sub

    ''' <summary>
    ''' The FTP panel is visible only while FTP is selected.
    ''' </summary>
    Private Sub optFTPno_CheckedChanged(sender As Object, e As EventArgs) Handles optFTPno.CheckedChanged
        panelFTP.Visible = False
    End Sub

    Private Sub optFTPyes_CheckedChanged(sender As Object, e As EventArgs) Handles optFTPyes.CheckedChanged
        panelFTP.Visible = True
    End Sub

    Private Sub KryptonButton20_Click(sender As Object, e As EventArgs) Handles KryptonButton20.Click
        ' The test form opens modally, and Using disposes it once it closes.
        Using frmTest As New frmTestRE
            frmTest.ShowDialog()
        End Using
    End Sub

#Region "Purge / Compression"

    ''' <summary>
    ''' Focuses the hostname box before opening the shared popup menu over the clicked picture.
    ''' </summary>
    Private Sub picHostname_MouseDown(sender As Object, e As MouseEventArgs) Handles picHostname.MouseDown
        txtHostname.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

#End Region

End Class
