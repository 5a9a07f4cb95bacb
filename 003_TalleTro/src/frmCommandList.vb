' Edits one script as a flowchart: commands dragged from a category tree become nodes on a diagram
' that always begins with a fixed Start node, alongside comment boxes and links. LoadSetupData
' parses SetupData into the working lSelectedWorkflow, and LoadDiagram rebuilds the canvas from
' it; SaveDiagram walks the canvas back, rewrites SetupData and re-parses it.
' lSelectedWorkflow.UpperIndex is the shared counter that gives each dropped, pasted or drawn node
' its id. Link handlers cap ordinary commands at one outgoing link and OnCondition at two, tagged
' T and F. Deleting a node with one link in and one out reconnects its neighbours through a timer.
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Drawing
Imports System.Text.RegularExpressions

Public Class frmCommandList

    ''' <summary>
    ''' Both ends of the link being validated or created, held as late-bound Object so the link
    ''' handlers can read Command and OutgoingLinks without casting; only those handlers set them.
    ''' </summary>
    Dim nodeDestination As Object
    Dim nodeOrigin As Object
    ''' <summary>
    ''' Predecessor and successor of a node being deleted. diaWorkflow_NodeDeleting records them
    ''' only when that node had exactly one incoming and one outgoing link; tmrDiagram_Tick links
    ''' them and resets both to Nothing.
    ''' </summary>
    Dim orgOrigin As Object
    Dim orgDestination As Object
    ''' <summary>
    ''' Set to the command node whose data was just changed through the properties menu or a
    ''' double-click.
    ''' </summary>
    Friend selectedNode As Object
    ''' <summary>
    ''' Set to the comment box most recently created by drawing on the canvas.
    ''' </summary>
    Friend selectedShape As ShapeNode
    ''' <summary>
    ''' Working copy of the script that the editor reads and writes. Its Commands and Comments
    ''' arrays are used from index 1, with slot 0 left unused, and UpperIndex is the next free node
    ''' id.
    ''' </summary>
    Dim lSelectedWorkflow As New clsWorkflow
    ''' <summary>
    ''' Offset applied to the next paste. Copy sets it to 0 and cut to -16, and each paste adds 16
    ''' first. The first paste after a copy therefore lands 16 units right and down of the copied
    ''' positions, and the first paste after a cut lands exactly on them.
    ''' </summary>
    Dim pasteDX As Integer
    Dim pasteDY As Integer
    ''' <summary>
    ''' Serialized script, made of five sections joined by MASTER_SEP_L: node positions,
    ''' command-to-command links, comment links, command records and comment records. It is read on
    ''' load when non-empty and rewritten by SaveDiagram, which both OK and the arrange commands
    ''' call.
    ''' </summary>
    Friend SetupData As String = ""

    ''' <summary>
    ''' One past the position of the last Find hit among the command leaves; 0 means search from the start.
    ''' </summary>
    Dim myPosPlugin As Integer = 0

    Private Sub frmCommandList_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        gNoScript = False
    End Sub

    ''' <summary>
    ''' Order matters here. The command tree and diagram settings are prepared first, then SetupData
    ''' is parsed into lSelectedWorkflow, and only then is the canvas built from that workflow.
    ''' </summary>
    Private Sub frmCommandList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Raised for as long as the editor is open and cleared again in
            ' frmCommandList_FormClosed.
            gNoScript = True

            ' make a copy of the lSelectedworkflow
            lSelectedWorkflow = New clsWorkflow
            ' Ids start at 1. LoadSetupData only ever raises UpperIndex to the largest command id
            ' it reads and never lowers it.
            lSelectedWorkflow.UpperIndex = 1

            'set the window title
            Me.Text = "Edit Script - " & gSelectedWorkflow.Name

            tvCommandList.Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)

            'setup the command list
            InitCommandlist()

            ' Node tooltips appear as info balloons titled Description, and undo is enabled for
            ' canvas edits.
            dvWorkflow.ToolTipControl.IsBalloon = True
            dvWorkflow.ToolTipControl.ToolTipIcon = ToolTipIcon.Info
            dvWorkflow.ToolTipControl.ToolTipTitle = "Description"
            diaWorkflow.UndoManager.UndoEnabled = True

            ' These are the defaults for shapes the user draws on the canvas;
            ' diaWorkflow_NodeCreated replaces each such shape with a styled comment box of the
            ' same bounds.
            diaWorkflow.ShapeBrush = diaWorkflow.ScriptHelper.CreateSolidBrush(200, 220, 220, 240)
            diaWorkflow.DefaultShape = Shape.FromId("myShape")

            ' With no SetupData only the Start node is shown. Otherwise UpperIndex moves one past
            ' the highest command id found, so a new node cannot reuse an existing id: loaded ids
            ' 3 and 7 leave UpperIndex at 7, which then becomes 8.
            If SetupData <> "" Then
                LoadSetupData()
                'STEP 4
                lSelectedWorkflow.UpperIndex += 1
            End If
            LoadDiagram(lSelectedWorkflow)
            Me.WindowState = FormWindowState.Maximized

        Catch ex As Exception
            ' Any error while loading is shown, and the form still opens with whatever was built.
            MessageBox.Show(ex.Message, "Error Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Splits SetupData into lSelectedWorkflow. The first three sections are stored as raw strings
    ''' for LoadDiagram, and the last two are decoded into the Commands and Comments arrays. Any
    ''' exception, such as a missing section, too few fields in a record or a non-numeric id, ends
    ''' the parse silently and keeps whatever was filled in so far.
    ''' </summary>
    Private Sub LoadSetupData()
        Try
            'STEP 3
            lSelectedWorkflow.CommandsCounter = 0
            ' Section 0 holds node positions, section 1 command links and section 2 comment links,
            ' all kept undecoded here.
            lSelectedWorkflow.WorkflowDiagram = Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(0)
            lSelectedWorkflow.WorkflowConnections = Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(1)
            lSelectedWorkflow.CommentConnections = Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(2)

            ' Every record ends with its separator, so splitting n records yields n+1 pieces, the
            ' last one empty. Sizing the array by the piece count leaves slots 1..n free for the
            ' records. Example: two command records give three pieces, so Commands is dimensioned
            ' 0 To 3 and filled at slots 1 and 2.
            ReDim lSelectedWorkflow.Commands(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text).Count)
            ReDim lSelectedWorkflow.Comments(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(4), MASTER_SEP_I, -1, CompareMethod.Text).Count)
            ' Comments use slots 1..n; fields are text, colour, width, height, top, left, horizontal, vertical.
            For I = 0 To Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(4), MASTER_SEP_I, -1, CompareMethod.Text).Count - 2
                Dim cFields() As String = Split(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(4), MASTER_SEP_I, -1, CompareMethod.Text)(I), MASTER_SEP_K, -1, CompareMethod.Text)
                ' Each record splits on MASTER_SEP_K into eight fields. An empty piece is skipped,
                ' and a record with fewer than eight fields throws, which stops the parse.
                If cFields(0) <> "" Or cFields.Length > 1 Then
                    lSelectedWorkflow.Comments(I + 1).CommentText = cFields(0)
                    lSelectedWorkflow.Comments(I + 1).lColor = cFields(1)
                    lSelectedWorkflow.Comments(I + 1).lWidth = cFields(2)
                    lSelectedWorkflow.Comments(I + 1).lHeight = cFields(3)
                    lSelectedWorkflow.Comments(I + 1).lTop = cFields(4)
                    lSelectedWorkflow.Comments(I + 1).lLeft = cFields(5)
                    lSelectedWorkflow.Comments(I + 1).lHorizontal = cFields(6)
                    lSelectedWorkflow.Comments(I + 1).lVertical = cFields(7)
                End If
            Next
            ' Command records hold five MASTER_SEP_G fields in the order SaveDiagram writes them:
            ' command, data, label, tooltip and id.
            For I = 0 To Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text).Count - 2
                If Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(I) <> "" Then
                    lSelectedWorkflow.Commands(I + 1).Command = Split(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(I), MASTER_SEP_G, -1, CompareMethod.Text)(0)
                    ' Reverses the MASTER_SEP_5 to MASTER_SEP_J substitution that SaveDiagram
                    ' applies to the data field.
                    lSelectedWorkflow.Commands(I + 1).Data = Replace(Split(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(I), MASTER_SEP_G, -1, CompareMethod.Text)(1), MASTER_SEP_J, MASTER_SEP_5)
                    lSelectedWorkflow.Commands(I + 1).Label = Split(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(I), MASTER_SEP_G, -1, CompareMethod.Text)(2)
                    lSelectedWorkflow.Commands(I + 1).Tooltip = Split(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(I), MASTER_SEP_G, -1, CompareMethod.Text)(3)
                    ' The id must parse as a Short, and UpperIndex tracks the largest id seen so
                    ' far.
                    lSelectedWorkflow.Commands(I + 1).iTag = Short.Parse(Split(Split(Split(SetupData, MASTER_SEP_L, -1, CompareMethod.Text)(3), MASTER_SEP_H, -1, CompareMethod.Text)(I), MASTER_SEP_G, -1, CompareMethod.Text)(4))
                    If lSelectedWorkflow.Commands(I + 1).iTag > lSelectedWorkflow.UpperIndex Then
                        lSelectedWorkflow.UpperIndex = lSelectedWorkflow.Commands(I + 1).iTag
                    End If
                    lSelectedWorkflow.CommandsCounter += 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the command tree in three levels: an unlabelled root, one node per entry of
    ''' gCategories, and under each category a leaf for every plugin whose comma-separated Category
    ''' list names that category. A plugin listed under two categories gets two leaves, kept apart
    ''' by keys of the form Command_Category.
    ''' </summary>
    Private Sub InitCommandlist()
        Try
            ' insert the lists, based on directory structure
            With tvCommandList
                Dim nCatRoot As TreeNode
                Dim nCatRootChild As TreeNode
                Dim nCat As TreeNode

                ' Keeps a Find hit highlighted even when the tree does not have focus.
                .HideSelection = False
                .Nodes.Clear()
                .ImageList = frmMain.ilSmall
                ' Image index 0 comes from frmMain.ilSmall. Category images are looked up by the
                ' key cat_ plus the category name.
                nCatRoot = .Nodes.Add("r", "", 0)
                For Each xCategory As clsCategory In gCategories

                    nCatRootChild = nCatRoot.Nodes.Add("CAT_" & xCategory.CategoryName, xCategory.CategoryName, "cat_" & xCategory.CategoryName, "cat_" & xCategory.CategoryName)
                    For Each oPlugin As clsPlugin In gPlugins
                        Dim lCategories = oPlugin.Category.Split(New Char() {","c})
                        For Each lCategory In lCategories
                            ' Empty entries, such as one left by a trailing comma, never match.
                            If lCategory <> "" AndAlso lCategory = xCategory.CategoryName Then
                                nCat = nCatRootChild.Nodes.Add(oPlugin.Command & "_" & lCategory, oPlugin.Command, oPlugin.Command, oPlugin.Command)
                                ' DoFindPlugin searches this tag for the lowercased query wrapped
                                ' in colons. The command part is lowercased to match, while the
                                ' metadata is stored as given. A query therefore matches the whole
                                ' command name, or the whole metadata or a colon-delimited part of
                                ' it, but not a fragment: a query for wait does not hit a command
                                ' named waitfor.
                                nCat.Tag = ":" & oPlugin.Command.ToLower & ":" & oPlugin.MetaData & ":"
                                ' Leaves for unregistered plugins turn red, but only when the
                                ' service executable named by gInfo.ServiceName is in the startup
                                ' folder.
                                If Not oPlugin.Registered And FileExists(Application.StartupPath & "\" & gInfo.ServiceName & ".exe") Then nCat.ForeColor = Color.Red
                            End If
                        Next
                    Next
                Next

                ' Only the root is expanded, so the categories are visible and their commands stay
                ' collapsed.
                .Nodes(0).Expand()

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "InitCommandlist", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the canvas back into lSelectedWorkflow and SetupData. Nodes(0) is taken as the Start
    ''' node, so this relies on LoadDiagram adding that node first. Command nodes and comment boxes
    ''' are renumbered from 1 in canvas order, and links are encoded by ids. The finished string is
    ''' re-parsed by LoadSetupData so lSelectedWorkflow matches SetupData exactly.
    ''' </summary>
    Private Sub SaveDiagram()
        Try
            'STEP 1
            Dim Link As DiagramLink
            Dim Origin As Object = New Object
            Dim Destination As Object = New Object
            Dim currNode As IconNode
            Dim mWorkFlowDiagram As String = ""
            Dim mCurrentNode As String = ""
            Dim mCommentConnections As String = ""
            Dim mCurrentDestination As String = ""
            Dim index As Integer
            Dim indexComment As Integer

            With diaWorkflow
                If .Nodes.Count > 0 Then
                    lSelectedWorkflow.CommandsCounter = 0
                    ' Both arrays shrink to slot 0 and grow by one as each node is found.
                    ReDim lSelectedWorkflow.Commands(0)
                    ReDim lSelectedWorkflow.Comments(0)
                    index = 1
                    indexComment = 1
                    lSelectedWorkflow.rootX = .Nodes(0).Bounds.X
                    lSelectedWorkflow.rootY = .Nodes(0).Bounds.Y
                    ' The loop starts at 1 to skip the Start node. Nodes that are neither IconNode
                    ' nor ShapeNode add nothing.
                    For I = 1 To .Nodes.Count - 1
                        If TypeOf (.Nodes(I)) Is IconNode Then
                            lSelectedWorkflow.CommandsCounter += 1
                            ReDim Preserve lSelectedWorkflow.Commands(lSelectedWorkflow.CommandsCounter)

                            currNode = .Nodes(I)
                            ' Position record of the form id#x#y, with coordinates truncated to
                            ' whole units and each record ended by a colon: a node with id 7 at
                            ' (123.6, 40.2) gives 7#123#40:.
                            mCurrentNode = currNode.CommandIndex.ToString & "#" & Int(currNode.Bounds.X).ToString & "#" & Int(currNode.Bounds.Y).ToString
                            mWorkFlowDiagram &= mCurrentNode & ":"

                            ' Line breaks in labels become the [CRLF] marker, which LoadDiagram
                            ' turns back into line breaks.
                            lSelectedWorkflow.Commands(index).Label = Replace(currNode.Label, vbCrLf, "[CRLF]")
                            lSelectedWorkflow.Commands(index).Command = currNode.Command
                            lSelectedWorkflow.Commands(index).Tooltip = currNode.ToolTip
                            lSelectedWorkflow.Commands(index).iTag = currNode.CommandIndex
                            lSelectedWorkflow.Commands(index).Data = currNode.CommandData
                            index += 1

                        ElseIf TypeOf (.Nodes(I)) Is ShapeNode Then
                            ' Comment boxes are numbered separately from commands, starting at
                            ' slot 1.
                            ReDim Preserve lSelectedWorkflow.Comments(indexComment)
                            With CType(.Nodes(I), ShapeNode)
                                ' Comment line breaks are stored as MASTER_SEP_6 and restored by
                                ' LoadDiagram.
                                lSelectedWorkflow.Comments(indexComment).CommentText = Replace(.Text, vbCrLf, MASTER_SEP_6)
                                lSelectedWorkflow.Comments(indexComment).lLeft = .Bounds.X
                                lSelectedWorkflow.Comments(indexComment).lTop = .Bounds.Y
                                lSelectedWorkflow.Comments(indexComment).lHeight = .Bounds.Size.Height
                                lSelectedWorkflow.Comments(indexComment).lWidth = .Bounds.Size.Width
                                ' Tag holds the colour number: 0 for a new box, and 1 to 4 for the
                                ' colours LoadDiagram knows.
                                lSelectedWorkflow.Comments(indexComment).lColor = .Tag
                                ' HyperLink holds the comment's id. A value that does not parse as
                                ' an Integer throws and aborts the save.
                                lSelectedWorkflow.Comments(indexComment).lIndex = Integer.Parse(.HyperLink)
                                ' Alignments are coded Near 0, Far 1 and Center 2, the same
                                ' mapping LoadDiagram decodes.
                                Select Case .TextFormat.Alignment
                                    Case StringAlignment.Near
                                        lSelectedWorkflow.Comments(indexComment).lHorizontal = 0
                                    Case StringAlignment.Far
                                        lSelectedWorkflow.Comments(indexComment).lHorizontal = 1
                                    Case StringAlignment.Center
                                        lSelectedWorkflow.Comments(indexComment).lHorizontal = 2
                                End Select
                                Select Case .TextFormat.LineAlignment
                                    Case StringAlignment.Near
                                        lSelectedWorkflow.Comments(indexComment).lVertical = 0
                                    Case StringAlignment.Far
                                        lSelectedWorkflow.Comments(indexComment).lVertical = 1
                                    Case StringAlignment.Center
                                        lSelectedWorkflow.Comments(indexComment).lVertical = 2
                                End Select
                            End With
                            indexComment += 1
                        End If
                    Next

                    ' Links are sorted by their ends. Command to command, or Start to command, go
                    ' to the flow section as origin#destination plus the T or F branch tag; for
                    ' example, 4#9T: is the true branch from 4 to 9. Links that touch a trigger
                    ' node are dropped. Every other link goes to the comment section, where a
                    ' comment-box end is written as its HyperLink id.
                    For I = 0 To .Links.Count - 1
                        Link = .Links(I)
                        Origin = Link.Origin
                        Destination = Link.Destination
                        If (TypeOf (Origin) Is IconNode And TypeOf (Destination) Is IconNode) Or (TypeOf (Origin) Is IconNodeRoot And TypeOf (Destination) Is IconNode) Then
                            ' The destination id and the branch tag are written with no separator
                            ' between them; LoadDiagram tells them apart by checking for a
                            ' trailing T or F.
                            mCurrentDestination = mCurrentDestination & Origin.CommandIndex.ToString & "#" & Destination.CommandIndex.ToString & Link.HyperLink & ":"
                        ElseIf TypeOf (Origin) Is IconNodeTrigger Or TypeOf (Destination) Is IconNodeTrigger Then
                            'do nothing
                        Else
                            If TypeOf (Origin) Is IconNode Then
                                mCommentConnections = mCommentConnections & Origin.CommandIndex.ToString & "#"
                            Else
                                mCommentConnections &= Origin.Hyperlink & "#"
                            End If
                            If TypeOf (Destination) Is IconNode Then
                                mCommentConnections = mCommentConnections & Destination.CommandIndex.ToString & Link.HyperLink & ":"
                            Else
                                mCommentConnections &= Destination.Hyperlink & ":"
                            End If

                        End If
                    Next
                End If
            End With
            ' The position and link sections come first, each closed by MASTER_SEP_L, in the order
            ' LoadSetupData reads them.
            SetupData = mWorkFlowDiagram & MASTER_SEP_L & mCurrentDestination & MASTER_SEP_L & mCommentConnections & MASTER_SEP_L

            For I = 1 To index - 1
                ' One command record: command, data, label, tooltip and id joined by MASTER_SEP_G
                ' and closed by MASTER_SEP_H, which leaves the trailing empty piece that
                ' LoadSetupData skips. Any MASTER_SEP_5 inside the data is swapped for
                ' MASTER_SEP_J here and swapped back on load.
                SetupData &= lSelectedWorkflow.Commands(I).Command & MASTER_SEP_G & Replace(lSelectedWorkflow.Commands(I).Data, MASTER_SEP_5, MASTER_SEP_J) & MASTER_SEP_G & lSelectedWorkflow.Commands(I).Label & MASTER_SEP_G & lSelectedWorkflow.Commands(I).Tooltip & MASTER_SEP_G & lSelectedWorkflow.Commands(I).iTag.ToString & MASTER_SEP_H
            Next
            ' Closes the command section. The comment section that follows is the last one and has
            ' no closing MASTER_SEP_L.
            SetupData &= MASTER_SEP_L
            For I = 1 To indexComment - 1
                ' Fields are matched by position only, so the order here must stay in step with
                ' the indices LoadSetupData reads. Each record is closed by MASTER_SEP_I.
                SetupData &= lSelectedWorkflow.Comments(I).CommentText & MASTER_SEP_K & lSelectedWorkflow.Comments(I).lColor.ToString & MASTER_SEP_K & lSelectedWorkflow.Comments(I).lWidth.ToString & MASTER_SEP_K & lSelectedWorkflow.Comments(I).lHeight.ToString & MASTER_SEP_K & lSelectedWorkflow.Comments(I).lTop.ToString & MASTER_SEP_K & lSelectedWorkflow.Comments(I).lLeft.ToString & MASTER_SEP_K & lSelectedWorkflow.Comments(I).lHorizontal.ToString & MASTER_SEP_K & lSelectedWorkflow.Comments(I).lVertical.ToString & MASTER_SEP_I
            Next
            ' Re-parsing resets CommandsCounter, refills both arrays from the string just built,
            ' and raises UpperIndex if any saved id exceeds it. This lets the arrange commands
            ' pass lSelectedWorkflow straight to LoadDiagram.
            LoadSetupData()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save Diagram", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the canvas from a workflow in a fixed order: Start node, command nodes, comment
    ''' boxes, flow links, then comment links. Links are resolved by searching nodes already on the
    ''' canvas, so nodes must be added first. Any error shows a message and leaves the canvas as far
    ''' as it got.
    ''' </summary>
    Private Sub LoadDiagram(lWorkflow As clsWorkflow)
        Try
            Dim Link As DiagramLink
            Dim Origin As Object
            Dim Destination As Object
            Dim currNode As IconNode
            With diaWorkflow
                ' clear the designer
                .ClearAll()
                ' Ids already placed, kept as *id*id*. Wrapping each id in asterisks stops 1 from
                ' matching inside 12. Example: after ids 7 and 12 the string reads *7*12*, so a
                ' second 7 is skipped.
                Dim loadedCommands As String = "*"
                Dim lSplit() As String
                Dim lElements() As String
                Dim czCurr As CommentType
                Origin = New Object
                Destination = New Object

                'insert the root element
                Dim rootNode As IconNodeRoot

                rootNode = New IconNodeRoot(diaWorkflow)
                .Nodes.Add(rootNode)
                rootNode.Move(5, 5)
                rootNode.Icon = frmLib.picStartWorkflow.Image
                rootNode.AllowIncomingLinks = True
                rootNode.AllowOutgoingLinks = True
                rootNode.HandlesStyle = HandlesStyle.Custom
                rootNode.Label = "Start"
                rootNode.Command = "root"
                rootNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                rootNode.ToolTip = "Startpoint of Script"
                rootNode.Bold = True
                rootNode.HyperLink = "root"
                rootNode.Locked = False

                ' Each position record ends with a colon, so the last split piece is empty and the
                ' loop stops before it.
                If lWorkflow.WorkflowDiagram <> "" Then
                    ' make an array of elements
                    lSplit = lWorkflow.WorkflowDiagram.ToString.Split(New Char() {":"c})

                    ' loop through the array
                    For I = 0 To lSplit.Length - 2
                        lElements = lSplit(I).Split(New Char() {"#"c})
                        If Not loadedCommands.Contains("*" & lElements(0) & "*") Then
                            'insert the items for the diagram
                            For A = 1 To lWorkflow.CommandsCounter
                                If lWorkflow.Commands(A).iTag = Integer.Parse(lElements(0)) Then
                                    currNode = New IconNode(diaWorkflow)
                                    currNode.HandlesStyle = HandlesStyle.Custom

                                    ' Val reads the truncated coordinates that SaveDiagram wrote.
                                    currNode.Move(Val(lElements(1)), Val(lElements(2)))
                                    loadedCommands = loadedCommands & lElements(0) & "*"
                                    currNode.Label = Replace(lWorkflow.Commands(A).Label, "[CRLF]", vbCrLf)
                                    ' A leading ! on the stored command name is dropped, so the
                                    ' icon lookup and EditCommand see the plain name. An empty
                                    ' command name throws here and aborts the load.
                                    If lWorkflow.Commands(A).Command.Substring(0, 1) = "!" Then
                                        currNode.Command = lWorkflow.Commands(A).Command.Substring(1, (lWorkflow.Commands(A).Command.Length - 1))
                                    Else
                                        currNode.Command = lWorkflow.Commands(A).Command
                                    End If
                                    ' Icons are keyed by command name; a name with no icon falls
                                    ' back to the image at index 2 of frmMain.ilLarge.
                                    If frmMain.ilLarge.Images.ContainsKey(currNode.Command) Then
                                        currNode.Icon = frmMain.ilLarge.Images(currNode.Command)
                                    Else
                                        currNode.Icon = frmMain.ilLarge.Images(2)
                                    End If

                                    ' The node keeps its saved id, so the links saved against it
                                    ' can be resolved below.
                                    currNode.CommandIndex = Integer.Parse(lElements(0))

                                    currNode.ToolTip = lWorkflow.Commands(A).Tooltip
                                    currNode.CommandData = lWorkflow.Commands(A).Data
                                    currNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                                    ' Commands that IsSetup rejects are drawn italic blue, the
                                    ' same look a freshly dropped, unconfigured command gets.
                                    If Not IsSetup(currNode) Then
                                        currNode.Italic = True
                                        currNode.TextColor = ColorTranslator.ToHtml(Color.Blue)
                                    End If
                                    ' A label starting with ! marks a disabled command, drawn
                                    ' struck out and red; this wins over the blue set above. An
                                    ' empty label throws here.
                                    If currNode.Label.Substring(0, 1) = "!" Then
                                        currNode.Strikeout = True
                                        currNode.TextColor = ColorTranslator.ToHtml(Color.Red)
                                    End If
                                    .Nodes.Add(currNode)

                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

                ' Every array slot is visited, including slot 0, which the parsers never fill.
                If lWorkflow.Comments IsNot Nothing Then
                    For Each czCurr In lWorkflow.Comments
                        ' A comment whose width or height is exactly 0 is not drawn; one at the left or top
                        ' edge is.
                        If czCurr.lWidth <> 0 And czCurr.lHeight <> 0 Then
                            Dim sCommentNode As ShapeNode
                            Dim aBrush As Brush

                            ' Styling here mirrors diaWorkflow_NodeCreated, so loaded and newly
                            ' drawn comment boxes look alike. Only outgoing links are allowed, so
                            ' a comment can point at a command but nothing can point at a comment.
                            sCommentNode = New ShapeNode()
                            sCommentNode.Shape = Shape.FromId("myShape")
                            sCommentNode.Font = New Font("Segoe UI", 9, FontStyle.Bold, GraphicsUnit.Point)
                            sCommentNode.TextBrush = New SolidBrush(Color.DarkGreen)
                            sCommentNode.TextFormat.Alignment = StringAlignment.Near
                            sCommentNode.TextFormat.LineAlignment = StringAlignment.Near
                            sCommentNode.Text = Replace(czCurr.CommentText, MASTER_SEP_6, vbCrLf)
                            sCommentNode.Tag = czCurr.lColor
                            sCommentNode.AllowIncomingLinks = False
                            sCommentNode.AllowOutgoingLinks = True
                            sCommentNode.ShadowOffsetX = 0
                            sCommentNode.ShadowOffsetY = 0
                            ' The comment's id, which is matched as text when the comment links
                            ' are rebuilt below.
                            sCommentNode.HyperLink = czCurr.lIndex.ToString

                            sCommentNode.Bounds = New RectangleF(czCurr.lLeft, czCurr.lTop, czCurr.lWidth, czCurr.lHeight)

                            ' Colour 0, or any number not listed, keeps the light blue default.
                            ' boxAlpha is the alpha value of every comment-box brush.
                            aBrush = .ScriptHelper.CreateSolidBrush(boxAlpha, 220, 220, 255)
                            Select Case czCurr.lColor
                                Case 1 'grijs
                                    aBrush = .ScriptHelper.CreateSolidBrush(boxAlpha, 250, 250, 250)
                                Case 2 'groen
                                    aBrush = .ScriptHelper.CreateSolidBrush(boxAlpha, 220, 255, 220)
                                Case 3 'rood
                                    aBrush = .ScriptHelper.CreateSolidBrush(boxAlpha, 255, 220, 220)
                                Case 4 'geel
                                    aBrush = .ScriptHelper.CreateSolidBrush(boxAlpha, 255, 255, 220)
                            End Select

                            ' Stored alignment codes 0, 1 and 2 map back to Near, Far and Center;
                            ' any other value keeps the Near set above.
                            Select Case czCurr.lVertical
                                Case 0
                                    sCommentNode.TextFormat.LineAlignment = StringAlignment.Near
                                Case 1
                                    sCommentNode.TextFormat.LineAlignment = StringAlignment.Far
                                Case 2
                                    sCommentNode.TextFormat.LineAlignment = StringAlignment.Center
                            End Select

                            Select Case czCurr.lHorizontal
                                Case 0
                                    sCommentNode.TextFormat.Alignment = StringAlignment.Near
                                Case 1
                                    sCommentNode.TextFormat.Alignment = StringAlignment.Far
                                Case 2
                                    sCommentNode.TextFormat.Alignment = StringAlignment.Center
                            End Select

                            sCommentNode.Brush = aBrush
                            .Nodes.Add(sCommentNode)
                            ' The box just added is sent to the back, so commands and links draw
                            ' over it.
                            .Nodes(Me.diaWorkflow.Nodes.Count - 1).ZBottom(False)
                        End If
                    Next
                End If

                ' Flow-link records read origin#destination with an optional trailing T or F, each
                ' ended by a colon.
                If lWorkflow.WorkflowConnections <> "" Then

                    ' make an array of elements
                    lSplit = lWorkflow.WorkflowConnections.ToString.Split(New Char() {":"c})

                    ' loop through the array
                    For I = 0 To lSplit.Length - 2
                        lElements = lSplit(I).Split(New Char() {"#"c})

                        ' The origin is the first node whose CommandIndex equals the stored id.
                        ' Command nodes were added before comment boxes, so a matching id is
                        ' reached before the loop gets to them.
                        For A = 0 To .Nodes.Count - 1
                            If CObj(.Nodes(A)).CommandIndex = Integer.Parse(lElements(0)) Then
                                Origin = .Nodes(A)
                                Exit For
                            End If
                        Next

                        ' parse a number from hyperlink (T/F/empty)
                        Dim ILink As Integer = 0
                        Dim iElement As Integer
                        ' The branch tag is split off the destination: 9T gives destination 9 and
                        ' a green T link, 9F a red F link, and plain 9 an untagged link.
                        If Microsoft.VisualBasic.Right(lElements(1), 1) = "T" Or Microsoft.VisualBasic.Right(lElements(1), 1) = "F" Then
                            iElement = Integer.Parse(lElements(1).Substring(0, (lElements(1).Length - 1)))
                            If Microsoft.VisualBasic.Right(lElements(1), 1) = "T" Then
                                ILink = 1
                            Else
                                ILink = 2
                            End If
                        Else
                            iElement = Integer.Parse(lElements(1))
                        End If

                        For A = 0 To .Nodes.Count - 1
                            If CObj(.Nodes(A)).CommandIndex = iElement Then
                                Destination = .Nodes(A)
                                Exit For
                            End If
                        Next

                        ' create a link
                        Link =
                            .Factory.CreateDiagramLink(Origin, Destination)

                        ' setup the link arrow color
                        Link.Pen = New Pen(MainArrowColor)
                        ' Every link starts untagged in MainArrowColor and is then overridden for
                        ' a T or F branch.
                        Link.HyperLink = ""
                        Link.ToolTip = ""
                        If ILink = 1 Then
                            Link.Pen = New Pen(Color.DarkGreen)
                            Link.HyperLink = "T"
                            Link.ToolTip = "True"
                        ElseIf ILink = 2 Then
                            Link.Pen = New Pen(Color.Red)
                            Link.HyperLink = "F"
                            Link.ToolTip = "False"
                        End If
                        ' The arrowhead outline and fill follow the chosen pen colour.
                        Link.HeadPen = New Pen(Link.Pen.Color)
                        Link.HeadShape = MainArrowShape
                        Link.Brush = New SolidBrush(Link.Pen.Color)
                    Next
                End If

                ' Comment-link records use the same layout, but either end may be a command id or
                ' a comment-box id.
                If lWorkflow.CommentConnections <> "" Then

                    ' make an array of elements
                    lSplit = lWorkflow.CommentConnections.ToString.Split(New Char() {":"c})

                    ' loop through the array
                    For I = 0 To lSplit.Length - 2
                        lElements = lSplit(I).Split(New Char() {"#"c})

                        ' Command nodes match by CommandIndex and comment boxes by HyperLink text,
                        ' while the Start node is passed over. A comment match does not end the
                        ' search, so a later matching node replaces it.
                        For A = 0 To .Nodes.Count - 1
                            If TypeOf .Nodes(A) Is IconNode Then
                                If CObj(.Nodes(A)).CommandIndex = Integer.Parse(lElements(0)) Then
                                    Origin = .Nodes(A)
                                    Exit For
                                End If
                            ElseIf TypeOf .Nodes(A) Is IconNodeRoot Then
                            Else
                                If CType(.Nodes(A), ShapeNode).Hyperlink = lElements(0) Then
                                    Origin = .Nodes(A)
                                End If
                            End If
                        Next

                        ' parse a number from hyperlink (T/F/empty)
                        Dim ILink As Integer = 0
                        Dim iElement As Integer
                        ' Branch tags are stripped the same way as for flow links, so the
                        ' destination is looked up by number alone.
                        If Microsoft.VisualBasic.Right(lElements(1), 1) = "T" Or Microsoft.VisualBasic.Right(lElements(1), 1) = "F" Then
                            iElement = Integer.Parse(lElements(1).Substring(0, (lElements(1).Length - 1)))
                            If Microsoft.VisualBasic.Right(lElements(1), 1) = "T" Then
                                ILink = 1
                            Else
                                ILink = 2
                            End If
                        Else
                            iElement = Integer.Parse(lElements(1))
                        End If

                        ' The destination lookup mirrors the origin lookup but stops at the first
                        ' match of either kind, comparing the comment id as text.
                        For A = 0 To .Nodes.Count - 1
                            If TypeOf .Nodes(A) Is IconNode Then
                                If CObj(.Nodes(A)).CommandIndex = iElement Then
                                    Destination = .Nodes(A)
                                    Exit For
                                End If
                            ElseIf TypeOf .Nodes(A) Is IconNodeRoot Then
                            Else
                                If CType(.Nodes(A), ShapeNode).Hyperlink = iElement.ToString Then
                                    Destination = .Nodes(A)
                                    Exit For
                                End If
                            End If
                        Next

                        ' create a link
                        Link =
                            .Factory.CreateDiagramLink(Origin, Destination)

                        ' setup the link arrow color
                        Link.Pen = New Pen(Color.Gray)
                        ' Comment links are grey, dashed and headless, the same look
                        ' diaWorkflow_LinkCreated gives them when drawn by hand.
                        Link.Pen.DashStyle = Drawing2D.DashStyle.Dash
                        Link.HeadPen = New Pen(Link.Pen.Color)
                        Link.HeadShape = ArrowHeads.None
                        Link.Brush = New SolidBrush(Link.Pen.Color)
                    Next
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadDiagram", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#Region "Copy Paste Cut diaWorkflow"

    ''' <summary>
    ''' A paste after a cut stays at the original spot: Int(-16 / 4) * 4 is -16, and the next paste
    ''' adds 16, giving an offset of 0.
    ''' </summary>
    Private Sub ItemsCut()
        dvWorkflow.CutToClipboard(False)
        pasteDX = Int(-16 / 4) * 4
        pasteDY = Int(-16 / 4) * 4
        dvWorkflow.Focus()
    End Sub

    ''' <summary>
    ''' After a copy, the first paste is offset by 16 in each direction.
    ''' </summary>
    Private Sub ItemsCopy()
        dvWorkflow.CopyToClipboard(False)
        pasteDX = 0
        pasteDY = 0
        dvWorkflow.Focus()
    End Sub

    ''' <summary>
    ''' Each paste shifts 16 further than the last, so repeated pastes after a copy land at +16, +32
    ''' and +48. If the paste throws, the step is taken back so the next paste is not pushed
    ''' further.
    ''' </summary>
    Private Sub ItemsPaste()
        Try
            pasteDX += 16
            pasteDY += 16
            diaWorkflow.Selection.Clear()
            dvWorkflow.PasteFromClipboard(pasteDX, pasteDY)
        Catch
            pasteDX -= 16
            pasteDY -= 16
        End Try
        dvWorkflow.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Closes the dialog without calling SaveDiagram. SetupData stays as it is, including any
    ''' rewrite an arrange command already made through SaveDiagram.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' SaveDiagram must run before DialogResult is set, because setting it closes the modal form
    ''' and the caller then reads SetupData. A save error is shown, but the dialog still returns OK.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'save the diagramdata
        SaveDiagram()

        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Only leaves, the command nodes, can be dragged. The TreeNode itself is the drag payload that
    ''' dvWorkflow_DragDrop reads back.
    ''' </summary>
    Private Sub tvCommandList_ItemDrag(sender As Object, e As System.Windows.Forms.ItemDragEventArgs) Handles tvCommandList.ItemDrag
        If e.Item.Nodes.Count = 0 Then
            DoDragDrop(e.Item, DragDropEffects.Copy)
        End If
    End Sub

#Region "diaWorkflow eventhandlers"

    ''' <summary>
    ''' Drops a command from the tree as a new node at the mouse point. The screen point is mapped
    ''' to client and then document coordinates, snapped down to a multiple of 4 and nudged by -6
    ''' and -2: a drop at (50.7, 33.1) places the node at (42, 30).
    ''' </summary>
    Private Sub dvWorkflow_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles dvWorkflow.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = True Then

            Dim tn As TreeNode

            tn = e.Data.GetData("System.Windows.Forms.TreeNode")

            Dim newNode As IconNode = New IconNode(diaWorkflow)

            Dim clientPt As Point = dvWorkflow.PointToClient(
                New Point(e.X, e.Y))

            Dim worldPt As PointF = dvWorkflow.ClientToDoc(
                New Point(clientPt.X, clientPt.Y))

            diaWorkflow.Nodes.Add(newNode)
            newNode.Move(Int(worldPt.X / 4) * 4 - 6, Int(worldPt.Y / 4) * 4 - 2)

            ' AbortWorkflowTree needs no settings, so it starts configured in black. Every other
            ' command starts italic blue with the not-configured tooltip, which the properties
            ' dialog clears.
            Select Case tn.Text
                Case "AbortWorkflowTree"
                    newNode.Label = tn.Text
                    newNode.ToolTip = ""
                    newNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                    newNode.Italic = False
                Case Else
                    newNode.Label = tn.Text
                    newNode.ToolTip = "!! Command Not Configured !!"
                    newNode.TextColor = ColorTranslator.ToHtml(Color.Blue)
                    newNode.Italic = True
            End Select
            ' The tree text is the plugin's command name, used both as the node's command and as
            ' its icon key in frmMain.ilLarge.
            newNode.Command = tn.Text
            newNode.Icon = frmMain.ilLarge.Images(tn.Text)
            newNode.HandlesStyle = HandlesStyle.Custom
            ' The node takes the next free id, and UpperIndex moves on so ids are not reused. A
            ' zero counter is bumped to 1 first so ids start at 1.
            If lSelectedWorkflow.UpperIndex = 0 Then lSelectedWorkflow.UpperIndex = 1
            newNode.CommandIndex = lSelectedWorkflow.UpperIndex
            ' With gShowIdent the id is shown after a colon, for example Wait:12;
            ' diaWorkflow_NodePasted rewrites this suffix when the node is pasted.
            If gShowIdent Then
                newNode.Label &= ":" & newNode.CommandIndex.ToString
            End If
            lSelectedWorkflow.UpperIndex += 1
            gDocument.Changed()

            ' The new node becomes the only selection, ready for the keyboard shortcuts and the
            ' context menu.
            diaWorkflow.Selection.Clear()
            newNode.Selected = True
            dvWorkflow.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Only tree nodes are accepted, and only as a copy, matching the effect tvCommandList_ItemDrag
    ''' offers.
    ''' </summary>
    Private Sub dvWorkflow_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles dvWorkflow.DragOver
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+A selects every node except the Start node, which is recognised by its root HyperLink.
    ''' Ctrl+C and Ctrl+X act only on a non-empty selection, while Ctrl+V always tries. F2 opens the
    ''' rename dialog when exactly one command or trigger node is selected.
    ''' </summary>
    Private Sub dvWorkflow_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dvWorkflow.KeyDown
        'Let the application handle CTRL+C and CTRL+V as "Copy" and "Paste" pseudo commands
        If e.Control And e.KeyCode = Keys.A Then
            For Each x In diaWorkflow.Nodes
                If x.HyperLink <> "root" Then
                    x.Selected = True
                End If
            Next
        ElseIf e.Control And e.KeyCode = Keys.C Then
            If diaWorkflow.Selection.Items.Count > 0 Then
                ItemsCopy()
            End If
        ElseIf e.Control And e.KeyCode = Keys.V Then
            ItemsPaste()
        ElseIf e.Control And e.KeyCode = Keys.X Then
            If diaWorkflow.Selection.Items.Count > 0 Then
                ItemsCut()
            End If
        ElseIf e.KeyCode = Keys.F2 Then
            If Not diaWorkflow.Selection Is Nothing Then
                If diaWorkflow.Selection.Items.Count = 1 Then
                    If TypeOf (diaWorkflow.Selection.Items(0)) Is IconNode Or TypeOf (diaWorkflow.Selection.Items(0)) Is IconNodeTrigger Then
                        Using frmR As New frmRenameCommand
                            frmR.lNode = diaWorkflow.Selection.Items(0)
                            frmR.ShowDialog()
                        End Using
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after a link is drawn. For a flow link into a node that already has another incoming
    ''' link, the user is asked to confirm with gConnectMessage, and answering No removes the new
    ''' link. Only the first incoming link is checked, so when that one is a headless comment link
    ''' no question is asked.
    ''' </summary>
    Private Sub diaWorkflow_LinkCreated(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.LinkEventArgs) Handles diaWorkflow.LinkCreated
        If (TypeOf (e.Link.Origin) Is IconNode And TypeOf (e.Link.Destination) Is IconNode) Or (TypeOf (e.Link.Origin) Is IconNodeRoot And TypeOf (e.Link.Destination) Is IconNode) Then
            nodeOrigin = e.Link.Origin
            nodeDestination = e.Link.Destination
            If nodeDestination.IncomingLinks.Count > 1 Then
                If nodeDestination.IncomingLinks.Item(0).HeadShape IsNot ArrowHeads.None Then
                    If MessageBox.Show(gConnectMessage, "Attention!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        diaWorkflow.Links.Remove(e.Link)
                        gDocument.Changed()
                        Exit Sub
                    End If
                End If
            End If
            e.Link.Pen = New Pen(MainArrowColor)

            ' The branch tag is worked out again now that the new link counts among the origin's
            ' outgoing links. If it is the only one, it gets T; otherwise it becomes F when the
            ' first outgoing link is T, and T in any other case.
            If nodeOrigin.Command = "OnCondition" Then
                If nodeOrigin.OutgoingLinks.Count = 1 Then
                    e.Link.Pen = New Pen(Color.Green)
                    e.Link.ToolTip = "True Condition"
                    e.Link.HyperLink = "T"
                ElseIf nodeOrigin.OutgoingLinks.Item(0).HyperLink = "T" Then
                    e.Link.Pen = New Pen(Color.Red)
                    e.Link.ToolTip = "False Condition"
                    e.Link.HyperLink = "F"
                Else
                    e.Link.Pen = New Pen(Color.Green)
                    e.Link.ToolTip = "True Condition"
                    e.Link.HyperLink = "T"
                End If
            End If
            e.Link.HeadPen = New Pen(e.Link.Pen.Color)
            e.Link.Brush = New SolidBrush(e.Link.Pen.Color)
        Else
            ' Any other pairing, such as a link from a comment box, is drawn grey, dashed and
            ' headless.
            e.Link.Pen = New Pen(Color.Gray)
            e.Link.Pen.DashStyle = Drawing2D.DashStyle.Dash
            e.Link.Brush = New SolidBrush(e.Link.Pen.Color)
            e.Link.HeadShape = ArrowHeads.None
        End If
        gDocument.Changed()
    End Sub

    ''' <summary>
    ''' Validates a link while it is being drawn, and the checks treat the new link as not yet
    ''' counted. OnCondition allows two outgoing links, the first tagged T and the second the
    ''' opposite of the first. Every other command, and the Start node, allows one. Links into the
    ''' Start node are refused from commands and from comment boxes.
    ''' </summary>
    Private Sub diaWorkflow_LinkCreating(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.LinkValidationEventArgs) Handles diaWorkflow.LinkCreating
        If (TypeOf (e.Origin) Is IconNode And TypeOf (e.Destination) Is IconNode) Or (TypeOf (e.Origin) Is IconNodeRoot And TypeOf (e.Destination) Is IconNode) Then
            nodeOrigin = e.Origin
            nodeDestination = e.Destination
            e.Link.HeadShape = MainArrowShape
            e.Link.Pen = New Pen(MainArrowColor)

            If nodeOrigin.Command = "OnCondition" Then
                If nodeOrigin.OutgoingLinks.Count = 2 Then
                    e.Cancel = True
                    Exit Sub
                ElseIf nodeOrigin.OutgoingLinks.Count = 0 Then
                    e.Link.Pen = New Pen(Color.Green)
                    e.Link.ToolTip = "True Condition"
                    e.Link.HyperLink = "T"
                ElseIf nodeOrigin.OutgoingLinks.Item(0).HyperLink = "T" Then
                    e.Link.Pen = New Pen(Color.Red)
                    e.Link.ToolTip = "False Condition"
                    e.Link.HyperLink = "F"
                Else
                    e.Link.Pen = New Pen(Color.Green)
                    e.Link.ToolTip = "True Condition"
                    e.Link.HyperLink = "T"
                End If
            Else
                If nodeOrigin.OutgoingLinks.Count = 1 Then
                    e.Cancel = True
                End If
            End If
            e.Link.HeadPen = New Pen(e.Link.Pen.Color)
            e.Link.Brush = New SolidBrush(e.Link.Pen.Color)
        Else
            If TypeOf (e.Origin) Is IconNode And TypeOf (e.Destination) Is IconNodeRoot Then
                e.Cancel = True
                Exit Sub
            ElseIf TypeOf (e.Origin) Is ShapeNode And TypeOf (e.Destination) Is IconNodeRoot Then
                e.Cancel = True
                Exit Sub
            End If
            e.Link.Pen = New Pen(Color.Gray)
            e.Link.Pen.DashStyle = Drawing2D.DashStyle.Dash
            e.Link.Brush = New SolidBrush(e.Link.Pen.Color)
            e.Link.HeadShape = ArrowHeads.None
        End If
    End Sub

    ''' <summary>
    ''' After an end is moved, link crossings are recomputed and the document is marked changed.
    ''' </summary>
    Private Sub diaWorkflow_LinkModified(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.LinkEventArgs) Handles diaWorkflow.LinkModified
        e.Link.UpdateIntersections()
        gDocument.Changed()
    End Sub

    ''' <summary>
    ''' Applies the creation limits when the origin end of an existing flow link is moved onto
    ''' another node, and refuses any link into the Start node. Destination moves are not limited,
    ''' and the T or F tag is not recomputed.
    ''' </summary>
    Private Sub diaWorkflow_LinkModifying(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.LinkValidationEventArgs) Handles diaWorkflow.LinkModifying
        If (TypeOf (e.Origin) Is IconNode And TypeOf (e.Destination) Is IconNode) Or (TypeOf (e.Origin) Is IconNodeRoot And TypeOf (e.Destination) Is IconNode) Then
            nodeOrigin = e.Origin
            e.Link.HeadShape = MainArrowShape
            If e.ChangingOrigin Then
                'Changing origin!
                If nodeOrigin.Command = "OnCondition" Then
                    If nodeOrigin.OutgoingLinks.Count = 2 Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Else
                    If nodeOrigin.OutgoingLinks.Count = 1 Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        Else
            If TypeOf (e.Origin) Is IconNode And TypeOf (e.Destination) Is IconNodeRoot Then
                e.Cancel = True
                Exit Sub
            ElseIf TypeOf (e.Origin) Is ShapeNode And TypeOf (e.Destination) Is IconNodeRoot Then
                e.Cancel = True
                Exit Sub
            Else
                e.Link.HeadShape = ArrowHeads.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' A shape drawn with the mouse is swapped for a comment box with the same bounds. The box is
    ''' styled like loaded comments, gets colour 0 and the next id from UpperIndex, is sent to the
    ''' back, and is opened for text editing at once. Any edit already open is closed first by
    ''' EndEdit(True).
    ''' </summary>
    Private Sub diaWorkflow_NodeCreated(ByVal sender As Object, ByVal e As MindFusion.Diagramming.NodeEventArgs) Handles diaWorkflow.NodeCreated
        Dim currNode As ShapeNode = e.Node
        Dim newShape As ShapeNode = New ShapeNode

        With newShape
            .Shape = Shape.FromId("myShape")
            .Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 220, 255)
            .Font = New Font("Segoe UI", 9, FontStyle.Bold, GraphicsUnit.Point)
            .TextBrush = New SolidBrush(Color.DarkGreen)
            .TextFormat.Alignment = StringAlignment.Near
            .TextFormat.LineAlignment = StringAlignment.Near
            .Text = "Write comment here..."
            .Tag = 0 'color
            .HyperLink = lSelectedWorkflow.UpperIndex.ToString
            lSelectedWorkflow.UpperIndex += 1
            .AllowIncomingLinks = False
            .AllowOutgoingLinks = True
            .Bounds = New RectangleF(currNode.Bounds.X, currNode.Bounds.Y, currNode.Bounds.Width, currNode.Bounds.Height)
            .Selected = True
            diaWorkflow.Nodes.Add(newShape)
            newShape.ZBottom(False)
            diaWorkflow.Nodes.Remove(currNode)
        End With
        selectedShape = newShape
        dvWorkflow.EndEdit(True)
        dvWorkflow.BeginEdit(newShape)
        diaWorkflow.Invalidate()
        dvWorkflow.Invalidate()
        dvWorkflow.Focus()
    End Sub

    ''' <summary>
    ''' Runs once per deletion, because it disables itself first. When diaWorkflow_NodeDeleting
    ''' recorded a predecessor and a successor, they are joined by a new link styled like a loaded
    ''' flow link. The pair is then cleared so a later tick does nothing. Errors are ignored.
    ''' </summary>
    Private Sub tmrDiagram_Tick(sender As Object, e As System.EventArgs) Handles tmrDiagram.Tick
        Try
            tmrDiagram.Enabled = False
            If orgOrigin IsNot Nothing And orgDestination IsNot Nothing Then
                Dim Link As DiagramLink
                Link = diaWorkflow.Factory.CreateDiagramLink(orgOrigin, orgDestination)

                ' setup the link arrow color
                Dim bChangedOrigin As Boolean = False

                ' An OnCondition origin takes the branch opposite to its first remaining outgoing
                ' link. The new link already counts among them: alone it gives T, an existing T
                ' gives F, and an existing F gives T.
                If TypeOf (orgOrigin) Is IconNode Then
                    bChangedOrigin = orgOrigin.Command = "OnCondition"
                End If
                If bChangedOrigin Then
                    If orgOrigin.OutgoingLinks.Count = 1 Then
                        Link.Pen = New Pen(Color.Green)
                        Link.HyperLink = "T"
                        Link.ToolTip = "True"
                    Else
                        Select Case orgOrigin.OutgoingLinks.Item(0).HyperLink
                            Case "T"
                                Link.Pen = New Pen(Color.Red)
                                Link.HyperLink = "F"
                                Link.ToolTip = "False"
                            Case "F"
                                Link.Pen = New Pen(Color.Green)
                                Link.HyperLink = "T"
                                Link.ToolTip = "True"
                        End Select
                    End If
                Else
                    ' Any other origin gets a plain arrow in MainArrowColor.
                    Link.Pen = New Pen(MainArrowColor)
                    Link.HyperLink = ""
                    Link.ToolTip = ""
                End If
                Link.HeadPen = New Pen(Link.Pen.Color)
                Link.HeadShape = MainArrowShape
                Link.Brush = New SolidBrush(Link.Pen.Color)
                orgOrigin = Nothing
                orgDestination = Nothing
                gDocument.Changed()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The Start node cannot be deleted. Any other node causes a reconnection only with exactly one
    ''' incoming and one outgoing link. A command with both a flow link and a comment link coming in
    ''' has two incoming links and is simply removed.
    ''' </summary>
    Private Sub diaWorkflow_NodeDeleting(ByVal sender As System.Object, e As MindFusion.Diagramming.NodeValidationEventArgs) Handles diaWorkflow.NodeDeleting
        If TypeOf (e.Node) Is IconNodeRoot Then
            e.Cancel = True
            Exit Sub
        End If
        If e.Node.IncomingLinks.Count = 1 And e.Node.OutgoingLinks.Count = 1 Then
            orgOrigin = e.Node.IncomingLinks(0).Origin
            orgDestination = e.Node.OutgoingLinks(0).Destination
        Else
            orgOrigin = Nothing
            orgDestination = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Starts the timer whose tick performs the reconnection recorded by diaWorkflow_NodeDeleting.
    ''' </summary>
    Private Sub diaWorkflow_NodeDeleted(ByVal sender As Object, ByVal e As MindFusion.Diagramming.NodeEventArgs) Handles diaWorkflow.NodeDeleted
        tmrDiagram.Enabled = True
    End Sub

    ''' <summary>
    ''' Double-clicking opens the command editor for a command node, starts text editing on a
    ''' comment box, and keeps the context menu hidden on the Start node. A non-empty result from
    ''' EditCommand means the edit was accepted. The new data is then taken from gData, and the node
    ''' loses its unconfigured look but stays red if disabled.
    ''' </summary>
    Private Sub diaWorkflow_NodeDoubleClicked(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.NodeEventArgs) Handles diaWorkflow.NodeDoubleClicked
        If TypeOf (e.Node) Is IconNodeRoot Then
            dvWorkflow.ContextMenuStrip.Visible = False
        ElseIf TypeOf (e.Node) Is IconNode Then
            Dim newNode As IconNode = e.Node
            If EditCommand(newNode.Command, newNode.CommandData) <> "" Then
                newNode.CommandData = gData
                newNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                If newNode.Label.StartsWith("!") Then
                    newNode.TextColor = ColorTranslator.ToHtml(Color.Red)
                End If
                newNode.Italic = False
                If newNode.ToolTip = "!! Command Not Configured !!" Then newNode.ToolTip = ""
                selectedNode = newNode
                gDocument.Changed()

            End If
        ElseIf TypeOf (e.Node) Is ShapeNode Then
            Dim newCommentNode As ShapeNode = e.Node
            dvWorkflow.EndEdit(True)
            dvWorkflow.BeginEdit(newCommentNode)
            diaWorkflow.Invalidate()
            dvWorkflow.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Pasted command nodes and comment boxes get fresh ids from UpperIndex, so they do not reuse
    ''' the originals' ids. Anything else that is pasted, such as a Start or trigger node, is
    ''' removed again.
    ''' </summary>
    Private Sub diaWorkflow_NodePasted(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.NodeEventArgs) Handles diaWorkflow.NodePasted
        If TypeOf (e.Node) Is IconNode Then
            Dim cn As IconNode = e.Node
            cn.CommandIndex = lSelectedWorkflow.UpperIndex
            lSelectedWorkflow.UpperIndex += 1

            If gShowIdent Then
                If cn.Label.Contains(":") Then
                    ' The greedy pattern keeps everything before the last colon: Wait:12 pasted as
                    ' id 15 becomes Wait:15.
                    cn.Label = Regex.Replace(cn.Label, "(.+):.*$", "$1") & ":" & cn.CommandIndex.ToString
                Else
                    cn.Label &= ":" & cn.CommandIndex.ToString
                End If
            End If

        ElseIf TypeOf (e.Node) Is ShapeNode Then
            CType(e.Node, ShapeNode).HyperLink = lSelectedWorkflow.UpperIndex
            lSelectedWorkflow.UpperIndex += 1
            e.Node.ZBottom(False)
        Else
            diaWorkflow.Nodes.Remove(e.Node)
        End If

    End Sub

    ''' <summary>
    ''' A right-click on empty canvas shows the context menu with the node-specific items hidden.
    ''' Enable and Disable appear only while something is selected, and with nothing selected Cut
    ''' and Copy are disabled. Other mouse buttons hide the menu.
    ''' </summary>
    Private Sub diaWorkflow_Clicked(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.DiagramEventArgs) Handles diaWorkflow.Clicked
        If e.MouseButton = MouseButtons.Right Then
            If diaWorkflow.Selection.Items.Count > 0 Then
                ToolStripSeparator6.Visible = True
                mnuWorkflowEnable.Visible = True
                mnuWorkflowDisable.Visible = True
            Else
                ToolStripSeparator6.Visible = False
                mnuWorkflowEnable.Visible = False
                mnuWorkflowDisable.Visible = False
                mnuWorkflowCut.Enabled = False
                mnuWorkflowCopy.Enabled = False
            End If
            cmDiagramColor.Visible = False
            cmDiagramAlignment.Visible = False
            mnuWorkflowProperties.Visible = False
            mnuWorkflowSP1.Visible = False
            mnuWorkflowSP2.Visible = False
            mnuWorkflowArrangeFromHere.Visible = False
            mnuWorkflowEditComment.Visible = False
            mnuWorkflowRename.Visible = False
            cmDiagram.Enabled = True
            dvWorkflow.ContextMenuStrip.Visible = True
        Else
            dvWorkflow.ContextMenuStrip.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Clicking a link hides the node-specific items and disables Cut and Copy, leaving the rest of
    ''' the menu as it was.
    ''' </summary>
    Private Sub diaWorkflow_LinkClicked(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.LinkEventArgs) Handles diaWorkflow.LinkClicked
        mnuWorkflowEnable.Visible = False
        mnuWorkflowDisable.Visible = False
        mnuWorkflowCut.Enabled = False
        mnuWorkflowCopy.Enabled = False
        cmDiagramColor.Visible = False
        cmDiagramAlignment.Visible = False
        mnuWorkflowProperties.Visible = False
        mnuWorkflowSP1.Visible = False
        mnuWorkflowSP2.Visible = False
        mnuWorkflowArrangeFromHere.Visible = False
        mnuWorkflowEditComment.Visible = False
        mnuWorkflowRename.Visible = False
    End Sub
    ''' <summary>
    ''' On a right-click the context menu is tailored to the node type: commands get the full menu,
    ''' the Start node gets none, triggers get Properties and Rename, and other nodes, such as
    ''' comment boxes, get colour, alignment, cut and copy. The clicked node then becomes the only
    ''' selection, which the menu handlers rely on when they read Selection.Items(0).
    ''' </summary>
    Private Sub diaWorkflow_NodeClicked(ByVal sender As System.Object, ByVal e As MindFusion.Diagramming.NodeEventArgs) Handles diaWorkflow.NodeClicked
        If e.MouseButton = MouseButtons.Right Then
            If TypeOf (e.Node) Is IconNode Then
                dvWorkflow.ContextMenuStrip.Visible = True
                cmDiagram.Enabled = True
                mnuWorkflowProperties.Visible = True
                mnuWorkflowSP1.Visible = True
                mnuWorkflowSP2.Visible = True
                mnuWorkflowArrangeFromHere.Visible = True
                mnuWorkflowEnable.Visible = True
                mnuWorkflowDisable.Visible = True
                mnuWorkflowEditComment.Visible = True
                mnuWorkflowRename.Visible = True
                mnuWorkflowCut.Enabled = True
                mnuWorkflowCopy.Enabled = True
                If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()
                cmDiagramColor.Visible = False
                cmDiagramAlignment.Visible = False
            ElseIf TypeOf (e.Node) Is IconNodeRoot Then
                dvWorkflow.ContextMenuStrip.Visible = False
                If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()
            ElseIf TypeOf (e.Node) Is IconNodeTrigger Then
                dvWorkflow.ContextMenuStrip.Visible = True
                cmDiagram.Enabled = True
                mnuWorkflowProperties.Visible = True
                mnuWorkflowSP1.Visible = False
                mnuWorkflowSP2.Visible = True
                mnuWorkflowArrangeFromHere.Visible = False
                mnuWorkflowEnable.Visible = False
                mnuWorkflowDisable.Visible = False
                mnuWorkflowEditComment.Visible = False
                mnuWorkflowRename.Visible = True
                mnuWorkflowCut.Enabled = False
                mnuWorkflowCopy.Enabled = False
                cmDiagramColor.Visible = False
                cmDiagramAlignment.Visible = False
                If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()
            Else
                dvWorkflow.ContextMenuStrip.Visible = True
                cmDiagram.Enabled = True
                cmDiagramColor.Visible = True
                cmDiagramAlignment.Visible = True
                mnuWorkflowProperties.Visible = False
                mnuWorkflowSP1.Visible = False
                mnuWorkflowSP2.Visible = False
                mnuWorkflowArrangeFromHere.Visible = False
                mnuWorkflowEnable.Visible = False
                mnuWorkflowDisable.Visible = False
                mnuWorkflowEditComment.Visible = False
                mnuWorkflowRename.Visible = False
                mnuWorkflowCut.Enabled = True
                mnuWorkflowCopy.Enabled = True
                If e.MouseButton = MouseButtons.Right Then diaWorkflow.Selection.Clear()
            End If
            If e.MouseButton = MouseButtons.Right Then
                e.Node.Selected = True
            End If
        Else
            dvWorkflow.ContextMenuStrip.Visible = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Lays out the tree from the selected node top to bottom while keeping that node in place. It
    ''' then saves and reloads the diagram, so lSelectedWorkflow and SetupData hold the new
    ''' positions.
    ''' </summary>
    Private Sub mnuWorkflowArrangeTD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowArrangeTB.Click
        ' The root is the first selected item, normally the node just right-clicked, since
        ' diaWorkflow_NodeClicked makes it the only selection.
        Using LayoutArranger As New MindFusion.Diagramming.Layout.TreeLayout()
            LayoutArranger.Root = diaWorkflow.Selection.Items(0)
            LayoutArranger.KeepRootPosition = True
            LayoutArranger.Type = MindFusion.Diagramming.Layout.TreeLayoutType.Cascading
            LayoutArranger.Direction = MindFusion.Diagramming.Layout.TreeLayoutDirections.TopToBottom
            LayoutArranger.LinkStyle = MindFusion.Diagramming.Layout.TreeLayoutLinkType.Straight
            LayoutArranger.LevelDistance = 10
            LayoutArranger.Arrange(diaWorkflow)
        End Using
        SaveDiagram()
        LoadDiagram(lSelectedWorkflow)
    End Sub

    ''' <summary>
    ''' Same arrangement as top to bottom, but growing upward.
    ''' </summary>
    Private Sub mnuWorkflowArrangeBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowArrangeBT.Click
        Using LayoutArranger As New MindFusion.Diagramming.Layout.TreeLayout()
            LayoutArranger.Root = diaWorkflow.Selection.Items(0)
            LayoutArranger.KeepRootPosition = True
            LayoutArranger.Type = MindFusion.Diagramming.Layout.TreeLayoutType.Cascading
            LayoutArranger.Direction = MindFusion.Diagramming.Layout.TreeLayoutDirections.BottomToTop
            LayoutArranger.LinkStyle = MindFusion.Diagramming.Layout.TreeLayoutLinkType.Straight
            LayoutArranger.LevelDistance = 10
            LayoutArranger.Arrange(diaWorkflow)
        End Using
        SaveDiagram()
        LoadDiagram(lSelectedWorkflow)
    End Sub

    ''' <summary>
    ''' Same arrangement, growing to the right.
    ''' </summary>
    Private Sub mnuWorkflowArrangeLR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowArrangeLR.Click
        Using LayoutArranger As New MindFusion.Diagramming.Layout.TreeLayout()
            LayoutArranger.Root = diaWorkflow.Selection.Items(0)
            LayoutArranger.KeepRootPosition = True
            LayoutArranger.Type = MindFusion.Diagramming.Layout.TreeLayoutType.Cascading
            LayoutArranger.Direction = MindFusion.Diagramming.Layout.TreeLayoutDirections.LeftToRight
            LayoutArranger.LinkStyle = MindFusion.Diagramming.Layout.TreeLayoutLinkType.Straight
            LayoutArranger.LevelDistance = 10
            LayoutArranger.Arrange(diaWorkflow)
        End Using
        SaveDiagram()
        LoadDiagram(lSelectedWorkflow)
    End Sub

    ''' <summary>
    ''' Same arrangement, growing to the left.
    ''' </summary>
    Private Sub mnuWorkflowArrangeRL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowArrangeRL.Click
        Using LayoutArranger As New MindFusion.Diagramming.Layout.TreeLayout()
            LayoutArranger.Root = diaWorkflow.Selection.Items(0)
            LayoutArranger.KeepRootPosition = True
            LayoutArranger.Type = MindFusion.Diagramming.Layout.TreeLayoutType.Cascading
            LayoutArranger.Direction = MindFusion.Diagramming.Layout.TreeLayoutDirections.RightToLeft
            LayoutArranger.LinkStyle = MindFusion.Diagramming.Layout.TreeLayoutLinkType.Straight
            LayoutArranger.LevelDistance = 10
            LayoutArranger.Arrange(diaWorkflow)
        End Using
        SaveDiagram()
        LoadDiagram(lSelectedWorkflow)
    End Sub

    ''' <summary>
    ''' After confirmation the working workflow is replaced by an empty one, leaving only the Start
    ''' node. SetupData keeps the old script until SaveDiagram runs.
    ''' </summary>
    Private Sub mnuWorkflowClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowClear.Click
        If MessageBox.Show("Are you sure you want to clear the script?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            lSelectedWorkflow = New clsWorkflow
            LoadDiagram(lSelectedWorkflow)
            gDocument.Changed()
        End If
    End Sub
    Private Sub mnuWorkflowCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowCopy.Click
        ItemsCopy()
    End Sub

    Private Sub mnuWorkflowCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowCut.Click
        ItemsCut()
    End Sub
    Private Sub mnuWorkflowPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowPaste.Click
        ItemsPaste()
    End Sub

    ''' <summary>
    ''' Marks each selected command node disabled by prefixing its label with a single !, which is
    ''' saved with the label and read back by LoadDiagram. Other selected items are ignored, and an
    ''' empty label throws.
    ''' </summary>
    Private Sub mnuWorkflowDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowDisable.Click
        For Each selectedItem As Object In diaWorkflow.Selection.Items
            If TypeOf selectedItem Is IconNode Then
                If selectedItem.Label.ToString.Substring(0, 1) <> "!" Then
                    selectedItem.Label = "!" & selectedItem.Label
                End If
                selectedItem.Italic = False
                selectedItem.Strikeout = True
                selectedItem.TextColor = ColorTranslator.ToHtml(Color.Red)
                gDocument.Changed()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Edits the tooltip of the first selected node, which is saved as the command's Tooltip field.
    ''' The not-configured placeholder is shown as an empty box.
    ''' </summary>
    Private Sub mnuWorkflowEditComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowEditComment.Click
        Using frmET As New frmEditTooltip
            frmET.lNode = diaWorkflow.Selection.Items(0)
            If diaWorkflow.Selection.Items(0).ToolTip <> "!! Command Not Configured !!" Then
                frmET.txtTooltip.Text = diaWorkflow.Selection.Items(0).ToolTip
            Else
                frmET.txtTooltip.Text = ""
            End If
            frmET.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Undoes Disable by removing one leading ! and restoring the look LoadDiagram would give:
    ''' black when IsSetup accepts the command, italic blue otherwise.
    ''' </summary>
    Private Sub mnuWorkflowEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowEnable.Click
        For Each selectedItem As Object In diaWorkflow.Selection.Items
            If TypeOf selectedItem Is IconNode Then
                If selectedItem.Label.ToString.Substring(0, 1) = "!" Then
                    selectedItem.Label = selectedItem.Label.ToString.Substring(1, (selectedItem.Label.ToString.Length - 1))
                End If
                selectedItem.Strikeout = False
                If Not IsSetup(selectedItem) Then
                    selectedItem.Italic = True
                    selectedItem.TextColor = ColorTranslator.ToHtml(Color.Blue)
                Else
                    selectedItem.Italic = False
                    selectedItem.TextColor = ColorTranslator.ToHtml(Color.Black)
                End If
                gDocument.Changed()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the command editor for the first selected node, with the same acceptance check and
    ''' restyling as a double-click.
    ''' </summary>
    Private Sub mnuWorkflowProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowProperties.Click
        If TypeOf (diaWorkflow.Selection.Items(0)) Is IconNode Then
            Dim newNode As IconNode = diaWorkflow.Selection.Items(0)
            If EditCommand(newNode.Command, newNode.CommandData) <> "" Then
                newNode.CommandData = gData
                newNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                If newNode.Label.StartsWith("!") Then
                    newNode.TextColor = ColorTranslator.ToHtml(Color.Red)
                End If
                newNode.Italic = False
                If newNode.ToolTip = "!! Command Not Configured !!" Then newNode.ToolTip = ""
                selectedNode = newNode
                If newNode.CommandData <> "" Then
                    Dim gdSplit() As String = Split(newNode.CommandData, MASTER_SEP_5, -1, CompareMethod.Text)
                    For I As Integer = 0 To gdSplit.Length - 1
                        If Not gConfiguration.ShowPasswords Then
                            If gdSplit(I).Contains("_$PW$_") Then gdSplit(I) = "{password}"
                        Else
                            gdSplit(I) = Replace(gdSplit(I), "_$PW$_", "")
                        End If
                    Next I
                End If

                gDocument.Changed()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the same rename dialog as F2, for the first selected node.
    ''' </summary>
    Private Sub mnuWorkflowRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowRename.Click
        Using frmR As New frmRenameCommand
            frmR.lNode = diaWorkflow.Selection.Items(0)
            frmR.ShowDialog()
        End Using
    End Sub

#Region "Find Commands in List"
    ''' <summary>
    ''' Continues from the last hit, unlike Enter in the search box, which starts over.
    ''' </summary>
    Private Sub tsPluginDoFind_Click(sender As Object, e As System.EventArgs) Handles tsPluginDoFind.Click
        DoFindPlugin()
    End Sub

    ''' <summary>
    ''' Selects the next leaf whose tag contains the lowercased query as a whole colon-delimited
    ''' segment. When nothing is found from myPosPlugin onward, it beeps and leaves myPosPlugin
    ''' unchanged, so further clicks keep beeping until the text changes or Enter restarts the
    ''' search. Example: hits at leaves 3 and 8 give myPosPlugin 4, then 9, then a beep.
    ''' </summary>
    Private Sub DoFindPlugin()
        MainCursorBusy()
        Dim lTeller As Integer
        Try
            tvCommandList.SelectedNode = Nothing
            tvCommandList.Focus()
            lTeller = 0
            If tsPluginFind.Text <> "" Then
                ' Walks the command leaves in display order, counting them in lTeller. A hit must
                ' lie at or after myPosPlugin, so repeated Find Next moves on. A command listed under
                ' several categories is found once per category.
                For I As Integer = 0 To tvCommandList.Nodes(0).Nodes.Count - 1
                    For Each tn As TreeNode In tvCommandList.Nodes(0).Nodes(I).Nodes
                        If lTeller >= myPosPlugin Then
                            If tn.Tag.ToString.Contains(":" & tsPluginFind.Text.ToLower & ":") Then
                                tvCommandList.SelectedNode = tn
                                tn.EnsureVisible()
                                myPosPlugin = lTeller + 1
                                Exit Sub
                            End If
                        End If
                        lTeller += 1
                    Next
                Next
            End If
            ' Reached on an empty query, or when no further leaf matches.
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in DoFindPlugin", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Enter, character 13, restarts the search at the first leaf; marking the key handled stops
    ''' the text box from processing it.
    ''' </summary>
    Private Sub tsPluginFind_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tsPluginFind.KeyPress
        MainCursorBusy()
        Try
            If Asc(e.KeyChar) = 13 Then
                myPosPlugin = 0
                DoFindPlugin()
                e.Handled = True
            End If
        Catch
        Finally
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Any edit to the query makes the next search start from the first leaf.
    ''' </summary>
    Private Sub tsPluginFind_TextChanged(sender As Object, e As System.EventArgs) Handles tsPluginFind.TextChanged
        myPosPlugin = 0
    End Sub
#End Region

End Class
