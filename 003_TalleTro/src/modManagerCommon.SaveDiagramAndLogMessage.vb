' Copies the workflow diagram on frmMain into gSelectedWorkflow and notifies gDocument only when a
' stored value actually differs; the rest are a command-slot lookup, a check on whether a command
' node holds data, and a log writer. SaveDiagram rebuilds the Commands, Triggers and Comments
' arrays of gSelectedWorkflow from the diagram nodes. It then encodes node positions and links as
' colon-separated strings. GetCommandIndex searches the Commands array that SaveDiagram fills,
' starting at slot 1. LogMessageRemoteControl appends timestamped lines to a log file named from
' gConfiguration and gInfo, retrying while the file cannot be opened.
Imports System.IO

Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Diagramming
Imports System.Threading
Imports ExportDLL
Imports System.Net.Mail
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Linq

Partial Module modManagerCommon

    ''' <summary>
    ''' Does nothing when no workflow is selected. With an empty diagram the arrays keep their old
    ''' contents, but the three strings stay empty, so any stored diagram and connection strings are
    ''' cleared.
    ''' </summary>
    Public Sub SaveDiagram()

        Try
            If Not gSelectedWorkflow Is Nothing Then
                Dim _lLink As DiagramLink
                Dim _IconNode As IconNode
                Dim _IconNodeTrigger As IconNodeTrigger
                Dim from As Object = New Object
                Dim [to] As Object = New Object
                Dim strDiagram As String = ""
                Dim strDiagramComments As String = ""
                Dim strConnections As String = ""
                Dim strCommentConnections As String = ""
                Dim iNodeIndex As Integer
                Dim iCommentIndex As Integer
                Dim iTriggerIndex As Integer

                With frmMain.diaWorkflow
                    If .Nodes.Count > 0 Then
                        gSelectedWorkflow.CommandsCounter = 0
                        ' Each array is rebuilt with a placeholder in slot 0, so real entries
                        ' start at index 1, which is where GetCommandIndex begins its search.
                        gSelectedWorkflow.Commands = New CommandType() {Nothing}
                        gSelectedWorkflow.Comments = New CommentType(0) {}
                        gSelectedWorkflow.Triggers = New TriggerType() {Nothing}

                        iNodeIndex = 1
                        iCommentIndex = 1
                        iTriggerIndex = 1

                        ' Node 0 is taken as the root; only its position is stored, and the loop
                        ' below starts at 1 so the root is never saved as a command.
                        gSelectedWorkflow.rootX = .Nodes(0).Bounds.X
                        gSelectedWorkflow.rootY = .Nodes(0).Bounds.Y

                        'By default first (dummy) trigger is scheduled
                        gSelectedWorkflow.Trigger = enumTrigger.eScheduled

                        For i As Integer = 1 To .Nodes.Count - 1
                            If TypeOf .Nodes.Item(i) Is IconNode Then
                                gSelectedWorkflow.CommandsCounter += 1
                                ' CommandsCounter and iNodeIndex rise together, so after this
                                ' ReDim the new last slot is the one iNodeIndex points to.
                                ReDim Preserve gSelectedWorkflow.Commands(gSelectedWorkflow.CommandsCounter)

                                _IconNode = .Nodes.Item(i)

                                ' Each command adds "index#x#y:" to strDiagram, with coordinates
                                ' cut down to whole numbers by Int, e.g. CommandIndex 3 at (120.7,
                                ' 40.2) gives "3#120#40:".
                                strDiagramComments = _IconNode.CommandIndex.ToString & "#" & Int(_IconNode.Bounds.X).ToString & "#" & Int(_IconNode.Bounds.Y).ToString
                                strDiagram &= strDiagramComments & ":"
                                If gShowIdent Then
                                    gSelectedWorkflow.Commands(iNodeIndex).Label = ""
                                    If _IconNode.Label <> "" Then
                                        ' With identifiers shown, the last colon-separated part of
                                        ' the label is dropped, e.g. "Copy:Files:7" is rebuilt as
                                        ' "Copy:Files:" and trimmed to "Copy:Files".
                                        For j As Integer = 0 To _IconNode.Label.Split(":").Length - 2
                                            gSelectedWorkflow.Commands(iNodeIndex).Label &= _IconNode.Label.Split(":")(j) + ":"
                                        Next
                                        gSelectedWorkflow.Commands(iNodeIndex).Label =
                                            Replace(gSelectedWorkflow.Commands(iNodeIndex).Label.Substring(0, gSelectedWorkflow.Commands(iNodeIndex).Label.Length - 1), vbCrLf, "[CRLF]")
                                    End If
                                Else
                                    ' Line breaks in labels are stored as the "[CRLF]" token
                                    ' rather than as real line breaks.
                                    gSelectedWorkflow.Commands(iNodeIndex).Label = Replace(_IconNode.Label, vbCrLf, "[CRLF]")
                                End If
                                gSelectedWorkflow.Commands(iNodeIndex).Command = _IconNode.Command
                                gSelectedWorkflow.Commands(iNodeIndex).Tooltip = _IconNode.ToolTip
                                gSelectedWorkflow.Commands(iNodeIndex).iTag = _IconNode.CommandIndex
                                gSelectedWorkflow.Commands(iNodeIndex).Data = _IconNode.CommandData

                                iNodeIndex += 1

                            ElseIf TypeOf .Nodes.Item(i) Is IconNodeTrigger Then
                                _IconNodeTrigger = .Nodes.Item(i)
                                Dim bNoDupeTrigger As Boolean = True

                                ' A trigger whose command and data match one already collected is
                                ' skipped, so only the first such node is saved. The search
                                ' includes the slot 0 placeholder.
                                For Each _t As TriggerType In gSelectedWorkflow.Triggers
                                    If _t.Trigger = _IconNodeTrigger.Command And _t.Data = _IconNodeTrigger.CommandData Then
                                        'don't add trigger as it is already in the list
                                        bNoDupeTrigger = False
                                        Exit For
                                    End If
                                Next
                                If bNoDupeTrigger Then
                                    ReDim Preserve gSelectedWorkflow.Triggers(iTriggerIndex)
                                    gSelectedWorkflow.Triggers(iTriggerIndex).Label = Replace(_IconNodeTrigger.Label, vbCrLf, "[CRLF]")
                                    gSelectedWorkflow.Triggers(iTriggerIndex).Trigger = _IconNodeTrigger.Command
                                    gSelectedWorkflow.Triggers(iTriggerIndex).Data = _IconNodeTrigger.CommandData
                                    gSelectedWorkflow.Triggers(iTriggerIndex).xPos = _IconNodeTrigger.Bounds.X
                                    gSelectedWorkflow.Triggers(iTriggerIndex).yPos = _IconNodeTrigger.Bounds.Y
                                    ' A trigger is enabled only when it has an outgoing link. Each
                                    ' enabled trigger overwrites the workflow's trigger mode, so
                                    ' the last one processed decides: a Hotfolder trigger with
                                    ' exactly one link gives eHotfolder, and any other case gives
                                    ' eScheduled.
                                    If _IconNodeTrigger.OutgoingLinks.Count > 0 Then
                                        gSelectedWorkflow.Triggers(iTriggerIndex).Enabled = 1
                                        If _IconNodeTrigger.Command = "Hotfolder" Then
                                            If _IconNodeTrigger.OutgoingLinks.Count = 1 Then
                                                gSelectedWorkflow.Trigger = enumTrigger.eHotfolder
                                            Else
                                                gSelectedWorkflow.Trigger = enumTrigger.eScheduled
                                            End If
                                        Else
                                            gSelectedWorkflow.Trigger = enumTrigger.eScheduled
                                        End If
                                    Else
                                        gSelectedWorkflow.Triggers(iTriggerIndex).Enabled = 0
                                    End If
                                    ' A label starting with "!" disables the trigger even when it
                                    ' is linked.
                                    If _IconNodeTrigger.Label.StartsWith("!", StringComparison.Ordinal) Then gSelectedWorkflow.Triggers(iTriggerIndex).Enabled = 0
                                    iTriggerIndex += 1
                                End If

                            ElseIf TypeOf .Nodes.Item(i) Is ShapeNode Then
                                ReDim Preserve gSelectedWorkflow.Comments(iCommentIndex)
                                Dim _ShapeNode As ShapeNode = .Nodes.Item(i)

                                ' Comment text stores line breaks as MASTER_SEP_6, unlike command
                                ' labels, which use "[CRLF]".
                                gSelectedWorkflow.Comments(iCommentIndex).CommentText = Replace(_ShapeNode.Text, vbCrLf, MASTER_SEP_6)
                                gSelectedWorkflow.Comments(iCommentIndex).lLeft = _ShapeNode.Bounds.X
                                gSelectedWorkflow.Comments(iCommentIndex).lTop = _ShapeNode.Bounds.Y
                                gSelectedWorkflow.Comments(iCommentIndex).lHeight = _ShapeNode.Bounds.Size.Height
                                gSelectedWorkflow.Comments(iCommentIndex).lWidth = _ShapeNode.Bounds.Size.Width
                                gSelectedWorkflow.Comments(iCommentIndex).lColor = _ShapeNode.Tag
                                ' The shape's HyperLink holds its comment index as text. A
                                ' non-numeric value throws and reaches the outer Catch, which
                                ' leaves the arrays half rebuilt and the strings unsaved.
                                gSelectedWorkflow.Comments(iCommentIndex).lIndex = Int32.Parse(_ShapeNode.HyperLink)
                                ' Alignment is stored as Near 0, Far 1 and Center 2; the same
                                ' codes are used for the vertical alignment below.
                                Select Case _ShapeNode.TextFormat.Alignment
                                    Case StringAlignment.Near
                                        gSelectedWorkflow.Comments(iCommentIndex).lHorizontal = 0
                                    Case StringAlignment.Far
                                        gSelectedWorkflow.Comments(iCommentIndex).lHorizontal = 1
                                    Case StringAlignment.Center
                                        gSelectedWorkflow.Comments(iCommentIndex).lHorizontal = 2
                                End Select
                                Select Case _ShapeNode.TextFormat.LineAlignment
                                    Case StringAlignment.Near
                                        gSelectedWorkflow.Comments(iCommentIndex).lVertical = 0
                                    Case StringAlignment.Far
                                        gSelectedWorkflow.Comments(iCommentIndex).lVertical = 1
                                    Case StringAlignment.Center
                                        gSelectedWorkflow.Comments(iCommentIndex).lVertical = 2
                                End Select
                                iCommentIndex += 1
                            End If
                        Next
                        ' Links from a command or the root to a command go to strConnections as
                        ' "from#to" plus the link's HyperLink, e.g. "2#5:" when HyperLink is
                        ' empty. Links touching a trigger are dropped. All other links go to
                        ' strCommentConnections, using a command's CommandIndex or else the node's
                        ' Hyperlink for each end.
                        For j As Integer = 0 To .Links.Count - 1
                            _lLink = .Links.Item(j)
                            from = _lLink.Origin
                            [to] = _lLink.Destination
                            If (TypeOf from Is IconNode And TypeOf [to] Is IconNode) Or (TypeOf from Is IconNodeRoot And TypeOf [to] Is IconNode) Then
                                strConnections += from.CommandIndex.ToString & "#" & [to].CommandIndex.ToString & _lLink.HyperLink & ":"
                            ElseIf Not ((TypeOf (from) Is IconNodeTrigger) Or (TypeOf ([to]) Is IconNodeTrigger)) Then
                                If TypeOf from Is IconNode Then
                                    strCommentConnections += from.CommandIndex.ToString & "#"
                                Else
                                    strCommentConnections &= from.Hyperlink & "#"
                                End If
                                If TypeOf [to] Is IconNode Then
                                    strCommentConnections += [to].CommandIndex.ToString & _lLink.HyperLink & ":"
                                Else
                                    strCommentConnections &= [to].Hyperlink & ":"
                                End If
                            End If
                        Next
                    End If
                End With
                ' Each value is compared before it is assigned, so gDocument.Changed runs only for
                ' real differences, possibly several times in one save.
                If gSelectedWorkflow.WorkflowDiagram <> strDiagram Then
                    gSelectedWorkflow.WorkflowDiagram = strDiagram
                    gDocument.Changed()
                End If
                If gSelectedWorkflow.WorkflowConnections <> strConnections Then
                    gSelectedWorkflow.WorkflowConnections = strConnections
                    gDocument.Changed()
                End If
                If gSelectedWorkflow.CommentConnections <> strCommentConnections Then
                    gSelectedWorkflow.CommentConnections = strCommentConnections
                    gDocument.Changed()
                End If
                ' Workflow info text from rtWorkflowInfo is kept only for entries that are not
                ' groups or subgroups.
                If Not (gSelectedWorkflow.Enabled = enumEnabled.eGroup) And Not (gSelectedWorkflow.Enabled = enumEnabled.eSubgroup) Then
                    If gSelectedWorkflow.ScriptInfo <> frmMain.rtWorkflowInfo.Text Then
                        gSelectedWorkflow.ScriptInfo = frmMain.rtWorkflowInfo.Text
                        gDocument.Changed()
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure is reported in a message box; whatever was assigned before the failure
            ' stays in gSelectedWorkflow.
            MessageBox.Show(ex.Message, "Save Diagram", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first slot from 1 to CommandsCounter whose iTag equals strTag parsed as a Short,
    ''' or -1 if none matches. With CommandsCounter 0 it returns -1 without parsing. A tag that
    ''' cannot be parsed shows a message box, and the function then returns 0.
    ''' </summary>
    Friend Function GetCommandIndex(ByRef lWorkflow As clsWorkflow, strTag As String) As Int32
        Try
            For i As Int32 = 1 To lWorkflow.CommandsCounter
                If lWorkflow.Commands(i).iTag = [Short].Parse(strTag) Then
                    Return i
                End If
            Next
            Return -1
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetCommandIndex", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when CommandData has content other than MASTER_SEP_5 separators. With no
    ''' content, only the ABORTWORKFLOWTREE command (compared in upper case) counts as set up. Any
    ''' exception is swallowed and the function returns False.
    ''' </summary>
    Friend Function IsSetup(lBox As IconNode) As Boolean
        Try
            If Replace(lBox.CommandData, MASTER_SEP_5, "") = "" Then
                Select Case lBox.Command.ToUpper
                    Case "ABORTWORKFLOWTREE"
                        'Master wrkflw SETUP is ABORTWORKFLOW (on fail)
                        Return True
                    Case Else
                        Return False
                End Select
            End If
            Return True
        Catch
        End Try
    End Function

    Friend Sub LogMessageRemoteControl(strMessage As String, logOption As LogMessageEnum, Optional bForceLog As Boolean = False)
        'Log all the generated messages to a log file

        Try
            ' Lines take the form "[dd-MM-yyyy HH:mm:ss.fff][level][SYS] message", with level 0, 1
            ' or 2; any other LogMessageEnum value gets no level or SYS tag.
            Dim strMsg As String = "[" & DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]"

            Select Case logOption
                Case LogMessageEnum.eNormal
                    strMsg &= "[0][SYS] "
                Case LogMessageEnum.eWarning
                    strMsg &= "[1][SYS] "
                Case LogMessageEnum.eError
                    strMsg &= "[2][SYS] "
            End Select

            ' Allows five attempts with a 250 ms pause after each failure, at most about 1.25 s.
            ' After the fifth failure the message is silently dropped.
            Dim iRetryCount As Int32 = 5
            While True
                Try
                    ' The file is opened in append mode with the system default encoding. Using
                    ' closes it after each line, so another writer can open it next.
                    Using sw As StreamWriter = New StreamWriter(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "rc.log", True, System.Text.Encoding.Default)
                        sw.WriteLine(strMsg & strMessage)
                    End Using
                    Exit While
                Catch Ex As Exception
                    Thread.Sleep(250)
                    iRetryCount -= 1
                    If iRetryCount = 0 Then
                        Exit Sub
                    End If
                End Try
            End While
        Catch
        End Try
    End Sub


    Friend Sub LogMessage(strMessage As String, mStatus As LogMessageEnum, bDoLog As Boolean)
    End Sub

End Module
