' Event handlers and helpers on the main form that edit workflow, group, subgroup and separator
' properties, delete workflows, edit a diagram node's tooltip, pick a backup folder, react to
' ribbon page changes, resize the log view and auto-arrange the workflow diagram. They share
' global state: the gWorkflows collection, the gSelectedWorkflow reference, the myView list of
' workflows and the diaWorkflow diagram. After changing that state, a handler redraws through
' LoadWorkflows, LoadDiagram, UpdateWorkflowContent or CreateItemContent, and some also call
' gDocument.Changed or SharedChanged. Most handlers swallow exceptions; WorkflowProperties and
' navMain_SelectedPageChanged show them in a warning box instead.
#Region "Imports"
Imports TalleTro.modCommonAll
Imports TalleTro.modManagerCommon
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Collections.Concurrent
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports TalleTro.clsXML
Imports System.Management
Imports System.Text.RegularExpressions
Imports MindFusion.Diagramming
Imports System.IO
Imports System.Math
Imports System.Threading.Tasks
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports MindFusion.Diagramming.Layout
Imports ComponentOwl.BetterListView
Imports wcfRemoteControl
Imports System.Data.SqlTypes
Imports System.Runtime.InteropServices
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Private Properties"
    ''' <summary>
    ''' Action relating to the Properties of a Workflow and Workflow Items (Nodes)
    ''' </summary>
    Private Sub WorkflowProperties()
        ' Its only use is as the True case label when the shared flag is tested further down.
        Dim lEnabled As Boolean = True
        Try
            Dim lWorkflow As clsWorkflow = Nothing
            ' Finds the workflow to edit from the list selection: the group header entry for a
            ' selected group, the tagged workflow for a single item, or the group of the first
            ' item when several items are selected.
            If myView.GroupSelected Then
                For Each lWorkflow In gWorkflows
                    ' Only the group entry whose GroupIndex string equals the selected group index
                    ' is taken, and the entry named "Shared" is skipped. The GoTo leaves the loop
                    ' with lWorkflow still holding the match.
                    If lWorkflow.Enabled = enumEnabled.eGroup And lWorkflow.GroupIndex = myView.SelectedGroupIndex.ToString And lWorkflow.Name <> "Shared" Then
                        GoTo HasWorkflow
                    End If
                Next
                ' Reached only when no group entry matched. It clears the loop variable, which
                ' would otherwise still hold the last workflow visited.
                lWorkflow = Nothing
            ElseIf myView.SelectedItems.Count = 1 Then
                lWorkflow = SelectWorkflow(myView.SelectedItems(0).Tag.ToString())
            ElseIf myView.SelectedItems.Count > 1 Then
                For Each lWorkflow In gWorkflows
                    ' Items outside any group find no match, so lWorkflow ends as Nothing. Unlike
                    ' the branch above, this search does not skip the entry named "Shared".
                    If myView.SelectedItems(0).Group IsNot Nothing Then
                        If lWorkflow.Enabled = enumEnabled.eGroup And lWorkflow.GroupIndex = myView.SelectedItems(0).Group.Index.ToString Then
                            GoTo HasWorkflow
                        End If
                    End If
                Next
                lWorkflow = Nothing
            End If
HasWorkflow:
            If lWorkflow IsNot Nothing Then
                ' Group, subgroup and separator entries share one dialog. Any other kind of entry
                ' is treated as a real workflow and goes to the full properties form.
                If lWorkflow.Enabled = enumEnabled.eGroup Or lWorkflow.Enabled = enumEnabled.eSubgroup Or lWorkflow.Enabled = enumEnabled.eNewSeparator Then
                    Using frmGroupProp As New frmGroupProperties
                        frmGroupProp.orgName = lWorkflow.Name
                        Select Case lWorkflow.Enabled
                            Case enumEnabled.eGroup
                                ' Only the group case checks the multi-line box; the other two
                                ' kinds keep the dialog's own setting.
                                frmGroupProp.chkMultiLine.Checked = True
                                frmGroupProp.colorDefault = gConfigManager.defaultColorGroup
                                frmGroupProp.colorDefaultText = gConfigManager.defaultColorGroupText
                                frmGroupProp.Text = "Group Properties"
                                frmGroupProp.lblTextlabel.Text = "Group Name :"
                            Case enumEnabled.eSubgroup
                                frmGroupProp.colorDefault = gConfigManager.defaultColorSubgroup
                                frmGroupProp.colorDefaultText = gConfigManager.defaultColorSubgroupText
                                frmGroupProp.Text = "Subgroup Properties"
                                frmGroupProp.lblTextlabel.Text = "Subgroup Name :"
                            Case enumEnabled.eNewSeparator
                                frmGroupProp.colorDefault = gConfigManager.defaultColorSeparator
                                frmGroupProp.colorDefaultText = gConfigManager.defaultColorSeparatorText
                                frmGroupProp.Text = "Separator Properties"
                                frmGroupProp.lblTextlabel.Text = "Separator Name :"
                        End Select
                        frmGroupProp.txtData.Text = lWorkflow.Name
                        ' Descriptions are stored with "{CRLF}" markers in place of line breaks,
                        ' so they are turned into real breaks here and back into markers on save.
                        frmGroupProp.txtDescription.Text = Replace(lWorkflow.Description, "{CRLF}", vbCrLf)
                        ' colorInfo holds "background::text". Without "::", both colour boxes keep
                        ' whatever the dialog put in them.
                        If lWorkflow.colorInfo.Contains("::") Then
                            frmGroupProp.txtBGcolor.Text = Split(lWorkflow.colorInfo, "::", , CompareMethod.Text)(0)
                            frmGroupProp.txtTEXTcolor.Text = Split(lWorkflow.colorInfo, "::", , CompareMethod.Text)(1)
                        End If
                        If frmGroupProp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            lWorkflow.Name = frmGroupProp.strName
                            lWorkflow.Description = Replace(frmGroupProp.strDescription, vbCrLf, "{CRLF}")
                            lWorkflow.colorInfo = frmGroupProp.strColor
                            Select Case lWorkflow.Enabled
                                Case enumEnabled.eGroup
                                    ' A group's header shows its name, plus the description on a
                                    ' second line when one was entered. Both colours are read from
                                    ' the two halves of the returned "bg::text" string.
                                    myView.Groups(myView.SelectedGroupIndex).Header = frmGroupProp.strName
                                    If frmGroupProp.strDescription <> "" Then
                                        myView.Groups(myView.SelectedGroupIndex).Header &= vbCrLf & Replace(frmGroupProp.strDescription, "{CRLF}", vbCrLf)
                                    End If
                                    myView.Groups(myView.SelectedGroupIndex).BackColor = ColorTranslator.FromHtml(Split(frmGroupProp.strColor, "::", , CompareMethod.Text)(0))
                                    myView.Groups(myView.SelectedGroupIndex).ForeColor = ColorTranslator.FromHtml(Split(frmGroupProp.strColor, "::", , CompareMethod.Text)(1))
                                Case enumEnabled.eSubgroup, enumEnabled.eNewSeparator
                                    ' Subgroups and separators are drawn as list items, so the
                                    ' first selected item is rebuilt from the updated workflow.
                                    CreateItemContent(myView.SelectedItems(0), lWorkflow)
                            End Select
                        End If
                    End Using
                Else
                    ' select the current node
                    gSelectedWorkflow = lWorkflow
                    ' The shared flag is captured before the dialog so that a change made in the
                    ' form can be detected afterwards.
                    Dim lWasShared As Boolean = lWorkflow.isShared
                    Using frmProp As New frmProperties
                        If frmProp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            If lWasShared <> gSelectedWorkflow.isShared Then
                                Select Case gSelectedWorkflow.isShared
                                    Case False
                                        ' A workflow that is no longer shared gets GroupIndex
                                        ' "-1". A newly shared one takes the index of the list
                                        ' group whose header is exactly "Shared". If no such group
                                        ' exists, the old index is kept.
                                        gSelectedWorkflow.GroupIndex = "-1"
                                    Case lEnabled
                                        For Each lGroup As BetterListViewGroup In myView.Groups
                                            If lGroup.Header = "Shared" Then
                                                gSelectedWorkflow.GroupIndex = lGroup.Index.ToString()
                                                Exit For
                                            End If
                                        Next
                                End Select
                                ' The edited workflow's reference is held across LoadWorkflows and
                                ' put back afterwards, so it stays selected whatever the reload
                                ' leaves in the global.
                                Dim lSelected As clsWorkflow = gSelectedWorkflow
                                LoadWorkflows(gSelectedWorkflow.Name)
                                gSelectedWorkflow = lSelected
                            End If
                            ' Runs after every OK, whether or not the shared flag changed.
                            UpdateWorkflowContent()
                        End If
                    End Using
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "WorkflowProperties", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub kbBrowseBackupDir_Click(sender As Object, e As EventArgs) Handles kbBrowseBackupDir.Click
        Try
            With FolderBrowserDialog
                ' The folder browser opens at the folder already typed in, or else at the Backup
                ' folder under the startup directory. The text box changes only when the user
                ' confirms.
                If txtBackupDirectory.Text <> "" Then
                    .SelectedPath = txtBackupDirectory.Text
                Else
                    .SelectedPath = gInfo.StartupDir & "\Backup"
                End If
                .Description = "Select directory to store backups..."
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    txtBackupDirectory.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    Private Sub mnuWorkflowsDeleteAllWorkflows_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsDeleteAllWorkflows.Click
        Try
            ' With no active account, the user may clear the whole collection or keep the shared
            ' workflows. With an account, only the non-shared workflows are removed.
            If MessageBox.Show("Are you sure you want to delete all workflows?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If gActiveAccount Is Nothing Then
                    Dim lShared As Boolean = False
                    For Each lWorkflow As clsWorkflow In gWorkflows
                        If lWorkflow.isShared Then
                            lShared = True
                            Exit For
                        End If
                    Next
                    If lShared Then
                        ' Yes falls through to the full clear below. No jumps to the loop that
                        ' keeps shared workflows. Cancel leaves everything untouched.
                        Select Case MessageBox.Show("Do you also want to delete all shared workflows?", "Attention", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes

                            Case Windows.Forms.DialogResult.No
                                GoTo AllOther
                            Case Windows.Forms.DialogResult.Cancel
                                Exit Sub
                        End Select
                    End If
                    ' When no shared workflows exist, or the user chose Yes above, the whole
                    ' collection is replaced with an empty one.
                    gWorkflows = New Collection
                Else
AllOther:
                    ' delete all other workflows except shared
SeekAgain:
                    ' Scans the 1-based Collection from its last index down. After each removal it
                    ' restarts from the new Count. For example, with [shared, plain, shared],
                    ' index 3 is kept, index 2 is removed, then a rescan of the two shared items
                    ' removes nothing and the loop ends at 0.
                    Dim lCount As Integer = gWorkflows.Count
                    Do Until lCount = 0
                        Dim lWorkflow As clsWorkflow = gWorkflows(lCount)
                        If lWorkflow.isShared = False Then
                            gWorkflows.Remove(lCount)
                            GoTo SeekAgain
                        End If
                        lCount -= 1
                    Loop
                End If
                ' The selection is cleared before the reload so that nothing points at a removed
                ' workflow. The view is then rebuilt, the buttons refreshed and the document
                ' marked as changed.
                gSelectedWorkflow = Nothing
                LoadWorkflows("_!_!_")
                SetButtonState()
                gDocument.Changed()
            End If
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    Private Sub mnuWorkflowEditComment_Click(sender As Object, e As EventArgs) Handles mnuWorkflowEditComment.Click
        Try
            Using frmEdit As New frmEditTooltip
                ' Works on the first selected diagram item. If it is not an IconNode, the cast
                ' throws and the handler silently does nothing.
                frmEdit.lNode = CType(diaWorkflow.Selection.Items(0), IconNode)
                ' The placeholder tooltip shown for unconfigured commands is presented as an empty
                ' box so it is not edited as real text. Nothing is read back here once the dialog
                ' closes; the form is given the node itself.
                If diaWorkflow.Selection.Items(0).ToolTip <> "!! Command Not Configured !!" Then
                    frmEdit.txtTooltip.Text = diaWorkflow.Selection.Items(0).ToolTip
                Else
                    frmEdit.txtTooltip.Text = ""
                End If
                frmEdit.ShowDialog(Me)
            End Using
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    Private Sub mnuWorkflowClear_Click(sender As Object, e As EventArgs) Handles mnuWorkflowClear.Click
        WorkflowClear()
    End Sub

    Private Sub chkShowIdent_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowIdent.CheckedChanged
        Try
            ' Acts only while gStartup is True. It then stores the new setting, redraws the
            ' current diagram without its second argument set, and flags the shared settings as
            ' changed.
            If gStartup Then
                gShowIdent = chkShowIdent.Checked
                If gSelectedWorkflow IsNot Nothing Then
                    LoadDiagram(gSelectedWorkflow, False)
                End If
                gDocument.SharedChanged()
            End If
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Controls program behaviour when 'Main Menu Selection' changes of the Menu Ribbon, switching between 'Home', 'Monitor', 'Tools' and 'Configuration'.
    ''' <para>When switching to the 'Monitor' menu selection (tab page) the monitor pages (workflow logs) will be (re)filled with log information based
    ''' on the information from the selected (active) workflow. Only after this action is completed will the log items actually be displayed on the 
    ''' monitor page.</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub navMain_SelectedPageChanged(sender As Object, e As EventArgs) Handles navMain.SelectedPageChanged
        Try
            Select Case navMain.SelectedPage.Text
                Case "Monitor"
                    ' The combined "@All.log" view is used when it is the configured default or
                    ' when no workflow is selected. Otherwise a per-workflow log path is built.
                    If gConfiguration.DefaultMonitorView = "All Log" Or gSelectedWorkflow Is Nothing Then
                        tsSelectLog.Text = "@All.log"
                    Else
                        If gActivePool IsNot Nothing Or gSelectedWorkflow IsNot Nothing Then
                            ' When connected to a remote server other than "localhost", the log
                            ' root comes from the server's "logdirectory" task; otherwise it comes
                            ' from the local configuration. An empty root falls through to
                            ' "@All.log".
                            If gRemoteConnected And lRemoteServer <> "localhost" Then
                                Dim lDir As String = server.Task(serverSessionID, "logdirectory", Nothing)
                                If lDir <> "" Then
                                    If gActivePool IsNot Nothing Then
                                        ' The path is root\pool name, or root\Daemon plus a
                                        ' two-digit instance, then \year\two-digit month\two-digit
                                        ' day\WF, the three-digit padded ID, "_" and the name,
                                        ' plus ".log". For example, instance "1", ID 7 and name
                                        ' "Backup" on month 3, day 5 give
                                        ' root\Daemon01\YYYY\03\05\WF007_Backup.log. IDs of four
                                        ' or more digits are not cut.
                                        gLogFile = lDir & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, CChar("0")) & "\" & Date.Now.Day.ToString.PadLeft(2, CChar("0")) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, CChar("0")) & "_" & gSelectedWorkflow.Name & ".log"
                                    Else
                                        gLogFile = lDir & "\Daemon" & dInstance.PadLeft(2, CChar("0")) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, CChar("0")) & "\" & Date.Now.Day.ToString.PadLeft(2, CChar("0")) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, CChar("0")) & "_" & gSelectedWorkflow.Name & ".log"
                                    End If
                                    ' LogInit starts reading the chosen file, and the early exit
                                    ' stops the "@All.log" fallback below from overwriting the
                                    ' selection.
                                    Call LogInit()
                                    Exit Sub
                                End If
                            Else
                                If gConfiguration.LogDirectory <> "" Then
                                    ' With an active pool, the built path is used as is. Only the
                                    ' daemon branch looks for an existing file in today's folder.
                                    If gActivePool IsNot Nothing Then
                                        gLogFile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, CChar("0")) & "\" & Date.Now.Day.ToString.PadLeft(2, CChar("0")) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, CChar("0")) & "_" & gSelectedWorkflow.Name & ".log"
                                    Else
                                        gLogFile = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, CChar("0")) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, CChar("0")) & "\" & Date.Now.Day.ToString.PadLeft(2, CChar("0")) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, CChar("0")) & "_" & gSelectedWorkflow.Name & ".log"
                                        ' Use an existing log file of this workflow in today's directory, if any
                                        Try
                                            ' The first existing file named WF, digits, "_" and
                                            ' exactly this workflow's name with .log in
                                            ' today's folder replaces the built name, so a file
                                            ' whose ID part differs is still found. With no
                                            ' matches the built path stays. A missing folder
                                            ' throws, and that exception is ignored.
                                            Dim lFiles() As String = Directory.GetFiles(gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, CChar("0")) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, CChar("0")) & "\" & Date.Now.Day.ToString.PadLeft(2, CChar("0")), "WF*" & gSelectedWorkflow.Name & ".log")
                                            For lCounter As Integer = 0 To lFiles.Length - 1
                                                If Regex.IsMatch(Path.GetFileName(lFiles(lCounter)), "^WF\d+_" & Regex.Escape(gSelectedWorkflow.Name) & "\.log$", RegexOptions.IgnoreCase) Then
                                                    gLogFile = lFiles(lCounter)
                                                    Exit For
                                                End If
                                            Next
                                        Catch
                                        End Try
                                    End If
                                    Call LogInit()
                                    Exit Sub
                                End If
                            End If
                        End If
                        ' Reached only when the chosen log root is empty.
                        tsSelectLog.Text = "@All.log"
                    End If
                Case "Configuration"
                    ' Tracking data is loaded only when the Configuration ribbon page opens on its
                    ' Tracking sub-page and tracking is enabled.
                    If navPrefsMain.SelectedPage.Text = "Tracking" Then
                        If chkTracking.Checked Then
                            Call LoadTrackingData()
                        End If
                    End If
                Case Else
                    If navMain.SelectedPage.Text = "Configuration" Then
                        navPrefsMain.SelectedPage.Refresh()
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, "navMain_SelectedPageChanged", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsLogViewSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsLogViewSize.SelectedIndexChanged
        Try
            ' The drop-down value is in kilobytes, so "64" gives a read size of 65536 bytes. Text
            ' that is not a number makes CLng throw, and the exception is swallowed with nothing
            ' changed.
            gReadLogsize = CLng(tsLogViewSize.Text) * 1024
            ' gLastLogSize is reset to 0 before the log reader starts. The refresh timer is
            ' switched off and the worker is started only if it is idle; if it is busy, nothing is
            ' restarted.
            gLastLogSize = 0
            If bwLogging.IsBusy = False Then
                tmrLogRefresh.Enabled = False
                bwLogging.RunWorkerAsync()
            End If
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    Private Sub tsWorkflowArrange_Click(sender As Object, e As EventArgs) Handles tsWorkflowArrange.Click
        Try
            If MessageBox.Show("Are you sure you want to arrange the diagram?", "Arrange Diagram", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Using lLayout As New TreeLayout
                    ' The first node in the diagram's node list is the tree root, and its position
                    ' is kept. On an empty diagram, Nodes(0) throws and the handler silently does
                    ' nothing.
                    lLayout.Root = diaWorkflow.Nodes(0)
                    lLayout.KeepRootPosition = True
                    lLayout.Type = TreeLayoutType.Layered
                    lLayout.Direction = TreeLayoutDirections.TopToBottom
                    lLayout.LinkStyle = TreeLayoutLinkType.Straight
                    lLayout.LevelDistance = 10
                    ' Arranges the diagram as a layered tree running top to bottom, with straight
                    ' links and a level spacing of 10.
                    lLayout.Arrange(diaWorkflow)
                End Using
                ' The arranged positions are saved first and the diagram is then reloaded from the
                ' selected workflow, so the view shows what was stored.
                SaveDiagram()
                LoadDiagram(gSelectedWorkflow, False)
            End If
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    Private Sub tsWorkflowArrangeLR_Click(sender As Object, e As EventArgs) Handles tsWorkflowArrangeLR.Click
        Try
            If MessageBox.Show("Are you sure you want to arrange the diagram?", "Arrange Diagram", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Change layout to come from left to right
                Using lLayout As New TreeLayout
                    ' Same settings as the top-to-bottom arrange, except for the direction. The
                    ' result is saved and then reloaded in the same order.
                    lLayout.Root = diaWorkflow.Nodes(0)
                    lLayout.KeepRootPosition = True
                    lLayout.Type = TreeLayoutType.Layered
                    lLayout.Direction = TreeLayoutDirections.LeftToRight
                    lLayout.LinkStyle = TreeLayoutLinkType.Straight
                    lLayout.LevelDistance = 10
                    lLayout.Arrange(diaWorkflow)
                End Using
                SaveDiagram()
                LoadDiagram(gSelectedWorkflow, False)
            End If
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub
#End Region


End Class
