' Handles the workflow diagram of the main form. As links are drawn or moved, it checks the node
' types at each end and either cancels the change or styles the link. A right-click sets up the
' shared context menu for the kind of node clicked and selects that node. The Properties command
' then opens the editor that matches the selected node, writes the result back into the node,
' marks the document changed and shows the settings in the property grid with passwords masked.
' Cut, copy and paste share an offset so that repeated pastes step down and to the right. The
' remaining handlers pass menu and toolbar clicks on to the style, save and reload routines.
Imports MindFusion.Diagramming
Imports MindFusion.Drawing


Partial Public Class frmMain
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' nodeOrigin holds the origin of the link last being modified. orgOrigin and orgDestination
   ''' hold the upstream and downstream neighbours of a node being deleted, or Nothing. Because they
   ''' are typed Object, member calls such as nodeOrigin.Command are late-bound.
   ''' </summary>
   Private nodeOrigin, orgOrigin, orgDestination As Object
   ''' <summary>
   ''' Set to the command node whose settings were last accepted in the Properties editor.
   ''' </summary>
   Friend selectedNode As Object

   Private Sub diaWorkflow_LinkModifying(ByVal sender As Object, ByVal e As LinkValidationEventArgs) Handles diaWorkflow.LinkModifying

      Try

         If TypeOf e.Origin Is IconNode And TypeOf e.Destination Is IconNode Or TypeOf e.Origin Is IconNodeRoot And TypeOf e.Destination Is IconNode Then

            nodeOrigin = e.Origin

            ' Links between command nodes, and from the root into a command node, get the main
            ' arrow head.
            e.Link.HeadShape = MainArrowShape

            ' When the origin end changes, the origin's outgoing links are capped. An OnCondition
            ' node may have up to two, so with 1 existing link the change is allowed and with 2 it
            ' is cancelled. Any other command is cancelled once it already has 1.
            If e.ChangingOrigin Then
               Dim cmd As String = nodeOrigin.Command

               Select Case cmd
                  Case "OnCondition"
                     If nodeOrigin.OutgoingLinks.Count = 2 Then e.Cancel = True
                  Case Else
                     If nodeOrigin.OutgoingLinks.Count = 1 Then e.Cancel = True
               End Select

            End If

         ElseIf TypeOf e.Origin Is IconNodeTrigger And TypeOf e.Destination Is IconNodeRoot Then

            ' A Hotfolder trigger may not join a root that already has more than one incoming
            ' link. With 2 incoming links the change is cancelled, with 1 it is allowed. Exit Sub
            ' skips the styling below.
            If CType(e.Origin, IconNodeTrigger).Command = "Hotfolder" And e.Destination.IncomingLinks.Count > 1 Then
               e.Cancel = True
               Exit Sub
            End If

            ' Trigger-to-root links are drawn green and dash-dot. The brush takes the pen colour
            ' so that the filled arrow head matches the line.
            e.Link.Pen = New Pen(Color.DarkGreen)
            e.Link.Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            e.Link.Brush = New SolidBrush(e.Link.Pen.Color)
            e.Link.HeadShape = MainArrowShape

         ElseIf TypeOf e.Origin Is IconNodeTrigger Or TypeOf e.Destination Is IconNodeTrigger Or TypeOf e.Origin Is IconNode And TypeOf e.Destination Is IconNodeTrigger Or
                TypeOf e.Origin Is IconNode And TypeOf e.Destination Is IconNodeRoot Then

            ' The trigger-to-root case was already taken above, so every other link with a trigger
            ' at either end is refused here. So is any link from a command node back into the
            ' root.
            e.Cancel = True

         ElseIf TypeOf e.Origin Is ShapeNode And TypeOf e.Destination Is IconNodeRoot Then

            ' Plain shape nodes cannot feed the root.
            e.Cancel = True

         Else

            ' Any remaining link, for example between two plain shapes, is drawn without an arrow
            ' head.
            e.Link.HeadShape = ArrowHeads.None

         End If

      Catch ex As Exception
         ' On an exception the message is shown, and the link change keeps whatever Cancel value
         ' was set before the failure.
         MessageBox.Show(ex.Message, "diaWorkflow_LinkModifying", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub


   ''' <summary>
   ''' Nothing is done inline here; the work is handed to tmrDiagram by enabling it.
   ''' </summary>
   Private Sub diaWorkflow_NodeDeleted(ByVal sender As Object, ByVal e As NodeEventArgs) Handles diaWorkflow.NodeDeleted
      tmrDiagram.Enabled = True
   End Sub


   ''' <summary>
   ''' The root node can never be deleted. For a node in a simple chain, with exactly one incoming
   ''' and one outgoing link, the nodes on either side are remembered. Otherwise both fields are
   ''' reset so values from an earlier deletion do not linger.
   ''' </summary>
   Private Sub diaWorkflow_NodeDeleting(ByVal sender As Object, ByVal e As NodeValidationEventArgs) Handles diaWorkflow.NodeDeleting

      Try

         If TypeOf e.Node Is IconNodeRoot Then
            e.Cancel = True
         Else
            If e.Node.IncomingLinks.Count = 1 And e.Node.OutgoingLinks.Count = 1 Then
               orgOrigin = e.Node.IncomingLinks(0).Origin
               orgDestination = e.Node.OutgoingLinks(0).Destination
            Else
               orgOrigin = Nothing
               orgDestination = Nothing
            End If
         End If

      Catch ex As Exception
         MessageBox.Show(ex.Message, "diaWorkflow_NodeDeleting", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub


   ''' <summary>
   ''' Only a right-click shows the context menu; any other button hides it. Each branch sets the
   ''' visibility of every item it relies on, because one menu is shared by all node kinds and keeps
   ''' its state from the previous click.
   ''' </summary>
   Private Sub diaWorkflow_NodeClicked(ByVal sender As Object, ByVal e As NodeEventArgs) Handles diaWorkflow.NodeClicked

      Try

         If e.MouseButton = MouseButtons.Right Then

            ' Command nodes get the full set: properties, arrange-from-here, enable and disable,
            ' comment, rename, cut and copy. The colour and alignment items are hidden.
            If TypeOf e.Node Is IconNode Then

               dvWorkflow.ContextMenuStrip.Visible = True
               cmDiagram.Enabled = True

               mnuWorkflowProperties.Visible = True
               mnuWorkflowPROPsep.Visible = True
               mnuWorkflowPASTEsep.Visible = True
               mnuWorkflowTAsep.Visible = True
               mnuWorkflowETsep.Visible = True

               mnuWorkflowArrangeFromHere.Visible = True
               mnuWorkflowEnable.Visible = True
               mnuWorkflowDisable.Visible = True

               cmDiagramValidate.Visible = False

               mnuWorkflowEditComment.Visible = True
               mnuWorkflowRename.Visible = True

               mnuWorkflowCut.Enabled = True
               mnuWorkflowCopy.Enabled = True

               If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()

               cmDiagramColor.Visible = False
               cmDiagramAlignment.Visible = False

            ElseIf TypeOf e.Node Is IconNodeRoot Then

               ' The root node shows properties, arrange and validate. Enable, disable, comment,
               ' rename, cut and copy are hidden or disabled.
               dvWorkflow.ContextMenuStrip.Visible = True
               cmDiagram.Enabled = True

               mnuWorkflowProperties.Visible = True

               mnuWorkflowPROPsep.Visible = True
               mnuWorkflowPASTEsep.Visible = True
               mnuWorkflowTAsep.Visible = True
               mnuWorkflowETsep.Visible = False

               mnuWorkflowArrangeFromHere.Visible = True

               mnuWorkflowEnable.Visible = False
               mnuWorkflowDisable.Visible = False

               cmDiagramValidate.Visible = True
               mnuWorkflowEditComment.Visible = False
               mnuWorkflowRename.Visible = False

               mnuWorkflowCut.Enabled = False
               mnuWorkflowCopy.Enabled = False

               cmDiagramColor.Visible = False
               cmDiagramAlignment.Visible = False

               If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()
               cmDiagramColor.Visible = False
               cmDiagramAlignment.Visible = False

            ElseIf TypeOf e.Node Is IconNodeTrigger Then

               ' Trigger nodes show properties and rename only. Arrange, enable and disable,
               ' validate, cut and copy are unavailable.
               dvWorkflow.ContextMenuStrip.Visible = True
               cmDiagram.Enabled = True

               mnuWorkflowProperties.Visible = True

               mnuWorkflowPROPsep.Visible = False
               mnuWorkflowPASTEsep.Visible = True
               mnuWorkflowTAsep.Visible = True
               mnuWorkflowETsep.Visible = False

               mnuWorkflowArrangeFromHere.Visible = False
               mnuWorkflowEnable.Visible = False
               mnuWorkflowDisable.Visible = False

               cmDiagramValidate.Visible = False

               mnuWorkflowEditComment.Visible = False
               mnuWorkflowRename.Visible = True

               mnuWorkflowCut.Enabled = False
               mnuWorkflowCopy.Enabled = False

               cmDiagramColor.Visible = False
               cmDiagramAlignment.Visible = False

               If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()

            Else

               ' Any other node, such as a plain shape, shows colour, alignment and validate,
               ' allows cut and copy, and hides all command-related items.
               dvWorkflow.ContextMenuStrip.Visible = True
               cmDiagram.Enabled = True

               cmDiagramColor.Visible = True
               cmDiagramAlignment.Visible = True

               mnuWorkflowProperties.Visible = False

               mnuWorkflowPROPsep.Visible = False
               mnuWorkflowPASTEsep.Visible = False
               mnuWorkflowTAsep.Visible = True
               mnuWorkflowETsep.Visible = False

               mnuWorkflowArrangeFromHere.Visible = False
               mnuWorkflowEnable.Visible = False
               mnuWorkflowDisable.Visible = False

               cmDiagramValidate.Visible = True

               mnuWorkflowEditComment.Visible = False
               mnuWorkflowRename.Visible = False

               mnuWorkflowCut.Enabled = True
               mnuWorkflowCopy.Enabled = True

               If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()

            End If

            If e.MouseButton = MouseButtons.Right Then
               ' The selection was cleared in each branch, so after this the clicked node is the
               ' only selected item. The menu handlers, such as mnuWorkflowProperties_Click, read
               ' it as Selection.Items(0).
               e.Node.Selected = True
            End If

         Else
            dvWorkflow.ContextMenuStrip.Visible = False
         End If

      Catch ex As Exception
         MessageBox.Show(ex.Message, "diaWorkflow_NodeClicked", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub


   ''' <summary>
   ''' After a cut the paste offset is set to -16. The next paste adds 16, so the first paste lands
   ''' at offset 0, in the original position.
   ''' </summary>
   Private Sub ItemsCut()

      Try

         dvWorkflow.CutToClipboard(False)

         pasteDX = -16
         pasteDY = -16
         dvWorkflow.Focus()

      Catch ex As Exception
      End Try

   End Sub


   ''' <summary>
   ''' After a copy the offset is 0, so pastes land 16, 32, 48 and so on down and to the right of
   ''' the source, each one 16 further than the last.
   ''' </summary>
   Private Sub ItemsCopy()

      Try

         dvWorkflow.CopyToClipboard(False)

         pasteDX = 0
         pasteDY = 0
         dvWorkflow.Focus()

      Catch ex As Exception
      End Try

   End Sub


   ''' <summary>
   ''' The offset is increased before pasting. If the paste throws, it is rolled back so the next
   ''' attempt uses the same position. Focus is returned to the view whether or not the paste
   ''' succeeded.
   ''' </summary>
   Private Sub ItemsPaste()

      Try

         pasteDX += 16
         pasteDY += 16

         diaWorkflow.Selection.Clear()
         dvWorkflow.PasteFromClipboard(pasteDX, pasteDY)

      Catch ex As Exception
         pasteDX -= 16
         pasteDY -= 16
      End Try

      dvWorkflow.Focus()

   End Sub


   Private Sub mnuWorkflowProperties_Click(sender As Object, e As EventArgs) Handles mnuWorkflowProperties.Click

      Try

         ' Every exception from here on ends in the Catch, which shows its message.
         If TypeOf diaWorkflow.Selection.Items(0) Is IconNode Then

            ' The branch works on the first selected item only; the type of that item picks the
            ' editor.
            Dim cmdNode As IconNode = diaWorkflow.Selection.Items(0)

            ' A non-empty return from EditCommand means the edit was accepted. The new settings
            ' are then read from gData, not from the return value.
            If EditCommand(cmdNode.Command, cmdNode.CommandData) <> "" Then

               cmdNode.CommandData = gData
               cmdNode.TextColor = ColorTranslator.ToHtml(Color.Black)
               ' The label is black, unless it starts with "!", in which case it is red. Italics
               ' and the "not configured" tooltip are cleared to show that the command is now set
               ' up.
               If cmdNode.Label.StartsWith("!") Then cmdNode.TextColor = ColorTranslator.ToHtml(Color.Red)
               cmdNode.Italic = False
               If cmdNode.ToolTip = "!! Command Not Configured !!" Then cmdNode.ToolTip = ""
               selectedNode = cmdNode

               If cmdNode.CommandData <> "" Then
                  ' The settings are split on MASTER_SEP_5, ignoring case. When ShowPasswords is
                  ' off, any entry containing the "_$PW$_" marker is shown as "{password}". Only
                  ' this display array changes; CommandData keeps the real value.
                  Dim settings() As String = Split(cmdNode.CommandData, MASTER_SEP_5, , CompareMethod.Text)
                  For i As Integer = 0 To settings.Length - 1
                     If gConfiguration.ShowPasswords = False Then
                        If settings(i).Contains("_$PW$_") Then settings(i) = "{password}"
                     End If
                  Next
                  selectedProps.Settings = settings
                  PropertyGridCommand.Refresh()
                  PropertyGridCommand.Visible = True
                  PropertyGridCommand.SelectedGridItem.Expanded = True
               End If

               gDocument.Changed()
            End If

         ElseIf TypeOf diaWorkflow.Selection.Items(0) Is IconNodeRoot Then

            ' For the root node, OK in frmProperties triggers UpdateWorkflowContent.
            Using frm As New frmProperties
               If frm.ShowDialog(Me) = DialogResult.OK Then

                  UpdateWorkflowContent()

               End If
            End Using

         ElseIf TypeOf diaWorkflow.Selection.Items(0) Is IconNodeTrigger Then

            Dim iconNode As IconNodeTrigger = diaWorkflow.Selection.Items(0)

            ' Each known trigger command has its own setup dialog. On OK the dialog's setupData
            ' replaces CommandData, the label turns green, tooltip and italics are cleared, and
            ' the document is marked changed.
            If iconNode.Command = "Hotfolder" Then

               Using frm As New frmTriggerHotfolder
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            ElseIf iconNode.Command = "EventLog" Then

               Using frm As New frmTriggerEventLog
                  frm.setupData = iconNode.CommandData
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            ElseIf iconNode.Command = "Syslog" Then

               Using frm As New frmTriggerSyslog
                  frm.setupData = iconNode.CommandData
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            ElseIf iconNode.Command = "S3 Hotfolder" Then

               Using frm As New frmTriggerS3
                  frm.setupData = iconNode.CommandData
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            ElseIf iconNode.Command = "Process" Then

               Using frm As New frmTriggerProcess
                  frm.setupData = iconNode.CommandData
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            ElseIf iconNode.Command = "OnCondition" Then

               Using frm As New frmTriggerOnCondition
                  frm.setupData = iconNode.CommandData
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            ElseIf iconNode.Command = "Workflow" Then

               Using frm As New frmTriggerWorkflow
                  frm.setupData = iconNode.CommandData
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            ElseIf iconNode.Command = "JobTicket" Then

               Using frm As New frmTriggerJobTicket
                  frm.setupData = iconNode.CommandData
                  If frm.ShowDialog(Me) = DialogResult.OK Then
                     iconNode.CommandData = frm.setupData
                     iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                     iconNode.ToolTip = ""
                     iconNode.Italic = False
                     gDocument.Changed()
                  End If
               End Using

            Else

               ' Commands without a dedicated dialog go through SetupTrigger. An empty result
               ' leaves the node untouched.
               Dim returnSetup As String = SetupTrigger(iconNode.Command, iconNode.CommandData)
               If returnSetup <> "" Then
                  iconNode.CommandData = returnSetup
                  iconNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                  iconNode.ToolTip = ""
                  iconNode.Italic = False
                  gDocument.Changed()
               End If

            End If

            ' isChanged covers the whole document. The grid can therefore be refreshed even when
            ' this dialog was cancelled, if the document already held other unsaved edits.
            If gDocument.isChanged Then
               Dim settings() As String = Split(iconNode.CommandData, MASTER_SEP_5, , CompareMethod.Text)
               For i As Integer = 0 To settings.Length - 1
                  If gConfiguration.ShowPasswords = False Then
                     If settings(i).Contains("_$PW$_") Then settings(i) = "{password}"
                  End If
               Next
               ' Trigger settings go to selectedTrigger, while command-node settings above go to
               ' selectedProps. Both are masked in the same way.
               selectedTrigger.Settings = settings
               PropertyGridCommand.Refresh()
               PropertyGridCommand.Visible = True
               PropertyGridCommand.SelectedGridItem.Expanded = True
            End If

         End If

      Catch ex As Exception
         MessageBox.Show(ex.Message, "mnuWorkflowProperties_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub


   Private Sub mnuFileExit_Click(sender As Object, e As EventArgs) Handles mnuFileExit.Click
      Me.Close()
   End Sub

   Private Sub mnuStyle1_Click(sender As Object, e As EventArgs) Handles mnuStyle1.Click
      SetMainStyle("1")
   End Sub

   Private Sub mnuStyle2_Click(sender As Object, e As EventArgs) Handles mnuStyle2.Click
      SetMainStyle("2")
   End Sub

   Private Sub mnuStyle3_Click(sender As Object, e As EventArgs) Handles mnuStyle3.Click
      SetMainStyle("3")
   End Sub

   Private Sub mnuStyle4_Click(sender As Object, e As EventArgs) Handles mnuStyle4.Click
      SetMainStyle("4")
   End Sub

   Private Sub mnuStyle5_Click(sender As Object, e As EventArgs) Handles mnuStyle5.Click
      SetMainStyle("5")
   End Sub

   ''' <summary>
   ''' These handlers are bound through their Handles clauses to mnuStyle9, 10 and 11 and pass the
   ''' matching style numbers. The method names mnuStyle6 to mnuStyle8 do not set which item they
   ''' serve.
   ''' </summary>
   Private Sub mnuStyle6_Click(sender As Object, e As EventArgs) Handles mnuStyle9.Click
      SetMainStyle("9")
   End Sub

   Private Sub mnuStyle7_Click(sender As Object, e As EventArgs) Handles mnuStyle10.Click
      SetMainStyle("10")
   End Sub

   Private Sub mnuStyle8_Click(sender As Object, e As EventArgs) Handles mnuStyle11.Click
      SetMainStyle("11")
   End Sub

   Private Sub mnuStyle12_Click(sender As Object, e As EventArgs) Handles mnuStyle12.Click
      SetMainStyle("12")
   End Sub

   Private Sub mnuFileSave_Click(sender As Object, e As EventArgs) Handles mnuFileSave.Click
      ' Uses the same flag values as the toolbar save button, so both paths save in the same way.
      Call MainSave(False, False, False, True, False)
   End Sub

   Private Sub tsMainSave_Click(sender As Object, e As EventArgs) Handles tsMainSave.Click
      Call MainSave(False, False, False, True, False)
   End Sub

   Private Sub tsMainReload_Click(sender As Object, e As EventArgs) Handles tsMainReload.Click

      Try

         ' Clears gCommandListInit before reloading.
         gCommandListInit = False

         ' The pooling setting is saved before PreReload so the code can tell whether the reload
         ' changed it.
         Dim tempPool As Boolean = gConfiguration.DaemonPooling

         Call PreReload(True)

         ' If pooling changed, the daemon pages are rebuilt and the first visible page after index
         ' 0 is selected. Otherwise the configuration is refreshed from the master with -1 and
         ' reloaded.
         If gConfiguration.DaemonPooling <> tempPool Then
            Call InitDaemonPages(gInfo.NumDaemons, False)
            For i As Integer = 1 To navDaemons.Pages.Count - 1
               If navDaemons.Pages.Item(i).Visible = True Then
                  navDaemons.SelectedIndex = i
                  Exit For
               End If
            Next
         Else
            UpdateConfigFromMaster(-1, False)
            Call Reload(False)
         End If

         ' The text is set to a blank first so that assigning "@All.log" counts as a change even
         ' when it was already selected, which makes the control react again.
         tsSelectLog.Text = " "
         tsSelectLog.Text = "@All.log"

      Catch ex As Exception
         MessageBox.Show(ex.Message, "tsMainReload_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub

   Private Sub cmWorkflowsProperties_Click(sender As Object, e As EventArgs) Handles cmWorkflowsProperties.Click
      ' Hands off to WorkflowProperties.
      Call WorkflowProperties()
   End Sub

End Class
