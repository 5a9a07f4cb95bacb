' Event handlers for a multi-page wizard that collects a new workflow's schedule, run days and
' hours, an optional hotfolder or FTP trigger and a first action, then builds a clsWorkflow from
' those fields. Each Continue button validates its own page's inputs with ErrorProvider1, then
' makes the next page visible and selects it on navMain while bContinue is held True.
' Option-button handlers enable or disable the inputs that each choice needs. The finish handler
' reads the controls of every page, adds the workflow to gWorkflows, refreshes the tree and the
' diagram on frmMain, saves, and closes. Several numbered buttons only close the form.
Imports System.IO
Imports ComponentOwl.BetterListView
Imports TalleTro.modCommonAll
Imports MindFusion.Diagramming

Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Schedule page. Each text box is checked only when its own option is selected, so a startup
    ''' or shutdown schedule passes with both boxes empty. Setting an empty error string clears a
    ''' marker left by an earlier failed attempt.
    ''' </summary>
    Private Sub cmdContinue1_Click(sender As Object, e As EventArgs) Handles cmdContinue1.Click
        If optInterval.Checked And txtInterval.Text = "" Then
            ErrorProvider1.SetError(txtInterval, "Interval not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtInterval, "")
        End If

        If optIntervalDaily.Checked And txtIntervalAt.Text = "" Then
            ErrorProvider1.SetError(txtIntervalAt, "Interval not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtIntervalAt, "")
        End If

        ' bContinue is True only while SelectedPage changes, so any handler that reads it during
        ' the switch sees it set. The page is made visible before it is selected.
        bContinue = True
        navDays.Visible = True
        navMain.SelectedPage = navDays
        bContinue = False
    End Sub

    ''' <summary>
    ''' The run-days page has nothing to validate, so this goes straight to the hotfolder page.
    ''' </summary>
    Private Sub cmdContinue2_Click(sender As Object, e As EventArgs) Handles cmdContinue2.Click
        bContinue = True
        navHotfolder.Visible = True
        navMain.SelectedPage = navHotfolder
        bContinue = False
    End Sub

    ''' <summary>
    ''' Hotfolder page checks apply only when the hotfolder option is chosen. It needs a folder, a
    ''' pattern when the user filter is chosen, and a stable time that parses as an integer: "5"
    ''' passes, while "5s" or "" stops here.
    ''' </summary>
    Private Sub cmdContinue3_Click(sender As Object, e As EventArgs) Handles cmdContinue3.Click
        If optHotfolderYes.Checked And txtHotfolder.Text = "" Then
            ErrorProvider1.SetError(txtHotfolder, "Hotfolder not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtHotfolder, "")
        End If

        If optHotfolderYes.Checked And optFilterUser.Checked And txtFilter.Text = "" Then
            ErrorProvider1.SetError(txtFilter, "Filter not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFilter, "")
        End If

        Dim _stable As Integer
        If optHotfolderYes.Checked And Not Integer.TryParse(txtStabletime.Text, _stable) Then
            ErrorProvider1.SetError(txtStabletime, "Stabletime not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtStabletime, "")
        End If

        bContinue = True
        ' Without a hotfolder, the full version goes to the FTP page, while the LITE version skips
        ' it and goes to actions. With a hotfolder, both versions go to actions.
        If optHotfolderNo.Checked Then
            If gInfo.Version = "LITE" Then
                navActions.Visible = True
                navMain.SelectedPage = navActions
            Else
                navFTP.Visible = True
                navMain.SelectedPage = navFTP
            End If
        Else
            navActions.Visible = True
            navMain.SelectedPage = navActions
        End If

        bContinue = False
    End Sub

    ''' <summary>
    ''' Shows and enables the hotfolder inputs; the No handler below undoes exactly these six
    ''' settings.
    ''' </summary>
    Private Sub optHotfolderYes_CheckedChanged(sender As Object, e As EventArgs) Handles optHotfolderYes.CheckedChanged
        lblInfo.Enabled = True
        picHotfolder.Enabled = True
        txtHotfolder.Enabled = True
        cmdBrowseHotfolder.Enabled = True
        chkIncludeSubdir.Enabled = True
        panelHotfolder.Visible = True
    End Sub

    Private Sub optHotfolderNo_CheckedChanged(sender As Object, e As EventArgs) Handles optHotfolderNo.CheckedChanged
        lblInfo.Enabled = False
        picHotfolder.Enabled = False
        txtHotfolder.Enabled = False
        cmdBrowseHotfolder.Enabled = False
        chkIncludeSubdir.Enabled = False
        panelHotfolder.Visible = False
    End Sub

    ''' <summary>
    ''' Closing here discards every entry; a workflow is only added when the finish button runs to
    ''' its end.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        Me.Close()
    End Sub

    Private Sub KryptonButton2_Click(sender As Object, e As EventArgs) Handles KryptonButton2.Click
        Me.Close()
    End Sub

    Private Sub KryptonButton3_Click(sender As Object, e As EventArgs) Handles KryptonButton3.Click
        Me.Close()
    End Sub

    Private Sub KryptonButton4_Click(sender As Object, e As EventArgs) Handles KryptonButton4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' At most one schedule text box is editable at a time. Daily uses only the time box, interval
    ''' uses only the interval box, and startup and shutdown need no value, so both boxes stay off.
    ''' </summary>
    Private Sub optIntervalDaily_CheckedChanged(sender As Object, e As EventArgs) Handles optIntervalDaily.CheckedChanged
        txtInterval.Enabled = False
        txtIntervalAt.Enabled = True
    End Sub

    Private Sub optInterval_CheckedChanged(sender As Object, e As EventArgs) Handles optInterval.CheckedChanged
        txtInterval.Enabled = True
        txtIntervalAt.Enabled = False
    End Sub

    Private Sub optIntervalStartup_CheckedChanged(sender As Object, e As EventArgs) Handles optIntervalStartup.CheckedChanged
        txtInterval.Enabled = False
        txtIntervalAt.Enabled = False
    End Sub

    Private Sub optIntervalShutdown_CheckedChanged(sender As Object, e As EventArgs) Handles optIntervalShutdown.CheckedChanged
        txtInterval.Enabled = False
        txtIntervalAt.Enabled = False
    End Sub

    ''' <summary>
    ''' The preset filters (all, text and image) need no user pattern and no pattern test button;
    ''' only the user filter enables them.
    ''' </summary>
    Private Sub optFilterAll_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterAll.CheckedChanged
        txtFilter.Enabled = False
        cmdRE.Enabled = False
    End Sub

    Private Sub optFilterText_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterText.CheckedChanged
        txtFilter.Enabled = False
        cmdRE.Enabled = False
    End Sub

    Private Sub optFilterImage_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterImage.CheckedChanged
        txtFilter.Enabled = False
        cmdRE.Enabled = False
    End Sub

    Private Sub optFilterUser_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterUser.CheckedChanged
        txtFilter.Enabled = True
        cmdRE.Enabled = True
    End Sub

    Private Sub KryptonButton6_Click(sender As Object, e As EventArgs) Handles KryptonButton6.Click
        Me.Close()
    End Sub

    Private Sub KryptonButton8_Click(sender As Object, e As EventArgs) Handles KryptonButton8.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Focuses txtSourcefile before showing the menu from ContextPopupMenu(Me) at the click point,
    ''' so the text box is the active control while the menu is open.
    ''' </summary>
    Private Sub picSourcefile_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picSourcefile.MouseDown
        txtSourcefile.Focus()
        Dim _popup As ContextMenuStrip = ContextPopupMenu(Me)
        _popup.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDestination_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestination.Focus()
        Dim _popup As ContextMenuStrip = ContextPopupMenu(Me)
        _popup.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Actions page. It clears activeCommand, then opens the page for the chosen action; the
    ''' "later" option jumps straight to finalize. If no action option is checked, the page does not
    ''' change.
    ''' </summary>
    Private Sub KryptonButton9_Click(sender As Object, e As EventArgs) Handles KryptonButton9.Click
        bContinue = True
        activeCommand = Nothing

        If optActionLater.Checked Then
            navFinalize.Visible = True
            navMain.SelectedPage = navFinalize

        ElseIf optActionCopy.Checked Then
            navCopy.Visible = True
            navMain.SelectedPage = navCopy

        ElseIf optActionMove.Checked Then
            navMove.Visible = True
            navMain.SelectedPage = navMove

        ElseIf optActionPurge.Checked Then
            navPurge.Visible = True
            navMain.SelectedPage = navPurge

        End If

        bContinue = False
    End Sub

    Private Sub KryptonButton10_Click(sender As Object, e As EventArgs) Handles KryptonButton10.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmTestRE modally; Using disposes it once the dialog closes.
    ''' </summary>
    Private Sub cmdRE_Click(sender As Object, e As EventArgs) Handles cmdRE.Click
        Using frmRE As New frmTestRE
            frmRE.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Finish button. It builds the workflow in a fixed order: name, schedule, days, hours,
    ''' trigger, commands and layout strings, then registers and saves it. Only the name is
    ''' validated here; the other pages were validated by their Continue buttons.
    ''' </summary>
    Private Sub KryptonButton11_Click(sender As Object, e As EventArgs) Handles KryptonButton11.Click
        Dim _workflow As clsWorkflow
        Dim _command As clsCommand

        If txtName.Text = "" Then
            ErrorProvider1.SetError(txtName, "Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtName, "")
        End If

        _workflow = New clsWorkflow
        ' Every new workflow starts with the same fixed root coordinates, 14 and 38.
        _workflow.rootX = 14
        _workflow.rootY = 38

        'check name of workflow
        If Not WorkflowCheckName(txtName.Text, True, "") Then
            ' If WorkflowCheckName returns False, focus goes back to the name box and nothing is
            ' added.
            txtName.Focus()
            Exit Sub
        End If

        'set workflow trigger type
        _workflow.Trigger = enumTrigger.eScheduled

        'set workflow enabled
        _workflow.Enabled = enumEnabled.eEnabled

        'set workflow scan time
        If optInterval.Checked Then
            ' Interval holds the typed interval, the daily time, or a sentinel text for startup or
            ' shutdown. If no option is checked, it is not set here.
            _workflow.Interval = txtInterval.Text
        ElseIf optIntervalDaily.Checked Then
            _workflow.Interval = txtIntervalAt.Text
        ElseIf optIntervalStartup.Checked Then
            _workflow.Interval = "*ON-STARTUP*"
        ElseIf optIntervalShutdown.Checked Then
            _workflow.Interval = "*ON-SHUTDOWN*"
        End If

        'set workflow runtime days
        If chkMonday.Checked Then
            ' RunDays is a 7-character flag string, Monday first and Sunday last; Monday to Friday
            ' checked gives "1111100". The first assignment replaces any earlier value and the
            ' rest append.
            _workflow.RunDays = "1"
        Else
            _workflow.RunDays = "0"
        End If
        If chkTuesday.Checked Then 'tuesday
            _workflow.RunDays &= "1"
        Else
            _workflow.RunDays &= "0"
        End If
        If chkWednesday.Checked Then 'wednesday
            _workflow.RunDays &= "1"
        Else
            _workflow.RunDays &= "0"
        End If
        If chkThursday.Checked Then 'thursday
            _workflow.RunDays &= "1"
        Else
            _workflow.RunDays &= "0"
        End If
        If chkFriday.Checked Then 'friday
            _workflow.RunDays &= "1"
        Else
            _workflow.RunDays &= "0"
        End If
        If chkSaturday.Checked Then 'saturday
            _workflow.RunDays &= "1"
        Else
            _workflow.RunDays &= "0"
        End If
        If chkSunday.Checked Then 'sunday
            _workflow.RunDays &= "1"
        Else
            _workflow.RunDays &= "0"
        End If

        'set workflow runtimes
        If chk00.Checked Then
            ' RunTime is a 24-character flag string, one flag per hour from 00:00. With only 08:00
            ' and 17:00 checked, characters 9 and 18 are "1": "000000001000000001000000".
            _workflow.RunTime = "1"
        Else
            _workflow.RunTime = "0"
        End If
        If chk01.Checked Then '01:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk02.Checked Then '02:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk03.Checked Then '03:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk04.Checked Then '04:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk05.Checked Then '05:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk06.Checked Then '06:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk07.Checked Then '07:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk08.Checked Then '08:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk09.Checked Then '09:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk10.Checked Then '10:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk11.Checked Then '11:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk12.Checked Then '12:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk13.Checked Then '13:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk14.Checked Then '14:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk15.Checked Then '15:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk16.Checked Then '16:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk17.Checked Then '17:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk18.Checked Then '18:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk19.Checked Then '19:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk20.Checked Then '20:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk21.Checked Then '21:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk22.Checked Then '22:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If
        If chk23.Checked Then '23:00
            _workflow.RunTime &= "1"
        Else
            _workflow.RunTime &= "0"
        End If

        ' A hotfolder trigger switches Trigger from scheduled to hotfolder and records the folder,
        ' the subfolder flag and an input filter pattern.
        If optHotfolderYes.Checked Then 'hotfolder as trigger

            _workflow.Trigger = enumTrigger.eHotfolder
            _workflow.ScanDirectory = txtHotfolder.Text
            _workflow.IncludeSubdir = chkIncludeSubdir.Checked

            If optFilterAll.Checked Then
                ' The filters are regular expressions. "." matches any non-empty name, the text
                ' preset matches names ending in .txt in any case, such as "Report.TXT", and the
                ' image preset matches names ending in .jpg, .jpeg, .bmp or .gif.
                _workflow.InputFilter = "."
            ElseIf optFilterText.Checked Then
                _workflow.InputFilter = "(?i:\.txt)$"
            ElseIf optFilterImage.Checked Then
                _workflow.InputFilter = "(?i:\.jpg|\.jpeg|\.bmp|\.gif)$"
            ElseIf optFilterUser.Checked Then
                _workflow.InputFilter = txtFilter.Text
            End If

            ' txtStabletime must hold an integer here. Integer.Parse throws on other text,
            ' so cmdContinue3 rejects any text that is not an integer.
            _workflow.StableTimer = Integer.Parse(txtStabletime.Text)

            ' Triggers gets a single entry at index 0, enabled and placed at 10, 10, with "setup"
            ' as its data.
            ReDim _workflow.Triggers(0)
            _workflow.Triggers(0).Trigger = "Hotfolder"
            _workflow.Triggers(0).Label = "Hotfolder"
            _workflow.Triggers(0).Enabled = 1
            _workflow.Triggers(0).xPos = 10
            _workflow.Triggers(0).yPos = 10
            _workflow.Triggers(0).Data = "setup"

        End If

        ' An FTP trigger re-dimensions Triggers, so if both hotfolder and FTP were chosen, only
        ' the FTP entry remains and Trigger goes back to scheduled. Its Data is the
        ' separator-joined settings string from SaveSettingsFTP.
        If optFTPyes.Checked Then  'FTP as trigger

            ReDim _workflow.Triggers(0)
            _workflow.Triggers(0).Trigger = "FTP"
            _workflow.Triggers(0).Label = "FTP"
            _workflow.Triggers(0).Enabled = 1
            _workflow.Triggers(0).xPos = 10
            _workflow.Triggers(0).yPos = 10
            _workflow.Triggers(0).Data = SaveSettingsFTP()
            _workflow.Trigger = enumTrigger.eScheduled

        End If

        ' Commands index 0 stays empty and entries start at 1. CommandsCounter always equals the
        ' highest used index, and each ReDim Preserve grows the array by one.
        _workflow.CommandsCounter = 0
        ReDim _workflow.Commands(0)

        If chkAddErrorAction.Checked Then
            _workflow.CommandsCounter += 1
            ReDim Preserve _workflow.Commands(_workflow.CommandsCounter)
            _workflow.Commands(_workflow.CommandsCounter).Command = "ErrorAction"
            _workflow.Commands(_workflow.CommandsCounter).Label = "ErrorAction"
            _workflow.Commands(_workflow.CommandsCounter).Tooltip = ""
            _workflow.Commands(_workflow.CommandsCounter).iTag = _workflow.CommandsCounter
            ' The error action's Data has six separator-joined fields: ABORT, four empty fields,
            ' then ABORT.
            _workflow.Commands(_workflow.CommandsCounter).Data = "ABORT" & MASTER_SEP_5 & MASTER_SEP_5 & MASTER_SEP_5 & MASTER_SEP_5 & MASTER_SEP_5 & "ABORT"
        End If

        ' Each command collected in lCommands is copied with its Command name as label, an empty
        ' tooltip, and iTag equal to its array index.
        For Each _command In lCommands
            _workflow.CommandsCounter += 1
            ReDim Preserve _workflow.Commands(_workflow.CommandsCounter)
            _workflow.Commands(_workflow.CommandsCounter).Command = _command.Command
            _workflow.Commands(_workflow.CommandsCounter).Label = _command.Command
            _workflow.Commands(_workflow.CommandsCounter).Tooltip = ""
            _workflow.Commands(_workflow.CommandsCounter).iTag = _workflow.CommandsCounter
            _workflow.Commands(_workflow.CommandsCounter).Data = _command.Data
        Next

        ' Builds a linear chain in which command i is linked from i-1, with 0 as the start. With
        ' two commands, WorkflowConnections becomes "0#1:1#2:" and WorkflowDiagram becomes
        ' "1#1#1:2#2#2:". With no commands, the loop does not run and both are left as they were.
        For i As Integer = 1 To _workflow.CommandsCounter
            _workflow.WorkflowConnections &= (i - 1).ToString & "#" & i.ToString & ":"
            _workflow.WorkflowDiagram &= i.ToString & "#" & i.ToString & "#" & i.ToString & ":"
        Next

        ' GroupIndex -1, the name and the description are set last, just before the workflow is
        ' added to gWorkflows.
        _workflow.GroupIndex = -1
        _workflow.Name = txtName.Text
        _workflow.Description = txtDescription.Text

        'add to collection
        gWorkflows.Add(_workflow, _workflow.Index)

        'load workflow treeview
        LoadWorkflows(_workflow.Name)

        'arrange diagram
        ArrangeDiagram(MindFusion.Diagramming.Layout.TreeLayoutDirections.LeftToRight, frmMain.diaWorkflow.Items.Item(0))

        'save diagram
        SaveDiagram()
        ' By this point ArrangeDiagram, given the first diagram item as root, has already saved
        ' and reloaded gSelectedWorkflow, and SaveDiagram has run once more; Changed then flags
        ' the document as modified.
        gDocument.Changed()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Lays out frmMain.diaWorkflow as a cascading tree with straight links and level distance 10
    ''' in the given direction. When a root is passed, that item keeps its position, and afterwards
    ''' the diagram is saved and reloaded for gSelectedWorkflow. Without one, the first node becomes
    ''' the root, may move, and nothing is saved. Any exception is shown in a message box instead of
    ''' propagating.
    ''' </summary>
    Private Sub ArrangeDiagram(ByVal optDirection As Layout.TreeLayoutDirections, Optional nRoot As Object = Nothing)
        Try
            Dim objLayout As New Layout.TreeLayout

            'arrange diagram
            If nRoot IsNot Nothing Then
                objLayout.Root = nRoot
                objLayout.KeepRootPosition = True
            Else
                objLayout.Root = frmMain.diaWorkflow.Nodes.Item(0)
                objLayout.KeepRootPosition = False
            End If

            objLayout.Type = MindFusion.Diagramming.Layout.TreeLayoutType.Cascading
            objLayout.Direction = optDirection
            objLayout.LinkStyle = MindFusion.Diagramming.Layout.TreeLayoutLinkType.Straight
            objLayout.LevelDistance = 10

            objLayout.Arrange(frmMain.diaWorkflow)

            'open project diagram
            If nRoot IsNot Nothing Then
                SaveDiagram()
                LoadDiagram(gSelectedWorkflow, False)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Arrange Diagram Workflows", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the FTP trigger's Data as MASTER_SEP_5-separated fields in this fixed order: FTP,
    ''' host, user, password with the "_$PW$_" suffix, port, target path, search pattern, subfolder
    ''' flag, timeout 30, passive flag, then 0, empty, None, 1, 1, 1 and seven empty fields. Every
    ''' field is followed by a separator, so the string ends with one. Inserting or removing a field
    ''' shifts every later position.
    ''' </summary>
    Private Function SaveSettingsFTP() As String
        Dim _retVal As String

        'save command data
        Dim _sep As String = MASTER_SEP_5
        _retVal = "FTP" & _sep
        _retVal &= txtHostname.Text & _sep 'host
        _retVal &= txtUsername.Text & _sep 'username
        _retVal &= txtPassword.Text & "_$PW$_" & _sep 'password
        _retVal &= txtPort.Text & _sep 'port
        _retVal &= txtRootPath.Text & _sep 'download to
        _retVal &= txtSearchPattern.Text & _sep

        ' chkIncludeSubdir is the hotfolder page's checkbox, so the FTP subfolder flag follows
        ' that same control.
        If chkIncludeSubdir.Checked Then
            _retVal &= "1" & _sep
        Else
            _retVal &= "0" & _sep
        End If

        _retVal &= "30" & _sep  'timeout

        If chkPassive.Checked Then
            _retVal &= "1" & _sep 'passive
        Else
            _retVal &= "0" & _sep 'passive
        End If

        _retVal &= "0" & _sep
        _retVal &= _sep
        _retVal &= "None" & _sep
        _retVal &= "1" & _sep
        _retVal &= "1" & _sep
        _retVal &= "1" & _sep
        _retVal &= _sep
        _retVal &= _sep
        _retVal &= _sep
        _retVal &= _sep
        _retVal &= _sep
        _retVal &= _sep
        _retVal &= _sep

        Return _retVal

    End Function

    ''' <summary>
    ''' Opens the folder dialog at the parent of the current text, so "C:\In\Scan" starts at
    ''' "C:\In". The invalid-character check keeps Path.GetDirectoryName from throwing on such text.
    ''' An empty or invalid entry starts with no selection, and Cancel leaves the text unchanged.
    ''' </summary>
    Private Sub cmdBrowseHotfolder_Click(sender As Object, e As EventArgs) Handles cmdBrowseHotfolder.Click
        With FolderBrowserDialog1
            If txtHotfolder.Text <> "" And txtHotfolder.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtHotfolder.Text)
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtHotfolder.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Choosing the scanned-file option disables manual source entry and fills in the
    ''' &lt;ScanPathFileName&gt; placeholder.
    ''' </summary>
    Private Sub KryptonRadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonRadioButton1.CheckedChanged
        picSourcefile.Enabled = False
        txtSourcefile.Enabled = False
        cmdBrowseSourcefile.Enabled = False

        If KryptonRadioButton1.Checked Then
            txtSourcefile.Text = "<ScanPathFileName>"
        End If
    End Sub

    Private Sub KryptonRadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonRadioButton2.CheckedChanged
        picSourcefile.Enabled = True
        txtSourcefile.Enabled = True
        cmdBrowseSourcefile.Enabled = True
    End Sub

    Private Sub KryptonButton12_Click(sender As Object, e As EventArgs) Handles KryptonButton12.Click
        Me.Close()
    End Sub

    Private Sub KryptonButton14_Click(sender As Object, e As EventArgs) Handles KryptonButton14.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copy page. Source and destination must both be non-empty, and the placeholder from the scan
    ''' option counts as filled; the wizard then moves to finalize.
    ''' </summary>
    Private Sub KryptonButton13_Click(sender As Object, e As EventArgs) Handles KryptonButton13.Click
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If txtDestination.Text = "" Then
            ErrorProvider1.SetError(txtDestination, "Destinationfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestination, "")
        End If

        bContinue = True
        navFinalize.Visible = True
        navMain.SelectedPage = navFinalize
        bContinue = False

    End Sub

    ''' <summary>
    ''' Move page. Same checks and navigation as the copy page, applied to the move fields.
    ''' </summary>
    Private Sub KryptonButton15_Click(sender As Object, e As EventArgs) Handles KryptonButton15.Click
        If txtMoveSource.Text = "" Then
            ErrorProvider1.SetError(txtMoveSource, "Sourcefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtMoveSource, "")
        End If

        If txtMoveDest.Text = "" Then
            ErrorProvider1.SetError(txtMoveDest, "Destinationfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtMoveDest, "")
        End If

        bContinue = True
        navFinalize.Visible = True
        navMain.SelectedPage = navFinalize
        bContinue = False
    End Sub

    ''' <summary>
    ''' Same placeholder behaviour as the copy page's scan option, applied to the move source.
    ''' </summary>
    Private Sub KryptonRadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonRadioButton4.CheckedChanged
        picMoveSource.Enabled = False
        txtMoveSource.Enabled = False
        cmdBrowseMoveSource.Enabled = False

        If KryptonRadioButton4.Checked Then
            txtMoveSource.Text = "<ScanPathFileName>"
        End If
    End Sub

    Private Sub KryptonRadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonRadioButton3.CheckedChanged
        picMoveSource.Enabled = True
        txtMoveSource.Enabled = True
        cmdBrowseMoveSource.Enabled = True
    End Sub

    Private Sub picMoveSource_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMoveSource.MouseDown
        txtMoveSource.Focus()
        Dim _popup As ContextMenuStrip = ContextPopupMenu(Me)
        _popup.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picMoveDest_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMoveDest.MouseDown
        txtMoveDest.Focus()
        Dim _popup As ContextMenuStrip = ContextPopupMenu(Me)
        _popup.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Pre-fills the dialog with the current path unless it contains "&lt;", which skips
    ''' placeholders such as &lt;ScanPathFileName&gt;. The filter allows any file, and Cancel keeps
    ''' the existing text.
    ''' </summary>
    Private Sub cmdBrowseSourcefile_Click(sender As Object, e As EventArgs) Handles cmdBrowseSourcefile.Click
        With OpenFileDialog1
            If txtSourcefile.Text <> "" AndAlso Not txtSourcefile.Text.Contains("<") Then
                .FileName = txtSourcefile.Text
            End If

            .Filter = "All files (*.*)|*.*"

            If .ShowDialog() = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

End Class
