' Handles the main form's events for comment nodes in the workflow diagram, for the diagram's
' context menus, and for a few menu and toolbar commands. Colour and alignment clicks change the
' first selected diagram node and then pass it to UpdateCommentProps, so the property grid shows
' the new values. Edits made in that grid flow back through
' PropertyGridCommand_PropertyValueChanged onto selectedShape or selectedNode, and then
' gDocument.Changed is called. Most handlers share selectedShape, selectedNode, gSelectedWorkflow
' and myView, and many wrap their work in an empty Catch, so a failing action does nothing.
Imports System.Security.Cryptography
Imports ComponentOwl.BetterListView
Imports MindFusion.Diagramming
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' used for displaying workflow props
    ' used for displaying commands props

#Region "Comments ..."
    ''' <summary>
    ''' Every colour handler acts on Selection.Items(0); if nothing is selected, or the item is not
    ''' a ShapeNode, the exception is caught and ignored. The Tag numbers 1 to 4 go with the gray,
    ''' green, red and yellow brushes, and new comment nodes use 0 with the blue brush.
    ''' </summary>
    Private Sub cmDiagramColorGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDiagramColorGray.Click
        Try
            diaWorkflow.Selection.Items(0).Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 250, 250, 250)
            diaWorkflow.Selection.Items(0).Tag = 1
            ' Refreshes the comment property grid from the node, so the colour and alignment shown
            ' there match what was just applied.
            UpdateCommentProps(CType(diaWorkflow.Selection.Items(0), ShapeNode))
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmDiagramColorGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDiagramColorGreen.Click
        Try
            diaWorkflow.Selection.Items(0).Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 255, 220)
            diaWorkflow.Selection.Items(0).Tag = 2
            UpdateCommentProps(CType(diaWorkflow.Selection.Items(0), ShapeNode))
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmDiagramColorRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDiagramColorRed.Click
        Try
            diaWorkflow.Selection.Items(0).Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 255, 220, 220)
            diaWorkflow.Selection.Items(0).Tag = 3
            UpdateCommentProps(CType(diaWorkflow.Selection.Items(0), ShapeNode))
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmDiagramColorYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDiagramColorYellow.Click
        Try
            diaWorkflow.Selection.Items(0).Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 255, 255, 220)
            diaWorkflow.Selection.Items(0).Tag = 4
            UpdateCommentProps(CType(diaWorkflow.Selection.Items(0), ShapeNode))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replaces whatever node the user just drew with a comment ShapeNode that has the same bounds,
    ''' the custom "myShape" outline, a blue fill, placeholder text and top-left text alignment.
    ''' </summary>
    Private Sub diaWorkflow_NodeCreated(ByVal sender As Object, ByVal e As MindFusion.Diagramming.NodeEventArgs) Handles diaWorkflow.NodeCreated
        Try
            Dim theShape As ShapeNode = CType(e.Node, ShapeNode)
            Dim Shape As New ShapeNode()

            Shape.Shape = MindFusion.Diagramming.Shape.FromId("myShape")
            Shape.Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 220, 255)
            Shape.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, GraphicsUnit.Point)
            Shape.TextBrush = New MindFusion.Drawing.SolidBrush(Color.DarkGreen)
            Shape.TextFormat.Alignment = Drawing.StringAlignment.Near
            Shape.TextFormat.LineAlignment = Drawing.StringAlignment.Near
            Shape.Text = "Write comment here..."
            Shape.Tag = 0
            ' HyperLink holds an id taken from the workflow's UpperIndex counter, which is then
            ' increased. If UpperIndex is 7, this node gets "7" and the next one gets "8", so ids
            ' within a workflow do not repeat.
            Shape.HyperLink = gSelectedWorkflow.UpperIndex.ToString
            gSelectedWorkflow.UpperIndex += 1

            Shape.AllowIncomingLinks = False
            Shape.AllowOutgoingLinks = True
            Shape.Bounds = New System.Drawing.RectangleF(theShape.Bounds.X, theShape.Bounds.Y, theShape.Bounds.Width, theShape.Bounds.Height)

            Shape.Selected = True
            diaWorkflow.Nodes.Add(Shape)
            ' Sends the comment to the bottom of the z-order so other nodes draw over it.
            Shape.ZBottom(False)

            ' The drawn node is removed only after the replacement is added, so the diagram always
            ' has the comment at that spot.
            diaWorkflow.Nodes.Remove(theShape)

            selectedShape = Shape

            ' Ends any in-place edit still open, then starts text editing on the new comment so
            ' the user can type straight away.
            dvWorkflow.EndEdit(True)
            dvWorkflow.BeginEdit(Shape)

            diaWorkflow.Invalidate()
            dvWorkflow.Invalidate()
            dvWorkflow.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_NodeCreated", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes property grid edits back to the diagram: command settings into the IconNode's
    ''' CommandData string, or comment settings onto selectedShape.
    ''' </summary>
    Private Sub PropertyGridCommand_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGridCommand.PropertyValueChanged
        Try
            If TypeOf PropertyGridCommand.SelectedObject Is CommandProps Then
                ' The old CommandData is split on MASTER_SEP_5 before it is cleared, so stored
                ' values can still be read by position.
                Dim args() As String = Split(CType(selectedNode, IconNode).CommandData, MASTER_SEP_5, -1, CompareMethod.Text)
                Dim arg As Integer = 0
                CType(selectedNode, IconNode).CommandData = ""
                For arg = 0 To selectedProps.Settings.Length - 1
                    ' A setting whose value is the literal "{password}" keeps the stored field at
                    ' the same index. For example, with settings {"srv", "{password}"} and old
                    ' fields {"old", "secret"}, the new data is srv, secret, each followed by
                    ' MASTER_SEP_5. This needs the old data to have at least as many fields as
                    ' Settings.
                    If selectedProps.Settings(arg) = "{password}" Then
                        CType(selectedNode, IconNode).CommandData &= args(arg) + MASTER_SEP_5
                    Else
                        CType(selectedNode, IconNode).CommandData &= selectedProps.Settings(arg) & MASTER_SEP_5
                    End If
                Next
            ElseIf TypeOf PropertyGridCommand.SelectedObject Is CommentProps Then
                Dim tx As String = ""
                ' Each line gets a trailing vbCrLf, the last one included, so the lines {"a", "b"}
                ' become "a", CRLF, "b", CRLF.
                For Each u As String In commentProps.Text
                    tx &= u & vbCrLf
                Next
                selectedShape.Text = tx
                ' StringAlignment.Near is left and Far is right. The three cases here match the
                ' horizontal alignment buttons further down.
                Select Case commentProps.TextAlignHorizontal
                    Case CommentProps.enumHorizontal.Left
                        selectedShape.TextFormat.Alignment = Drawing.StringAlignment.Near
                    Case CommentProps.enumHorizontal.Right
                        selectedShape.TextFormat.Alignment = Drawing.StringAlignment.Far
                    Case CommentProps.enumHorizontal.Center
                        selectedShape.TextFormat.Alignment = Drawing.StringAlignment.Center
                End Select
                ' For LineAlignment, Near is the top and Far is the bottom, matching the vertical
                ' alignment buttons.
                Select Case commentProps.TextAlignVertical
                    Case CommentProps.enumVertical.Top
                        selectedShape.TextFormat.LineAlignment = Drawing.StringAlignment.Near
                    Case CommentProps.enumVertical.Bottom
                        selectedShape.TextFormat.LineAlignment = Drawing.StringAlignment.Far
                    Case CommentProps.enumVertical.Center
                        selectedShape.TextFormat.LineAlignment = Drawing.StringAlignment.Center
                End Select
                ' These RGB values are the same ones used by the colour menu and by NodeCreated,
                ' so a colour set in either place looks the same.
                Select Case commentProps.Color
                    Case CommentProps.enumColor.Blue
                        selectedShape.Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 220, 255)
                    Case CommentProps.enumColor.Gray
                        selectedShape.Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 250, 250, 250)
                    Case CommentProps.enumColor.Green
                        selectedShape.Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 255, 220)
                    Case CommentProps.enumColor.Red
                        selectedShape.Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 255, 220, 220)
                    Case CommentProps.enumColor.Yellow
                        selectedShape.Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 255, 255, 220)
                End Select

                ' Tag stores the enum value itself, whereas the colour menu handlers store fixed
                ' numbers.
                selectedShape.Tag = commentProps.Color

                diaWorkflow.Invalidate()
                dvWorkflow.Invalidate()
            End If
            ' Marks the document as changed after any grid edit, including when neither branch
            ' matched.
            gDocument.Changed()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Diagram buttons ..."
    ''' <summary>
    ''' Each alignment button changes only the node's StringFormat and then syncs the grid. If there
    ''' is no selection, or it is not a ShapeNode, the click is silently ignored.
    ''' </summary>
    Private Sub cmAlignHorLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAlignHorLeft.Click
        Try
            Dim theNode As ShapeNode = CType(diaWorkflow.Selection.Items(0), ShapeNode)
            theNode.TextFormat.Alignment = Drawing.StringAlignment.Near
            UpdateCommentProps(theNode)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmAlignHorRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAlignHorRight.Click
        Try
            Dim theNode As ShapeNode = CType(diaWorkflow.Selection.Items(0), ShapeNode)
            theNode.TextFormat.Alignment = Drawing.StringAlignment.Far
            UpdateCommentProps(theNode)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmAlignHorCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAlignHorCenter.Click
        Try
            Dim theNode As ShapeNode = CType(diaWorkflow.Selection.Items(0), ShapeNode)
            theNode.TextFormat.Alignment = Drawing.StringAlignment.Center
            UpdateCommentProps(theNode)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmAlignVerBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAlignVerBottom.Click
        Try
            Dim theNode As ShapeNode = CType(diaWorkflow.Selection.Items(0), ShapeNode)
            theNode.TextFormat.LineAlignment = Drawing.StringAlignment.Far
            UpdateCommentProps(theNode)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmAlignVerCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAlignVerCenter.Click
        Try
            Dim theNode As ShapeNode = CType(diaWorkflow.Selection.Items(0), ShapeNode)
            theNode.TextFormat.LineAlignment = Drawing.StringAlignment.Center
            UpdateCommentProps(theNode)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmAlignVerTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAlignVerTop.Click
        Try
            Dim theNode As ShapeNode = CType(diaWorkflow.Selection.Items(0), ShapeNode)
            theNode.TextFormat.LineAlignment = Drawing.StringAlignment.Near
            UpdateCommentProps(theNode)
        Catch ex As Exception

        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Opens the ini file with whatever program the shell associates with it. If isEncrypted
    ''' reports the file as encrypted, DecryptFile is called on the same path first. Nothing happens
    ''' if the file does not exist.
    ''' </summary>
    Private Sub cmInstanceOpenini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmInstanceOpenini.Click
        Try
            If FileExists(gInifile) Then
                If isEncrypted(gInifile) Then
                    DecryptFile(gInifile)
                End If
                Process.Start(gInifile)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuHelpBuyOnline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpBuyOnline.Click
        Try

            ' Process.Start with a URL opens it through the shell, normally in the default
            ' browser. Failures are swallowed.
            Process.Start(gInfo.BuyURL)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuHelpHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click
        Try
            ' The help path is StartupDir plus a backslash plus HelpFile. The same string is
            ' checked and then launched.
            If FileExists(gInfo.StartupDir & "\" & gInfo.HelpFile) Then
                Process.Start(gInfo.StartupDir & "\" & gInfo.HelpFile)
            Else
                MessageBox.Show("Help not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Disables the selected workflows. When a group is selected, it first clears the current
    ''' workflow and diagram and selects every enabled workflow in the group, along with its enabled
    ''' subworkflows.
    ''' </summary>
    Private Sub cmWorkflowsDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmWorkflowsDisable.Click
        Try
            If myView.GroupSelected Then        ' get grouped workflows
                gSelectedWorkflow = Nothing

                LoadDiagram(Nothing, True)
                prevSelItem = Nothing

                myView.BeginUpdate()
                myView.SelectedItems.Clear()
                ' BeginUpdate and EndUpdate wrap the selection loop so the list redraws only once.
                ' A parent is expanded before its children are selected.
                For Each doA As BetterListViewItem In myView.Groups(myView.SelectedGroupIndex).Items
                    If SelectWorkflow(doA.Tag.ToString).Enabled = modCommonAll.enumEnabled.eEnabled Then doA.Selected = True

                    If doA.ChildItems.Count > 0 Then
                        ' check subworkflows
                        doA.IsExpanded = True
                        For Each doB As BetterListViewItem In doA.ChildItems
                            If SelectWorkflow(doB.Tag.ToString).Enabled = modCommonAll.enumEnabled.eEnabled Then doB.Selected = True
                        Next
                    End If
                Next
                myView.EndUpdate()
            End If
            Dim gotStartNode As Boolean = False
            ' Only workflows that are currently enabled are changed, so group and subgroup entries
            ' and already-disabled items are left alone.
            For Each oA As BetterListViewItem In myView.SelectedItems
                Dim cItem As clsWorkflow = SelectWorkflow(oA.Tag.ToString)
                If cItem.Enabled = enumEnabled.eEnabled Then
                    cItem.Enabled = enumEnabled.eDisabled
                    oA.BackColor = gConfigManager.WorkflowColorDisabled
                    oA.ForeColor = gConfigManager.WorkflowColorDisabledText
                    ' With WorkflowRowSameColor, the disabled colours also go to sub-items 1 and
                    ' 2; otherwise those cells get the default colours. Either way the row must
                    ' have at least three columns.
                    If gConfigManager.WorkflowRowSameColor Then
                        CType(oA.SubItems(1), BetterListViewSubItem).BackColor = gConfigManager.WorkflowColorDisabled
                        CType(oA.SubItems(1), BetterListViewSubItem).ForeColor = gConfigManager.WorkflowColorDisabledText
                        CType(oA.SubItems(2), BetterListViewSubItem).BackColor = gConfigManager.WorkflowColorDisabled
                        CType(oA.SubItems(2), BetterListViewSubItem).ForeColor = gConfigManager.WorkflowColorDisabledText
                    Else
                        CType(oA.SubItems(1), BetterListViewSubItem).BackColor = gConfigManager.WorkflowColorDefault
                        CType(oA.SubItems(1), BetterListViewSubItem).ForeColor = gConfigManager.WorkflowColorDefaultText
                        CType(oA.SubItems(2), BetterListViewSubItem).BackColor = gConfigManager.WorkflowColorDefault
                        CType(oA.SubItems(2), BetterListViewSubItem).ForeColor = gConfigManager.WorkflowColorDefaultText
                    End If
                    ' When the hide menu item is checked, disabled workflows drop out of view
                    ' straight away.
                    oA.Visible = Not mnuWorkflowsHide.Checked

                    ' The start icon is swapped once, for the first workflow disabled. The first
                    ' diagram node is assumed to be an IconNodeRoot, and the Count check avoids
                    ' indexing an empty diagram.
                    If Not gotStartNode Then
                        ' set the correct icon
                        If diaWorkflow.Nodes.Count > 0 Then CType(diaWorkflow.Nodes(0), IconNodeRoot).Icon = frmLib.picStartDisabled.Image
                        gotStartNode = True
                    End If
                End If
            Next

            gDocument.Changed()

        Catch ex As Exception

        End Try
    End Sub

#Region "Diagram links ..."
    ''' <summary>
    ''' A link was clicked, so the node-specific menu entries (colour, alignment, edit, rename, cut
    ''' and copy) are hidden or disabled, and only Validate stays visible.
    ''' </summary>
    Private Sub diaWorkflow_LinkClicked(ByVal sender As Object, ByVal e As MindFusion.Diagramming.LinkEventArgs) Handles diaWorkflow.LinkClicked
        Try
            mnuWorkflowEnable.Visible = False
            mnuWorkflowDisable.Visible = False
            cmDiagramValidate.Visible = True
            mnuWorkflowCut.Enabled = False
            mnuWorkflowCopy.Enabled = False
            mnuWorkflowTAsep.Visible = False
            cmDiagramColor.Visible = False
            cmDiagramAlignment.Visible = False
            mnuWorkflowProperties.Visible = False
            mnuWorkflowPROPsep.Visible = False
            mnuWorkflowPASTEsep.Visible = False
            mnuWorkflowArrangeFromHere.Visible = False
            mnuWorkflowEditComment.Visible = False
            mnuWorkflowRename.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_LinkClicked", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Read cmWorkflows infos into memory..."
    Private Sub rtWorkflowInfo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtWorkflowInfo.LostFocus
        Try
            ' And binds more tightly than AndAlso, so the Nothing check guards both Enabled tests.
            ' Group and subgroup entries never get ScriptInfo written.
            If gSelectedWorkflow IsNot Nothing AndAlso Not gSelectedWorkflow.Enabled = enumEnabled.eGroup And Not gSelectedWorkflow.Enabled = enumEnabled.eSubgroup Then
                gSelectedWorkflow.ScriptInfo = rtWorkflowInfo.Text
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "rtWorkflowInfo_LostFocus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' The database manager dialog is modal and is disposed by the Using block. The toolbar button
    ''' below opens the same dialog.
    ''' </summary>
    Private Sub mnuOptionsManageDatabases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsManageDatabases.Click
        Try
            Using o As New frmManageDatabases
                o.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tsWorkflowPresetDatabases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsWorkflowPresetDatabases.Click
        Try
            Using o As New frmManageDatabases
                o.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tsWorkflowQueryDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsWorkflowQueryDatabase.Click
        Try
            ' Clears the shared garrData before the query dialog opens, so no result from an
            ' earlier query is still there when it starts.
            garrData = Nothing
            Using oQuest As New frmCommandQueryDatabase
                oQuest.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuOptionsQueryDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsQueryDatabase.Click
        Try
            ' Same sequence as the toolbar query button: reset garrData, then show the query
            ' dialog modally and dispose of it afterwards.
            garrData = Nothing
            Using frmQuestion As New frmCommandQueryDatabase
                frmQuestion.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub

End Class
