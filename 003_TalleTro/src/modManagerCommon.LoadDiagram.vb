' Rebuilds the workflow diagram on the main form from a workflow object, in a fixed order. It
' draws a start (root) node, one icon node per placed command, trigger nodes linked to the root,
' note shapes, branch-aware command connections, and then dashed note connectors. Command
' placements and both connection lists are colon-separated strings of '#'-separated fields. Every
' node must exist before the link passes look it up by index or by note key. The counter i records
' which stage is running and is shown in the error caption if a stage throws. The shared flag
' gDragWorkflowOk stays False during the rebuild and is set back to True in Finally on every exit
' path.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Imports TalleTro.GblVariables
Imports TalleTro.modCommonAll
Imports System.Security.Cryptography
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Drawing
Imports System.Drawing.Drawing2D
Imports MindFusion.Diagramming.WinForms.Controls
Imports System.Linq
Imports TalleTro.Tools.GlobalModules
Imports clsCommandTranslator = TalleTro.GblVariables.clsCommandTranslator
Imports wcfRemoteControl
Imports System.Runtime.CompilerServices
Imports System.ServiceProcess
Imports System.ServiceModel.Description
Imports System.ServiceModel
Imports System.ComponentModel.Design
Imports System.Drawing.Text
Imports System.Reflection
Imports MelvomexLicense
Imports MindFusion.Diagramming.Layout
Imports ExportDLL
Imports QueryADataset.clsCommonAll
Imports System.Security
Imports System.ServiceModel.Channels

Imports TalleTro.ServiceTalleTro
Imports TalleTro.migrateObterel.serviceTalleTroMigration
Imports System.IdentityModel.Selectors
Imports System.Data.SqlTypes
Imports System.Xml.Serialization

Imports pluginCore
Imports ComponentFactory.Krypton.Toolkit
Imports HtmlRenderer
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Globalization.CultureInfo

Partial Module modManagerCommon


    ''' <summary>
    ''' With lWorkflow Nothing, the diagram is left with just the start node, or empty when
    ''' bRemoveRoot is True. Group, subgroup and separator entries get an empty, disabled diagram.
    ''' Only a full build appends the workflow name to the page title.
    ''' </summary>
    Friend Sub LoadDiagram(ByRef lWorkflow As clsWorkflow, Optional ByVal bRemoveRoot As Boolean = False)

        'Diagram laden
        Dim i As Integer = 1

        Try

            ' Set False first and restored in Finally, so other code reading this flag sees False
            ' while the node collection is torn down and refilled.
            gDragWorkflowOk = False

            ' Cleared up front so an early exit or a failure does not leave the previous
            ' workflow's ScriptInfo on screen.
            If (frmMain.rtWorkflowInfo IsNot Nothing) Then frmMain.rtWorkflowInfo.Text = ""

            frmMain.diaWorkflow.ClearAll()

            ' A root node is added and the collection then cleared, so the build below starts from
            ' an empty node list; the root created further down is therefore Nodes(0), which the
            ' trigger links rely on.
            frmMain.diaWorkflow.Nodes.Add(New IconNodeRoot(frmMain.diaWorkflow))
            frmMain.diaWorkflow.Nodes.Clear()

            frmMain.pageWorkflowDiagram.TextTitle = "Workflow Diagram"

            MainDoEvents()

            With frmMain.diaWorkflow

                Dim iconNode As IconNodeRoot = Nothing
                Dim pipeNode As IconNode = Nothing
                Dim triggerNode As IconNodeTrigger = Nothing
                ' Declared As Object so CommandIndex and OutgoingLinks can be reached late-bound
                ' on whichever node type the lookups find.
                Dim fromNode As Object = New Object
                Dim toNode As Object = New Object

                ' i marks progress through the stages; its value when an exception occurs appears
                ' in the error dialog title, e.g. "Load Diagram [6]" for a failure while drawing
                ' triggers.
                i = 2

                ' The start node is built before any workflow check, at (10,10) with the default
                ' start icon, so it exists even when lWorkflow is Nothing; a loaded workflow moves
                ' it to its saved rootX/rootY.
                iconNode = New IconNodeRoot(frmMain.diaWorkflow)
                .Nodes.Add(iconNode)
                iconNode.Move(10, 10)
                iconNode.Icon = frmLib.picStartWorkflow.Image
                iconNode.Label = "Start"
                iconNode.Command = "root"
                iconNode.HyperLink = "root"
                iconNode.ToolTip = "Startpoint of Workflow" + vbCrLf + "(Double-click to set workflow-properties)"
                iconNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                iconNode.Bold = True
                iconNode.AllowIncomingLinks = True
                iconNode.AllowOutgoingLinks = True
                iconNode.HandlesStyle = 7

                i = 3

                If (lWorkflow IsNot Nothing) Then

                    ' The pairing sentence is appended only for enabled or standby workflows and
                    ' only when CheckIfPaired("") returns True; NoPairing picks which of the two
                    ' sentences is added.
                    If (CheckIfPaired("") = True AndAlso (lWorkflow.Enabled = enumEnabled.eEnabled Or lWorkflow.Enabled = enumEnabled.eStandby)) Then

                        If (lWorkflow.NoPairing = True) Then
                            iconNode.ToolTip += Chr(13) + Chr(10) + Chr(13) + Chr(10) + "Workflow is NOT paired."
                        Else
                            iconNode.ToolTip += Chr(13) + Chr(10) + Chr(13) + Chr(10) + "Workflow is paired."
                        End If

                    End If

                    ' Icon by state: standby shows the paired standby icon when paired and
                    ' NoPairing is False, else the plain standby icon; disabled shows the disabled
                    ' icon; every other state shows the paired or plain start icon by the same
                    ' pairing test.
                    If (lWorkflow.Enabled = enumEnabled.eStandby) Then
                        If (CheckIfPaired("") = True And lWorkflow.NoPairing = False) Then
                            iconNode.Icon = frmLib.picStandbyPaired.Image
                        Else
                            iconNode.Icon = frmLib.picStartStandby.Image
                        End If

                    ElseIf (lWorkflow.Enabled = enumEnabled.eDisabled) Then
                        iconNode.Icon = frmLib.picStartDisabled.Image
                    Else

                        If (CheckIfPaired("") = True And lWorkflow.NoPairing = False) Then
                            iconNode.Icon = frmLib.picStartPaired.Image
                        Else
                            iconNode.Icon = frmLib.picStartWorkflow.Image
                        End If

                    End If

                    iconNode.Move(lWorkflow.rootX, lWorkflow.rootY)

                End If

                i = 4

                ' Exit Sub here skips the title suffix but still runs Finally. bRemoveRoot True
                ' drops the root and disables the view, giving an empty, inert diagram; False
                ' keeps the lone start node editable.
                If (lWorkflow Is Nothing) Then
                    If (bRemoveRoot = True) Then
                        .Nodes.Remove(iconNode)
                        frmMain.dvWorkflow.Enabled = False
                    Else
                        frmMain.dvWorkflow.Enabled = True
                    End If

                    Exit Sub
                End If

                ' Group, subgroup and separator entries have no diagram of their own, so the root
                ' is removed and the view disabled before returning.
                If (lWorkflow.Enabled = enumEnabled.eSubgroup Or lWorkflow.Enabled = enumEnabled.eGroup Or lWorkflow.Enabled = enumEnabled.eNewSeparator) Then
                    .Nodes.Remove(iconNode)
                    frmMain.dvWorkflow.Enabled = False
                    Exit Sub
                End If

                frmMain.dvWorkflow.Enabled = True

                i = 5

                If (frmMain.rtWorkflowInfo IsNot Nothing) Then frmMain.rtWorkflowInfo.Text = lWorkflow.ScriptInfo

                ' tooltip collects the tags already placed, each wrapped in asterisks, e.g.
                ' "*3*12*". Testing for "*3*" rather than "3" keeps tag 3 from matching inside 13
                ' or 31, and a tag listed twice in WorkflowDiagram gets only one node.
                Dim tooltip As String = "*"
                Dim parts() As String
                Dim connectParts() As String

                'Processform
                If (lWorkflow.WorkflowDiagram = "") = False Then
                    ' WorkflowDiagram holds entries like "12#140#60:" (tag, x, y), each ending in
                    ' a colon, so the split leaves an empty last element that the loop to Length -
                    ' 2 skips. For "3#10#20:7#200#20:" the loop runs for ii = 0 and 1.
                    parts = lWorkflow.WorkflowDiagram.ToString.Split(CChar(":"))

                    For ii = 0 To parts.Length - 2

                        connectParts = (parts(ii)).Split(CChar("#"))

                        GetCommandIndex(lWorkflow, connectParts(0))

                        If (tooltip.Contains("*" + connectParts(0) + "*") = False) Then

                            ' Commands is scanned from 1 to CommandsCounter for the first command
                            ' whose iTag equals the entry's tag; an entry whose tag matches no
                            ' command produces no node, and Exit For stops at the first match.
                            For ii1 = 1 To lWorkflow.CommandsCounter
                                If (lWorkflow.Commands(ii1).iTag = Integer.Parse(connectParts(0))) Then

                                    'PipelineBox maken
                                    'Note: Voor speed revenue kan deze code ingeperkt worden. tooltip is alleen nodig voor editor
                                    pipeNode = New IconNode(frmMain.diaWorkflow)
                                    pipeNode.HandlesStyle = 7
                                    ' Val reads the leading number of each coordinate field and
                                    ' gives 0 for text that does not start with one, so a
                                    ' malformed position puts the node at the edge instead of
                                    ' throwing.
                                    pipeNode.Move(Val(connectParts(1)), Val(connectParts(2)))
                                    tooltip += connectParts(0) + "*"

                                    pipeNode.Label = Replace(lWorkflow.Commands(ii1).Label, "[CRLF]", vbCrLf)

                                    ' A leading "!" on the stored command is stripped so Command
                                    ' and the icon lookup use the bare name, e.g. "!Copy" becomes
                                    ' "Copy".
                                    If (lWorkflow.Commands(ii1).Command.Substring(0, 1) = "!") Then
                                        pipeNode.Command = lWorkflow.Commands(ii1).Command.Substring(1, lWorkflow.Commands(ii1).Command.Length - 1)
                                    Else
                                        pipeNode.Command = lWorkflow.Commands(ii1).Command
                                    End If

                                    ' Icon keyed by command name; unknown commands fall back to
                                    ' image index 2 of the same list, which unknown triggers below
                                    ' also use.
                                    If (frmMain.ilLarge.Images.ContainsKey(pipeNode.Command)) Then
                                        pipeNode.Icon = frmMain.ilLarge.Images.Item(pipeNode.Command)
                                    Else
                                        pipeNode.Icon = frmMain.ilLarge.Images.Item(2)
                                    End If

                                    ' CommandIndex holds the tag; the connection passes below find
                                    ' nodes by this value, so it must match the numbers used in
                                    ' WorkflowConnections and CommentConnections.
                                    pipeNode.CommandIndex = Integer.Parse(connectParts(0))

                                    If (gShowIdent = True) Then
                                        pipeNode.Label = pipeNode.Label + ":" + pipeNode.CommandIndex.ToString
                                    End If

                                    pipeNode.ToolTip = lWorkflow.Commands(ii1).Tooltip
                                    pipeNode.CommandData = lWorkflow.Commands(ii1).Data
                                    pipeNode.TextColor = ColorTranslator.ToHtml(Color.Black)

                                    ' Order matters: a command that is not set up turns italic
                                    ' blue, but a label starting with "!" then overrides the
                                    ' colour with red strikeout, so a disabled, unconfigured
                                    ' command shows red and italic.
                                    If (IsSetup(pipeNode) = False) Then
                                        pipeNode.Italic = True
                                        pipeNode.TextColor = ColorTranslator.ToHtml(Color.Blue)
                                    End If

                                    'Disabled?
                                    If (pipeNode.Label.Substring(0, 1) = "!") Then
                                        pipeNode.Strikeout = True
                                        pipeNode.TextColor = ColorTranslator.ToHtml(Color.Red)
                                    End If

                                    ' Added only after all properties are set, and at most once
                                    ' per tag because of the tooltip set checked above.
                                    .Nodes.Add(pipeNode)

                                    Exit For

                                End If
                            Next
                        End If
                    Next
                End If

                i = 6

                'Triggerdiagram tekenen
                If (lWorkflow.Triggers IsNot Nothing) Then

                    ' Each trigger with a name gets its own node, added before it is styled; its
                    ' icon comes from the trigger list under "trigger_" plus the trigger name.
                    For Each triggerItem As TriggerType In lWorkflow.Triggers
                        If (triggerItem.Trigger IsNot Nothing) Then

                            triggerNode = New IconNodeTrigger(frmMain.diaWorkflow)
                            .Nodes.Add(triggerNode)
                            triggerNode.HandlesStyle = 7
                            triggerNode.Command = triggerItem.Trigger

                            If (frmMain.ilTriggers.Images.ContainsKey("trigger_" + triggerNode.Command)) Then
                                triggerNode.Icon = frmMain.ilTriggers.Images.Item("trigger_" + triggerNode.Command)
                            Else
                                triggerNode.Icon = frmMain.ilLarge.Images.Item(2)
                            End If

                            triggerNode.Move(triggerItem.xPos, triggerItem.yPos)
                            triggerNode.Label = Replace(triggerItem.Label, "[CRLF]", vbCrLf)
                            triggerNode.TextColor = ColorTranslator.ToHtml(Color.Green)
                            triggerNode.Bold = True

                            ' An empty Data string marks the trigger as unconfigured: blue italic
                            ' text and a warning tooltip replace the green set just above, while
                            ' Bold stays.
                            If (triggerItem.Data = "") Then
                                triggerNode.Italic = True
                                triggerNode.TextColor = ColorTranslator.ToHtml(Color.Blue)
                                triggerNode.ToolTip = "!! Trigger Not Configured !!"
                            End If

                            ' Hotfolder triggers take their data from GetHotfolderProperties on
                            ' the workflow rather than from the stored trigger Data.
                            If (triggerItem.Trigger = "Hotfolder") Then
                                triggerNode.CommandData = GetHotfolderProperties(lWorkflow)
                            Else
                                triggerNode.CommandData = triggerItem.Data
                            End If

                            ' -1 sets triggers apart from command nodes, whose CommandIndex is the
                            ' command tag.
                            triggerNode.CommandIndex = -1

                            ' Only triggers with Enabled = 1 are linked to the start node at
                            ' Nodes(0), as a dark green dash-dot arrow; any other value leaves the
                            ' trigger shown but unconnected.
                            If (triggerItem.Enabled = 1) Then
                                If (triggerNode.OutgoingLinks.Count = 0) Then
                                    Dim diL As DiagramLink = frmMain.diaWorkflow.Factory.CreateDiagramLink(triggerNode, .Nodes(0))
                                    diL.Pen = New MindFusion.Drawing.Pen(Color.DarkGreen)
                                    diL.HyperLink = ""
                                    diL.ToolTip = ""
                                    diL.Pen.DashStyle = DashStyle.DashDot
                                    diL.HeadShape = MainArrowShape
                                    diL.Brush = New MindFusion.Drawing.SolidBrush(diL.Pen.Color)
                                End If
                            End If
                        End If
                    Next
                End If

                i = 7

                'Comments tekenen
                If (lWorkflow.Comments IsNot Nothing) Then

                    For Each comment As CommentType In lWorkflow.Comments
                        ' A note is drawn when its width and height are non-zero, as it is saved, so a
                        ' note at x = 0 or y = 0 is shown too.
                        If (Not (comment.lWidth = 0) And Not (comment.lHeight = 0)) Then

                            Dim SN As New ShapeNode()

                            ' Notes are ShapeNodes, which the connection passes use to tell them
                            ' apart from the other node kinds; the outline is the shape registered
                            ' under the id "myShape".
                            SN.Shape = Shape.FromId("myShape")
                            SN.Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
                            SN.TextBrush = New MindFusion.Drawing.SolidBrush(Color.DarkGreen)
                            SN.TextFormat.Alignment = StringAlignment.Near
                            SN.TextFormat.LineAlignment = StringAlignment.Near
                            ' MASTER_SEP_6 marks saved line breaks in the note text and is turned
                            ' back into CR/LF here.
                            SN.Text = Replace(comment.CommentText, MASTER_SEP_6, vbCrLf)
                            SN.Tag = comment.lColor  'In highelight worden kleuren opgeslagen.
                            SN.AllowIncomingLinks = False  'No incoming links possible
                            SN.AllowOutgoingLinks = True
                            SN.ShadowOffsetX = 0
                            SN.ShadowOffsetY = 0
                            ' HyperLink carries the note's lIndex as text; the comment-connector
                            ' pass finds notes by comparing it with the fields of
                            ' CommentConnections.
                            SN.HyperLink = comment.lIndex.ToString
                            SN.Bounds = New RectangleF(comment.lLeft, comment.lTop, comment.lWidth, comment.lHeight)

                            ' Default fill is light blue (220,220,255) at alpha boxAlpha; lColor 1
                            ' to 4 pick near-white, green, red or yellow tints, and any other
                            ' value keeps the blue.
                            Dim br As MindFusion.Drawing.Brush = frmMain.diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 220, 255)

                            Select Case comment.lColor
                                Case 1
                                    br = frmMain.diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 250, 250, 250)
                                Case 2
                                    br = frmMain.diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 255, 220)
                                Case 3
                                    br = frmMain.diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 255, 220, 220)
                                Case 4
                                    br = frmMain.diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 255, 255, 220)
                            End Select

                            ' lVertical and lHorizontal map 0 to Near, 1 to Far and 2 to Center;
                            ' other values keep the Near alignment set above.
                            Select Case comment.lVertical
                                Case 0 : SN.TextFormat.LineAlignment = StringAlignment.Near
                                Case 1 : SN.TextFormat.LineAlignment = StringAlignment.Far
                                Case 2 : SN.TextFormat.LineAlignment = StringAlignment.Center
                            End Select

                            Select Case comment.lHorizontal
                                Case 0 : SN.TextFormat.Alignment = StringAlignment.Near
                                Case 1 : SN.TextFormat.Alignment = StringAlignment.Far
                                Case 2 : SN.TextFormat.Alignment = StringAlignment.Center
                            End Select

                            SN.Brush = br

                            frmMain.diaWorkflow.Nodes.Add(SN)
                            ' The note just added is the last node; sending it to the bottom of
                            ' the z-order keeps it behind any command or trigger nodes it
                            ' overlaps.
                            frmMain.diaWorkflow.Nodes(frmMain.diaWorkflow.Nodes.Count - 1).ZBottom(False)

                        End If
                    Next
                End If

                i = 8

                'Communicatierichtingen tekenen
                If (lWorkflow.WorkflowConnections = "") = False Then
                    ' Entries read "from#to:", where to may carry a branch suffix: "3#7:" is a
                    ' plain link, "3#7T:" a True branch and "3#8F:" a False branch from node 3.
                    parts = lWorkflow.WorkflowConnections.ToString.Split(CChar(":"))

                    For ii = 0 To parts.Length - 2
                        connectParts = (parts(ii)).Split(CChar("#"))
                        fromNode = Nothing
                        toNode = Nothing

                        ' Ends are looked up by CommandIndex over every non-ShapeNode node through
                        ' late binding, and the first match wins; if either end is missing, the
                        ' entry is skipped at the Continue For.
                        For ii1 = 0 To .Nodes.Count - 1
                            If Not (TypeOf (.Nodes(ii1)) Is ShapeNode) Then
                                If (CObj(.Nodes(ii1)).CommandIndex = Integer.Parse(connectParts(0))) Then
                                    fromNode = .Nodes(ii1)
                                    Exit For
                                End If
                            End If
                        Next

                        Dim lConnectNo As Integer = 0
                        Dim lToIndex As Integer

                        ' The suffix is cut off before parsing, so "7T" gives lToIndex 7 with
                        ' lConnectNo 1 and "8F" gives 8 with 2; without a suffix lConnectNo stays
                        ' 0.
                        If (Right(connectParts(1), 1) = "T" Or Right(connectParts(1), 1) = "F") Then
                            lToIndex = Integer.Parse(connectParts(1).Substring(0, connectParts(1).Length - 1))
                            If (Right(connectParts(1), 1) = "T") Then
                                lConnectNo = 1
                            Else
                                lConnectNo = 2
                            End If
                        Else
                            lToIndex = Integer.Parse(connectParts(1))
                        End If


                        For ii1 = 0 To .Nodes.Count - 1
                            If Not (TypeOf (.Nodes(ii1)) Is ShapeNode) Then
                                If (CObj(.Nodes(ii1)).CommandIndex = lToIndex) Then
                                    toNode = .Nodes(ii1)
                                    Exit For
                                End If
                            End If
                        Next

                        If (fromNode Is Nothing OrElse toNode Is Nothing) Then Continue For

                        ' A plain link is accepted only while the source has no outgoing link, so
                        ' a plain command keeps at most one successor. Branch links bypass that
                        ' rule and are refused only when a link of the same branch exists.
                        ' Example: "3#7T:3#8T:3#9F:" draws 3→7 True, drops 3→8, then draws 3→9
                        ' False.
                        Dim bNodeOK As Boolean = (fromNode.OutgoingLinks.Count = 0)

                        If (lConnectNo = 1 Or lConnectNo = 2) Then bNodeOK = True

                        If (bNodeOK = True) Then

                            If (lConnectNo = 1) Then

                                'Als tooltip True hebben beide connectors een vraagteken bij de True.
                                'Terwijl er slechts 1 connector is. (Later bij het opslaan corrigeren we dit)

                                If ((fromNode.OutgoingLinks.Count = 1) AndAlso (fromNode.OutgoingLinks.Item(0).Tooltip = "True")) Then bNodeOK = False

                                If ((fromNode.OutgoingLinks.Count = 2) AndAlso
                                   ((fromNode.OutgoingLinks.Item(0).Tooltip = "True") Or (fromNode.OutgoingLinks.Item(1).Tooltip = "True"))) Then bNodeOK = False

                            ElseIf (lConnectNo = 2) Then

                                If ((fromNode.OutgoingLinks.Count = 1) AndAlso (fromNode.OutgoingLinks.Item(0).Tooltip = "False")) Then bNodeOK = False

                                If ((fromNode.OutgoingLinks.Count = 2) AndAlso
                                   ((fromNode.OutgoingLinks.Item(0).Tooltip = "False") Or (fromNode.OutgoingLinks.Item(1).Tooltip = "False"))) Then bNodeOK = False

                            End If

                        End If

                        If bNodeOK Then

                            ' Plain links use MainArrowColor with empty HyperLink and ToolTip;
                            ' True links are green with "T"/"True", False links red with
                            ' "F"/"False". The checks above compare this tooltip text when later
                            ' entries for the same source are read.
                            Dim dl As DiagramLink = frmMain.diaWorkflow.Factory.CreateDiagramLink(fromNode, toNode)

                            dl.Pen = New MindFusion.Drawing.Pen(MainArrowColor)
                            dl.HyperLink = ""
                            dl.ToolTip = ""

                            If (lConnectNo = 1) Then
                                dl.Pen = New MindFusion.Drawing.Pen(Color.Green)
                                dl.HyperLink = "T"
                                dl.ToolTip = "True"
                            ElseIf (lConnectNo = 2) Then
                                dl.Pen = New MindFusion.Drawing.Pen(Color.Red)
                                dl.HyperLink = "F"
                                dl.ToolTip = "False"
                            End If

                            ' HeadPen and Brush copy the final pen colour so the arrow head
                            ' matches the green, red or default line.
                            dl.HeadPen = New MindFusion.Drawing.Pen(dl.Pen.Color)
                            dl.HeadShape = MainArrowShape

                            dl.Brush = New MindFusion.Drawing.SolidBrush(dl.Pen.Color)

                        End If

                    Next
                End If

                i = 9

                'Communicatieconnectors tekenen
                If (lWorkflow.CommentConnections = "") = False Then
                    ' Same "from#to:" layout, linking notes and commands; a T or F suffix is only
                    ' stripped to get the index and does not change how the connector is drawn.
                    parts = lWorkflow.CommentConnections.ToString.Split(CChar(":"))

                    For ii = 0 To parts.Length - 2
                        connectParts = (parts(ii)).Split(CChar("#"))
                        fromNode = Nothing
                        toNode = Nothing

                        ' Command ends match IconNode by CommandIndex and stop at once; notes
                        ' match on HyperLink, with trigger and root nodes excluded. In this from
                        ' search a note match does not stop the loop, so a later node with the
                        ' same key replaces it; the to search stops at the first hit of either
                        ' kind.
                        For ii1 = 0 To .Nodes.Count - 1
                            If (TypeOf (.Nodes(ii1)) Is IconNode) = True Then
                                If (CObj(.Nodes(ii1)).CommandIndex = Integer.Parse(connectParts(0))) Then
                                    fromNode = .Nodes(ii1)
                                    Exit For
                                End If
                            ElseIf (Not TypeOf (.Nodes(ii1)) Is IconNodeTrigger) AndAlso (Not TypeOf (.Nodes(ii1)) Is IconNodeRoot) Then
                                If CType(.Nodes(ii1), ShapeNode).HyperLink = connectParts(0) Then
                                    fromNode = .Nodes(ii1)
                                End If
                            End If
                        Next

                        Dim lConnectNo As Integer = 0
                        Dim lToIndex As Integer

                        If (Right(connectParts(1), 1) = "T" Or Right(connectParts(1), 1) = "F") Then
                            lToIndex = Integer.Parse(connectParts(1).Substring(0, connectParts(1).Length - 1))
                            If (Right(connectParts(1), 1) = "T") Then
                                lConnectNo = 1
                            Else
                                lConnectNo = 2
                            End If
                        Else
                            lToIndex = Integer.Parse(connectParts(1))
                        End If

                        For ii1 = 0 To .Nodes.Count - 1
                            If (TypeOf (.Nodes(ii1)) Is IconNode) = True Then
                                If (CObj(.Nodes(ii1)).CommandIndex = lToIndex) Then
                                    toNode = .Nodes(ii1)
                                    Exit For
                                End If
                            ElseIf (Not TypeOf (.Nodes(ii1)) Is IconNodeTrigger) AndAlso (Not TypeOf (.Nodes(ii1)) Is IconNodeRoot) Then
                                If CType(.Nodes(ii1), ShapeNode).HyperLink = lToIndex.ToString Then
                                    toNode = .Nodes(ii1)
                                    Exit For
                                End If
                            End If
                        Next

                        If (fromNode Is Nothing OrElse toNode Is Nothing) Then Continue For

                        ' A source gets a connector only if it has no outgoing link yet, so a
                        ' command that already has a flow arrow from the previous pass gets no
                        ' dashed line.
                        If (fromNode.OutgoingLinks.Count = 0) Then

                            Dim dl As DiagramLink = frmMain.diaWorkflow.Factory.CreateDiagramLink(fromNode, toNode)

                            ' Connectors are grey dashed lines with no arrow head, which keeps
                            ' them distinct from flow arrows.
                            dl.Pen = New MindFusion.Drawing.Pen(Color.Gray)
                            dl.Pen.DashStyle = DashStyle.Dash
                            dl.HeadPen = New MindFusion.Drawing.Pen(dl.Pen.Color)
                            dl.HeadShape = ArrowHeads.None

                            dl.Brush = New MindFusion.Drawing.SolidBrush(dl.Pen.Color)

                        End If
                    Next
                End If

            End With

            ' Reached only after a full build; the early exits leave the title as plain "Workflow
            ' Diagram".
            frmMain.pageWorkflowDiagram.TextTitle += " • " & lWorkflow.Name

        Catch ex As Exception
            ' An exception stops the build where it occurred, leaving the nodes drawn so far, and
            ' is reported with the stage number i.
            MessageBox.Show(ex.Message, "Load Diagram [" + i.ToString + "]", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every exit path, including the early Exit Sub returns, so dragging is always
            ' re-enabled.
            gDragWorkflowOk = True
        End Try

    End Sub


End Module
