' Turns tree-view items dropped on the workflow view into diagram nodes and controls which links
' users may draw between those nodes. DragOver decides, from the trigger nodes already on the
' diagram, whether a drop is allowed, and DragDrop then builds either a trigger node or a command
' node at the snapped drop point. LinkCreating validates and styles a link while it is being
' drawn, and LinkCreated restyles it once it exists and may remove it after asking the user. Both
' link handlers overwrite the shared nodeOrigin and nodeDestination fields. Most edits end by
' calling gDocument.Changed().
Imports MindFusion.Diagramming
Imports MindFusion.Persistence
Imports gembox.Spreadsheet
Imports OfficeOpenXml
Imports MindFusion
Imports MindFusion.Drawing
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


''' <summary>
''' The caption of the dropped item's parent picks the node type: items under "Triggers" become
''' IconNodeTrigger, and every other item becomes an IconNode command. Any exception is shown in a
''' message box, and no node is kept half-configured beyond what was already added.
''' </summary>
Private Sub dvWorkflow_DragDrop(sender As Object, e As DragEventArgs) Handles dvWorkflow.DragDrop

        Try
            Dim c As TreeNode
            Dim cf As String
            Dim mPos As Point
            Dim nodPos As PointF
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                c = e.Data.GetData("System.Windows.Forms.TreeNode")
                cf = c.Parent.Text
                If cf = "Triggers" Then
                    Dim nG As New IconNodeTrigger(Me.diaWorkflow)
                    ' The drop coordinates arrive in screen space, so they are converted to client
                    ' space and then to diagram document units before placing the node.
                    mPos = dvWorkflow.PointToClient(New Point(e.X, e.Y))
                    nodPos = dvWorkflow.ClientToDoc(New Point(mPos.X, mPos.Y))
                    Me.diaWorkflow.Nodes.Add(nG)
                    ' Snaps the node to a 4-unit grid and then offsets it. For example, X 53.7
                    ' gives Int(13.425)=13, so 52-6=46, and Y 30.2 gives Int(7.55)=7, so 28-2=26.
                    nG.Move((Int(nodPos.X / 4) * 4 - 6), Int(nodPos.Y / 4) * 4 - 2)
                    nG.Label = c.Text
                    nG.Command = c.Text
                    nG.TextColor = ColorTranslator.ToHtml(Color.Blue)
                    nG.Italic = True
                    nG.Bold = True
                    nG.ToolTip = ("!! Trigger Not Configured !!")
                    ' Trigger icons are looked up in ilTriggers under the key "trigger_" plus the
                    ' item caption.
                    nG.Icon = Me.ilTriggers.Images("trigger_" & c.Text)

                    nG.HandlesStyle = HandlesStyle.MoveOnly

                    ' Triggers may only start links, so the link rules in LinkCreating never see a
                    ' trigger as a destination from this node.
                    nG.AllowIncomingLinks = False
                    nG.AllowOutgoingLinks = True
                    ' Triggers take no slot in the workflow's command numbering, so UpperIndex is
                    ' left untouched.
                    nG.CommandIndex = -1

                    ' The document is marked dirty, and then only the new node is selected and the
                    ' view is focused so later keyboard actions apply to it.
                    gDocument.Changed()
                    diaWorkflow.Selection.Clear()
                    nG.Selected = True

                    dvWorkflow.Focus()
                Else

                    Dim nG As New IconNode(Me.diaWorkflow)
                    mPos = dvWorkflow.PointToClient(New Point(e.X, e.Y))
                    nodPos = dvWorkflow.ClientToDoc(New Point(mPos.X, mPos.Y))
                    Me.diaWorkflow.Nodes.Add(nG)
                    nG.Move((Int(nodPos.X / 4) * 4 - 6), Int(nodPos.Y / 4) * 4 - 2)
                    nG.Label = c.Text

                    ' AbortWorkflowTree is shown as already configured, with black upright text
                    ' and no warning tooltip. Every other command starts in the blue italic "not
                    ' configured" style.
                    Select Case c.Text
                        Case "AbortWorkflowTree"
                            nG.ToolTip = ("")
                            nG.TextColor = ColorTranslator.ToHtml(Color.Black)
                            nG.Italic = False
                        Case Else
                            nG.ToolTip = ("!! Command Not Configured !!")
                            nG.TextColor = ColorTranslator.ToHtml(Color.Blue)
                            nG.Italic = True
                    End Select
                    nG.Command = c.Text

                    nG.Icon = Me.ilLarge.Images(c.Text)
                    nG.HandlesStyle = HandlesStyle.MoveOnly
                    ' An UpperIndex of 0 is treated as 1 so that numbering starts at 1. For
                    ' example, 0 gives this node index 1 and leaves the counter at 2.
                    If gSelectedWorkflow.UpperIndex = 0 Then gSelectedWorkflow.UpperIndex = 1

                    nG.CommandIndex = gSelectedWorkflow.UpperIndex
                    If gShowIdent = True Then

                        ' With identifiers shown, the label gets the index appended, for example
                        ' "Label:3".
                        nG.Label &= ":" & nG.CommandIndex.ToString
                    End If

                    ' The counter advances after each command node is dropped, so indexes in one
                    ' workflow are handed out in increasing order.
                    gSelectedWorkflow.UpperIndex += 1
                    gDocument.Changed()
                    diaWorkflow.Selection.Clear()
                    nG.Selected = True
                    dvWorkflow.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "dvWorkflow_DragDrop", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

''' <summary>
''' Sets the drag effect that the drop will get. Any Copy result leads to DragDrop building a node,
''' and None refuses the drop.
''' </summary>
Private Sub dvWorkflow_DragOver(sender As Object, e As DragEventArgs) Handles dvWorkflow.DragOver

        Try
            ' Without a selected workflow nothing may be dropped, which also protects DragDrop's
            ' use of gSelectedWorkflow.
            If gSelectedWorkflow Is Nothing Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If


            Dim c As TreeNode
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                c = e.Data.GetData("System.Windows.Forms.TreeNode")
                ' A Hotfolder trigger is refused when a Hotfolder, EventLog, Syslog or Process
                ' trigger is already on the diagram. Other trigger kinds do not block it.
                If c.Parent.Text = "Triggers" And c.Text = "Hotfolder" Then
                    For Each nG As DiagramNode In diaWorkflow.Nodes
                        If (TypeOf nG Is IconNodeTrigger AndAlso CType(nG, IconNodeTrigger).Command = "Hotfolder") Or (TypeOf nG Is IconNodeTrigger AndAlso CType(nG, IconNodeTrigger).Command = "EventLog") Or (TypeOf nG Is IconNodeTrigger AndAlso CType(nG, IconNodeTrigger).Command = "Syslog") Or (TypeOf nG Is IconNodeTrigger AndAlso CType(nG, IconNodeTrigger).Command = "Process") Then
                            e.Effect = DragDropEffects.None
                            Exit Sub

                        End If
                    Next nG


                End If


                ' EventLog, Syslog and Process triggers must be the only trigger, so any existing
                ' trigger node refuses them.
                If c.Parent.Text = "Triggers" And (c.Text = "EventLog" Or c.Text = "Syslog" Or c.Text = "Process") Then

                    For Each nG As DiagramNode In diaWorkflow.Nodes
                        If (TypeOf nG Is IconNodeTrigger) Then
                            e.Effect = DragDropEffects.None
                            Exit Sub

                        End If
                    Next nG
                End If


                ' The reverse of the previous rule: once an EventLog, Syslog or Process trigger
                ' exists, no further trigger of any kind can be dropped.
                If c.Parent.Text = "Triggers" Then

                    For Each nG As DiagramNode In diaWorkflow.Nodes

                        If (TypeOf nG Is IconNodeTrigger AndAlso CType(nG, IconNodeTrigger).Command = "EventLog") Or (TypeOf nG Is IconNodeTrigger AndAlso CType(nG, IconNodeTrigger).Command = "Syslog") Or (TypeOf nG Is IconNodeTrigger AndAlso CType(nG, IconNodeTrigger).Command = "Process") Then
                            e.Effect = DragDropEffects.None
                            Exit Sub

                        End If
                    Next nG


                End If


                ' Command items and triggers that passed the checks above are accepted as a copy.
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "dvWorkflow_DragOver", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

''' <summary>
''' On right-click, the context menu is tailored to whether anything is selected. Any other button
''' hides it.
''' </summary>
Private Sub diaWorkflow_Clicked(sender As Object, e As DiagramEventArgs) Handles diaWorkflow.Clicked
        Try
            If e.MouseButton = Windows.Forms.MouseButtons.Right Then
                ' With a selection, enable/disable is offered and validation is hidden. With
                ' nothing selected, cut and copy are disabled and validation is offered instead.
                ' Cut and copy are not re-enabled in this branch.
                If diaWorkflow.Selection.Items.Count > 0 Then

                    Me.mnuWorkflowEnable.Visible = True
                    Me.mnuWorkflowDisable.Visible = True
                    Me.cmDiagramValidate.Visible = False
                Else
                    Me.mnuWorkflowEnable.Visible = False
                    Me.mnuWorkflowDisable.Visible = False
                    Me.mnuWorkflowCut.Enabled = False
                    Me.mnuWorkflowCopy.Enabled = False
                    Me.cmDiagramValidate.Visible = True

                End If

                ' These items are hidden for a diagram click whatever the selection. Other
                ' handlers are expected to show them when needed.
                Me.mnuWorkflowTAsep.Visible = True
                Me.mnuWorkflowETsep.Visible = False
                Me.cmDiagramColor.Visible = False
                Me.cmDiagramAlignment.Visible = False
                Me.mnuWorkflowProperties.Visible = False
                Me.mnuWorkflowPROPsep.Visible = False
                Me.mnuWorkflowPASTEsep.Visible = False
                Me.mnuWorkflowArrangeFromHere.Visible = False
                Me.mnuWorkflowEditComment.Visible = False
                Me.mnuWorkflowRename.Visible = False

                Me.cmDiagram.Enabled = True


                Me.dvWorkflow.ContextMenuStrip.Visible = True
            Else
                Me.dvWorkflow.ContextMenuStrip.Visible = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_Clicked", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

''' <summary>
''' Runs after a link exists and finalizes its style. In these conditions And binds tighter than Or,
''' so the first branch covers command-to-command and root-to-command links.
''' </summary>
Private Sub diaWorkflow_LinkCreated(sender As Object, e As LinkEventArgs) Handles diaWorkflow.LinkCreated

        Try

            If (TypeOf e.Link.Origin Is IconNode) And (TypeOf e.Link.Destination Is IconNode) Or (TypeOf e.Link.Origin Is IconNodeRoot) And (TypeOf e.Link.Destination Is IconNode) Then

                nodeOrigin = e.Link.Origin
                nodeDestination = e.Link.Destination

                ' More than one incoming link means this link joins a node that was already a
                ' target. When the first incoming link has an arrowhead, the user confirms, and
                ' answering No removes the new link again.
                If nodeDestination.IncomingLinks.Count > 1 Then


                    If nodeDestination.IncomingLinks.Item(0).HeadShape <> ArrowHeads.None Then
                        Select Case MessageBox.Show((gConnectMessage), "Attention!", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            Case DialogResult.No

                                Me.diaWorkflow.Links.Remove(e.Link)
                                gDocument.Changed()
                                Exit Sub

                        End Select

                    End If
                End If


                e.Link.Pen = New Pen(MainArrowColor)
                ' OnCondition branches are labelled through HyperLink. When Count is 1, the new
                ' link is the only one and becomes the green "T" branch. Otherwise the new link
                ' takes the opposite of the first link, so a first "T" makes this one red "F".
                If nodeOrigin.Command = "OnCondition" Then
                    If nodeOrigin.OutgoingLinks.Count = 1 Then

                        e.Link.Pen = New MindFusion.Drawing.Pen(Color.Green)
                        e.Link.ToolTip = ("True Condition")
                        e.Link.HyperLink = "T"
                    Else
                        If nodeOrigin.OutgoingLinks.Item(0).HyperLink = "T" Then
                            e.Link.Pen = New Pen(Color.Red)
                            e.Link.ToolTip = ("False Condition")
                            e.Link.HyperLink = "F"
                        Else

                            e.Link.Pen = New MindFusion.Drawing.Pen(Color.Green)
                            e.Link.ToolTip = ("True Condition")
                            e.Link.HyperLink = "T"
                        End If

                    End If


                End If
                ' Arrowhead and fill follow the final pen colour, so a condition link's head
                ' matches its green or red line.
                e.Link.HeadPen = New MindFusion.Drawing.Pen(e.Link.Pen.Color)
                e.Link.Brush = New MindFusion.Drawing.SolidBrush(e.Link.Pen.Color)

            ElseIf TypeOf e.Link.Origin Is IconNodeTrigger And TypeOf e.Link.Destination Is IconNodeRoot Then
                ' Trigger-to-root links are drawn dark green and dash-dot, with the main
                ' arrowhead.
                e.Link.Pen = New Pen(Color.DarkGreen)
                e.Link.Pen.DashStyle = Drawing2D.DashStyle.DashDot
                e.Link.Brush = New MindFusion.Drawing.SolidBrush(e.Link.Pen.Color)
                e.Link.HeadShape = MainArrowShape
            Else
                ' Any other pairing is a gray dashed connector without an arrowhead.
                e.Link.Pen = New Pen(Color.Gray)
                e.Link.Pen.DashStyle = Drawing2D.DashStyle.Dash
                e.Link.Brush = New MindFusion.Drawing.SolidBrush(e.Link.Pen.Color)
                e.Link.HeadShape = ArrowHeads.None
            End If

            gDocument.Changed()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_LinkCreated", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


''' <summary>
''' Runs while a link is being drawn. Setting e.Cancel rejects it before it is added, which enforces
''' the link-count limits that LinkCreated relies on.
''' </summary>
Private Sub diaWorkflow_LinkCreating(sender As Object, e As MindFusion.Diagramming.LinkValidationEventArgs) Handles diaWorkflow.LinkCreating


        Try

            If (TypeOf e.Origin Is IconNode) And (TypeOf e.Destination Is IconNode) Or (TypeOf e.Origin Is IconNodeRoot) And (TypeOf e.Destination Is IconNode) Then

                nodeOrigin = e.Origin
                nodeDestination = e.Destination

                e.Link.HeadShape = MainArrowShape

                e.Link.Pen = New Pen(MainArrowColor)
                If nodeOrigin.Command = "OnCondition" Then
                    ' An OnCondition node allows at most two outgoing links, one for true and one
                    ' for false. The third is refused.
                    If nodeOrigin.OutgoingLinks.Count = 2 Then

                        e.Cancel = True
                        Exit Sub
                    ElseIf nodeOrigin.OutgoingLinks.Count = 0 Then

                        e.Link.Pen = New MindFusion.Drawing.Pen(Color.Green)
                        e.Link.ToolTip = ("True Condition")
                        e.Link.HyperLink = "T"
                    Else
                        ' A second branch gets the opposite label of the first, which mirrors the
                        ' rule in LinkCreated.
                        If nodeOrigin.OutgoingLinks.Item(0).HyperLink = "T" Then
                            e.Link.Pen = New MindFusion.Drawing.Pen(Color.Red)
                            e.Link.ToolTip = ("False Condition")
                            e.Link.HyperLink = "F"
                        Else

                            e.Link.Pen = New MindFusion.Drawing.Pen(Color.Green)
                            e.Link.ToolTip = ("True Condition")
                            e.Link.HyperLink = "T"
                        End If
                    End If

                Else

                    ' Ordinary command nodes allow only one outgoing link. The styling below still
                    ' runs, but the cancelled link is not created.
                    If nodeOrigin.OutgoingLinks.Count = 1 Then

                        e.Cancel = True
                    End If


                End If
                ' The head pen uses MainArrowColor here, and LinkCreated later recolours it to
                ' match the pen.
                e.Link.HeadPen = New MindFusion.Drawing.Pen(MainArrowColor)
                e.Link.Brush = New MindFusion.Drawing.SolidBrush(e.Link.Pen.Color)


            ElseIf TypeOf e.Origin Is IconNodeTrigger And TypeOf e.Destination Is IconNodeRoot Then
                    ' A Hotfolder trigger can only connect to a root that has no incoming links
                    ' yet.
                    If CType(e.Origin, IconNodeTrigger).Command = "Hotfolder" And e.Destination.IncomingLinks.Count > 0 Then
                        e.Cancel = True

                        Exit Sub
                    Else

                        ' Conversely, any Hotfolder trigger already feeding this root blocks every
                        ' other trigger from joining it.
                        For Each link In e.Destination.IncomingLinks

                            If CType(link.Origin, IconNodeTrigger).Command = "Hotfolder" Then
                                e.Cancel = True

                                Exit Sub
                            End If

                        Next

                    End If



                    e.Link.Pen = New Pen(Color.DarkGreen)
                    e.Link.Pen.DashStyle = Drawing2D.DashStyle.DashDot
                    e.Link.Brush = New MindFusion.Drawing.SolidBrush(e.Link.Pen.Color)
                    e.Link.HeadShape = MainArrowShape



            ElseIf TypeOf e.Origin Is IconNodeTrigger Or TypeOf e.Destination Is IconNodeTrigger Then
                ' Any other link that touches a trigger is refused, so triggers connect only to
                ' roots.
                e.Cancel = True

            ElseIf TypeOf e.Origin Is IconNode And TypeOf e.Destination Is IconNodeTrigger Or TypeOf e.Origin Is IconNode And TypeOf e.Destination Is IconNodeRoot Then
                ' A command node cannot feed a trigger or a root.
                e.Cancel = True
            ElseIf TypeOf e.Origin Is ShapeNode And TypeOf e.Destination Is IconNodeRoot Then

                ' Shape nodes cannot link into a root either.
                e.Cancel = True

            Else
                ' All remaining pairings are allowed as plain gray dashed connectors without an
                ' arrowhead.
                e.Link.Pen = New Pen(Color.Gray)
                e.Link.Pen.DashStyle = Drawing2D.DashStyle.Dash
                e.Link.Brush = New MindFusion.Drawing.SolidBrush(e.Link.Pen.Color)
                e.Link.HeadShape = ArrowHeads.None
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_LinkCreating", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

''' <summary>
''' After a link is reshaped, its crossing marks with other links are recomputed and the document is
''' flagged as changed.
''' </summary>
Private Sub diaWorkflow_LinkModified(sender As Object, e As LinkEventArgs) Handles diaWorkflow.LinkModified
        Try

            e.Link.UpdateIntersections()
            gDocument.Changed()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_LinkModified", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
End Class
