' Turns one workflow record into INI text and appends it to a StringBuilder that the caller owns
' and fills across several calls. Ordinary workflows, subgroups and separators each get their own
' bracketed section of Key=Value lines. Groups instead add one Group= line under a single shared
' [GROUPS] section, which may already be in the buffer. Multi-line values have their line breaks
' swapped for MASTER_SEP constants so each value stays on one line, and command, comment and
' trigger entries pack several fields into one value with those separators. Errors go to a message
' box and are not raised.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Imports QueryADataset
Imports ExportEnterprise.DatasetExport
Imports Oracle.DataAccess.Client
Imports MySql.Data.MySqlClient
Imports GemBox.Spreadsheet
Imports ActiproSoftware.Text
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports ComponentOwl.BetterListView
Imports System.Text.RegularExpressions

Partial Module modManagerCommon

    ''' <summary>
    ''' Appends one workflow's data to fileBuffer. A group edits the text already in the buffer;
    ''' every other kind of entry is added at the end.
    ''' </summary>
    Private Sub Save2Ini(ByRef fileBuffer As StringBuilder, lWorkflow As clsWorkflow)
        Try

            ' eGroup takes the Else branch, which writes a Group= line. Every other Enabled value
            ' gets its own section, starting with a blank line and a bracketed header.
            If lWorkflow.Enabled <> enumEnabled.eGroup Then
                fileBuffer.Append(vbCrLf)
                ' A pending newName wins over Name for the section header. It is cleared right
                ' after use, so a later save with newName still empty writes Name.
                If lWorkflow.newName <> "" Then
                    fileBuffer.Append("[" & lWorkflow.newName & "]" & vbCrLf)
                Else
                    fileBuffer.Append("[" & lWorkflow.Name & "]" & vbCrLf)
                End If
                lWorkflow.newName = ""

                fileBuffer.Append("Description=" & lWorkflow.Description & vbCrLf)
                fileBuffer.Append("CreatedBy=" & lWorkflow.WorkflowCreatedBy & vbCrLf)
                fileBuffer.Append("CreatedDate=" & lWorkflow.WorkflowDate & vbCrLf)
                fileBuffer.Append("WorkflowDescription=" & lWorkflow.WorkflowDescription & vbCrLf)
                fileBuffer.Append("Changes=" & lWorkflow.WorkflowChanges & vbCrLf)
                fileBuffer.Append("ID=" & lWorkflow.ID & vbCrLf)
                fileBuffer.Append("GroupIndex=" & lWorkflow.GroupIndex & vbCrLf)
                fileBuffer.Append("HeaderIndex=" & lWorkflow.HeaderIndex & vbCrLf)
                ' Line breaks in colorInfo become MASTER_SEP_6, so the colour data stays on this
                ' one line.
                fileBuffer.Append("ColorInfo=" & Replace(lWorkflow.colorInfo, vbCrLf, MASTER_SEP_6) & vbCrLf)

                ' A subgroup writes only the shared header keys above plus Expanded and Enabled=5.
                ' It never reaches the trigger, command, diagram or Enabled-code blocks below.
                If lWorkflow.Enabled = enumEnabled.eSubgroup Then
                    If lWorkflow.isExpanded Then
                        fileBuffer.Append("Expanded=1" & vbCrLf)
                    Else
                        fileBuffer.Append("Expanded=0" & vbCrLf)
                    End If
                    fileBuffer.Append("Enabled=5" & vbCrLf)
                Else


                    ' eNewSeparator writes only the header keys and then Enabled=6 from the Select
                    ' below. Every other value, eSeparator included, writes the full body.
                    If lWorkflow.Enabled <> enumEnabled.eNewSeparator Then
                        'save only when none is separator
                        Select Case lWorkflow.Trigger
                            ' Only scheduled and hotfolder triggers write a Trigger key. Any other
                            ' value leaves the key out, and Interval and the rest are still
                            ' written.
                            Case enumTrigger.eScheduled
                                fileBuffer.Append("Trigger=TIME" & vbCrLf)
                            Case enumTrigger.eHotfolder
                                fileBuffer.Append("Trigger=FILE" & vbCrLf)
                        End Select
                        fileBuffer.Append("Interval=" & lWorkflow.Interval & vbCrLf)

                        fileBuffer.Append("Fixed=" & lWorkflow.Fixed & vbCrLf)
                        fileBuffer.Append("RunDays=" & lWorkflow.RunDays & vbCrLf)
                        fileBuffer.Append("RunTime=" & lWorkflow.RunTime & vbCrLf)
                        fileBuffer.Append("ScriptInfo=" & Replace(lWorkflow.ScriptInfo, vbCrLf, MASTER_SEP_6) & vbCrLf)

                        fileBuffer.Append("ScanDirectory=" & lWorkflow.ScanDirectory & vbCrLf)
                        ' Boolean options are stored as 1 or 0, not as True or False.
                        If lWorkflow.UseTimestamp = True Then
                            fileBuffer.Append("UseTimestamp=1" & vbCrLf)
                        Else
                            fileBuffer.Append("UseTimestamp=0" & vbCrLf)
                        End If
                        ' No Case Else, so a TimestampType outside these two values leaves the key
                        ' out. The same holds for the later Selects on TimestampOption,
                        ' ArchiveBitOption, FileSortOrder and RejectedOption.
                        Select Case lWorkflow.TimestampType
                            Case enumTimestamp.CreationDate
                                fileBuffer.Append("TimestampType=CreationDate" & vbCrLf)
                            Case enumTimestamp.ModificationDate
                                fileBuffer.Append("TimestampType=ModificationDate" & vbCrLf)
                        End Select
                        fileBuffer.Append("Timestamp=" & lWorkflow.Timestamp & vbCrLf)
                        Select Case lWorkflow.TimestampOption
                            Case enumTimestampOption.After
                                fileBuffer.Append("TimestampOption=After" & vbCrLf)
                            Case enumTimestampOption.Before
                                fileBuffer.Append("TimestampOption=Before" & vbCrLf)
                            Case enumTimestampOption.Exact
                                fileBuffer.Append("TimestampOption=Exact" & vbCrLf)
                        End Select
                        If lWorkflow.IncludeSubdir = True Then
                            fileBuffer.Append("IncludeSubdir=1" & vbCrLf)
                        Else
                            fileBuffer.Append("IncludeSubdir=0" & vbCrLf)
                        End If
                        If lWorkflow.DirectoryTrigger = True Then
                            fileBuffer.Append("DirectoryTrigger=1" & vbCrLf)
                        Else
                            fileBuffer.Append("DirectoryTrigger=0" & vbCrLf)
                        End If
                        fileBuffer.Append("HotfolderType=" & lWorkflow.HotFolderType & vbCrLf)
                        fileBuffer.Append("RecordsetHandle=" & lWorkflow.RecordsetHandle & vbCrLf)
                        fileBuffer.Append("RecordsetHotfolderColumn=" & lWorkflow.RecordsetHotfolderColumn & vbCrLf)
                        fileBuffer.Append("QueryHandle=" & lWorkflow.QueryHandle & vbCrLf)
                        fileBuffer.Append("QueryHotfolderQuery=" & lWorkflow.QueryHotfolderQuery & vbCrLf)
                        fileBuffer.Append("QueryHotfolderColumn=" & lWorkflow.QueryHotfolderColumn & vbCrLf)
                        If lWorkflow.UseArchiveBit = True Then
                            fileBuffer.Append("UseArchiveBit=1" & vbCrLf)
                        Else
                            fileBuffer.Append("UseArchiveBit=0" & vbCrLf)
                        End If
                        ' RunOnce keeps poolingRunOnce only when Interval is exactly one of the
                        ' two marker strings. With Interval "*ON-STARTUP*" and poolingRunOnce
                        ' True, RunOnce=1 is written. With Interval "60", RunOnce=0 is written
                        ' whatever poolingRunOnce holds.
                        If (lWorkflow.Interval = "*ON-STARTUP*") Or (lWorkflow.Interval = "*ON-SHUTDOWN*") Then
                            If lWorkflow.poolingRunOnce = True Then
                                fileBuffer.Append("RunOnce=1" & vbCrLf)
                            Else
                                fileBuffer.Append("RunOnce=0" & vbCrLf)
                            End If
                        Else
                            fileBuffer.Append("RunOnce=0" & vbCrLf)
                        End If

                        'Exclude, Escalation and ArchiveBit section
                        'ArchiveBit
                        Select Case lWorkflow.ArchiveBitOption
                            Case enumArchiveBitOption.ArchiveBitOn
                                fileBuffer.Append("ArchiveBitOption=1" & vbCrLf)
                            Case enumArchiveBitOption.ArchiveBitOff
                                fileBuffer.Append("ArchiveBitOption=0" & vbCrLf)
                        End Select
                        'FilterFiles
                        If lWorkflow.IncludeHiddenFiles = True Then
                            fileBuffer.Append("IncludeHidden=1" & vbCrLf)
                        Else
                            fileBuffer.Append("IncludeHidden=0" & vbCrLf)
                        End If
                        ' The enum is stored as a short keyword, for example FilenameZA becomes
                        ' NAMED.
                        Select Case lWorkflow.FileSortOrder
                            Case enumFileOrder.OldestFirst
                                fileBuffer.Append("FileOrder=OLDEST" & vbCrLf)
                            Case enumFileOrder.NewestFirst
                                fileBuffer.Append("FileOrder=NEWEST" & vbCrLf)
                            Case enumFileOrder.SmallestFirst
                                fileBuffer.Append("FileOrder=SMALLEST" & vbCrLf)
                            Case enumFileOrder.BiggestFirst
                                fileBuffer.Append("FileOrder=BIGGEST" & vbCrLf)
                            Case enumFileOrder.FilenameAZ
                                fileBuffer.Append("FileOrder=NAMEA" & vbCrLf)
                            Case enumFileOrder.FilenameZA
                                fileBuffer.Append("FileOrder=NAMED" & vbCrLf)
                        End Select
                        fileBuffer.Append("DOSFilter=" & lWorkflow.DOSfilter & vbCrLf)
                        fileBuffer.Append("InputFilter=" & lWorkflow.InputFilter & vbCrLf)

                        'RejectedFiles
                        fileBuffer.Append("RejectFilter=" & lWorkflow.RejectFilter & vbCrLf)
                        ' RejectedOption becomes three separate flags, and exactly one is 1 for
                        ' Skip, Move or Remove. MoveRejectedDirectory is written in every case,
                        ' even when Move is not chosen.
                        Select Case lWorkflow.RejectedOption
                            Case enumRejectedOption.Skip
                                fileBuffer.Append("SkipRejected=1" & vbCrLf)
                                fileBuffer.Append("RemoveRejected=0" & vbCrLf)
                                fileBuffer.Append("MoveRejected=0" & vbCrLf)
                            Case enumRejectedOption.Move
                                fileBuffer.Append("SkipRejected=0" & vbCrLf)
                                fileBuffer.Append("RemoveRejected=0" & vbCrLf)
                                fileBuffer.Append("MoveRejected=1" & vbCrLf)
                            Case enumRejectedOption.Remove
                                fileBuffer.Append("SkipRejected=0" & vbCrLf)
                                fileBuffer.Append("RemoveRejected=1" & vbCrLf)
                                fileBuffer.Append("MoveRejected=0" & vbCrLf)
                        End Select
                        fileBuffer.Append("MoveRejectedDirectory=" & lWorkflow.RejectedDirectory & vbCrLf)
                        ' StableTimer and StopOnError are written with ToString, unlike the 1/0
                        ' booleans around them.
                        fileBuffer.Append("StableTimer=" & lWorkflow.StableTimer.ToString & vbCrLf)
                        'End ArchiveBit

                        'Event Options
                        fileBuffer.Append("StopOnError=" & lWorkflow.StopOnError.ToString & vbCrLf)
                        If lWorkflow.AutoLog = True Then
                            fileBuffer.Append("AutoLog=1" & vbCrLf)
                        Else
                            fileBuffer.Append("AutoLog=0" & vbCrLf)
                        End If
                        If lWorkflow.ProcessLockedFiles Then
                            fileBuffer.Append("ProcessLocked=1" & vbCrLf)
                        Else
                            fileBuffer.Append("ProcessLocked=0" & vbCrLf)
                        End If
                        If lWorkflow.SingleFileHandling Then
                            fileBuffer.Append("SingleFileHandling=1" & vbCrLf)
                        Else
                            fileBuffer.Append("SingleFileHandling=0" & vbCrLf)
                        End If
                        If lWorkflow.AutoTouch Then
                            fileBuffer.Append("AutoTouch=1" & vbCrLf)
                        Else
                            fileBuffer.Append("AutoTouch=0" & vbCrLf)
                        End If
                        fileBuffer.Append("OnErrorWorkflow=" & lWorkflow.OnErrorWorkflow & vbCrLf)
                        If lWorkflow.NoPairing Then
                            fileBuffer.Append("NoPairing=1" & vbCrLf)
                        Else
                            fileBuffer.Append("NoPairing=0" & vbCrLf)
                        End If
                        'End Event Options

                        'End Exclude, Escalation and ArchiveBit section
                        'Main Sequence Commands
                        fileBuffer.Append("RootX=" & lWorkflow.rootX.ToString & vbCrLf)
                        fileBuffer.Append("RootY=" & lWorkflow.rootY.ToString & vbCrLf)
                        fileBuffer.Append("TrackingGroup=" & lWorkflow.TrackingGroup & vbCrLf)
                        fileBuffer.Append("TrackingFlow=" & lWorkflow.TrackingFlow & vbCrLf)
                        fileBuffer.Append("TrackingStep=" & lWorkflow.TrackingStep.ToString & vbCrLf)
                        If lWorkflow.TrackingReportingOnly Then
                            fileBuffer.Append("TrackingReportingOnly=1" & vbCrLf)
                        Else
                            fileBuffer.Append("TrackingReportingOnly=0" & vbCrLf)
                        End If
                        ' Commands are read from index 1 to CommandsCounter, and entries with an
                        ' empty Command are skipped. For example, with a counter of 3 and slot 2
                        ' empty, two Command= lines are written.
                        If lWorkflow.CommandsCounter > 0 Then
                            For xx = 1 To lWorkflow.CommandsCounter
                                If lWorkflow.Commands(xx).Command <> "" Then
                                    ' Each Command line is laid out as Command, SEP_1, Label, then
                                    ' SEP_2 before iTag, Tooltip and Data. Tooltip line breaks
                                    ' become MASTER_SEP_3, so they do not clash with the SEP_2
                                    ' field breaks.
                                    Dim buff2 As String = CStr(lWorkflow.Commands(xx).Command) & MASTER_SEP_1 & CStr(lWorkflow.Commands(xx).Label) & MASTER_SEP_2 & lWorkflow.Commands(xx).iTag.ToString & MASTER_SEP_2
                                    buff2 = buff2 & Replace(CStr(lWorkflow.Commands(xx).Tooltip), vbCrLf, MASTER_SEP_3) & MASTER_SEP_2
                                    ' Any MASTER_SEP_5 inside Data becomes MASTER_SEP_2, so Data's
                                    ' own subfields appear as further SEP_2 fields at the end of
                                    ' the line.
                                    buff2 = buff2 & Replace(CStr(lWorkflow.Commands(xx).Data), MASTER_SEP_5, MASTER_SEP_2)
                                    fileBuffer.Append("Command=" & buff2 & vbCrLf)
                                End If
                            Next
                        End If
                        fileBuffer.Append("Diagram=" & lWorkflow.WorkflowDiagram & vbCrLf)
                        fileBuffer.Append("Connections=" & lWorkflow.WorkflowConnections & vbCrLf)
                        fileBuffer.Append("CommentConnections=" & lWorkflow.CommentConnections & vbCrLf)
                        'End Main Sequence Commands
                        If lWorkflow.Comments IsNot Nothing Then
                            For Each Comment In lWorkflow.Comments
                                ' A comment is dropped if it is marked "*deleted*" or if its
                                ' width or height is exactly 0. A comment placed at x=0 or y=0
                                ' is kept.
                                If (Comment.CommentText <> "*deleted*") And (Comment.lWidth <> 0) And (Comment.lHeight <> 0) Then
                                    ' Int floors each position and size, rounding toward negative
                                    ' infinity. For example, lLeft 12.7 is written as 12 and -2.5
                                    ' as -3. The fields are left, top, width, height, text (line
                                    ' breaks as MASTER_SEP_6), colour, horizontal, vertical and
                                    ' index, all separated by MASTER_SEP_2.
                                    fileBuffer.Append("Comment=" & Int(Comment.lLeft).ToString & MASTER_SEP_2 & Int(Comment.lTop).ToString & MASTER_SEP_2 & Int(Comment.lWidth).ToString & MASTER_SEP_2 & Int(Comment.lHeight).ToString & MASTER_SEP_2 & Replace(Comment.CommentText, vbCrLf, MASTER_SEP_6) & MASTER_SEP_2 & Comment.lColor.ToString & MASTER_SEP_2 & Int(Comment.lHorizontal).ToString & MASTER_SEP_2 & Int(Comment.lVertical).ToString & MASTER_SEP_2 & Comment.lIndex.ToString & vbCrLf)
                                End If
                            Next
                        End If

                        If lWorkflow.Triggers IsNot Nothing Then
                            For Each trigger In lWorkflow.Triggers
                                ' Triggers with an empty Trigger string are skipped. The rest are
                                ' written as Trigger, SEP_1, Label, then SEP_2 before Enabled, the
                                ' floored x and y, and Data. Data is added as it is, with no
                                ' separator swap.
                                If trigger.Trigger <> "" Then
                                    fileBuffer.Append("ExtraTrigger=" & trigger.Trigger & MASTER_SEP_1 & trigger.Label & MASTER_SEP_2 & trigger.Enabled.ToString & MASTER_SEP_2 & Int(trigger.xPos).ToString & MASTER_SEP_2 & Int(trigger.yPos).ToString & MASTER_SEP_2 & trigger.Data & vbCrLf)
                                End If
                            Next
                        End If
                    End If

                    ' Numeric Enabled codes: 0 disabled, 1 enabled, 2 standby, 3 separator, 6 new
                    ' separator. Subgroups wrote 5 earlier, and groups never reach this point. Any
                    ' other value writes no Enabled line.
                    Select Case lWorkflow.Enabled
                        Case enumEnabled.eDisabled
                            fileBuffer.Append("Enabled=0" & vbCrLf)
                        Case enumEnabled.eEnabled
                            fileBuffer.Append("Enabled=1" & vbCrLf)
                        Case enumEnabled.eStandby
                            fileBuffer.Append("Enabled=2" & vbCrLf)
                        Case enumEnabled.eSeparator
                            fileBuffer.Append("Enabled=3" & vbCrLf)
                        Case enumEnabled.eNewSeparator
                            fileBuffer.Append("Enabled=6" & vbCrLf)
                    End Select
                End If
            Else
                'save groups
                Dim iniLines() As String = Split(fileBuffer.ToString, vbCrLf, , vbTextCompare)


                Dim bufferGroup As String = fileBuffer.ToString
                ' Group line: name, colour, index, expanded flag and description, separated by
                ' MASTER_SEP_7. colorInfo gets the same line-break swap to MASTER_SEP_6 used in
                ' workflow sections.
                Dim groupLine As String = "Group=" & lWorkflow.Name & MASTER_SEP_7 & Replace(lWorkflow.colorInfo, vbCrLf, MASTER_SEP_6) & MASTER_SEP_7 & lWorkflow.GroupIndex & MASTER_SEP_7

                ' Integer.Parse throws on a GroupIndex that is not numeric. The Catch then shows
                ' the error and no Group line is written. A negative index skips the view lookup
                ' and counts as expanded.
                If Integer.Parse(lWorkflow.GroupIndex) >= 0 Then
                    ' The expanded flag comes from the live group in frmMain.myView at that index,
                    ' not from isExpanded. So myView must already hold a group at every index from
                    ' 0 up to GroupIndex.
                    If frmMain.myView.Groups(Integer.Parse(lWorkflow.GroupIndex)).IsExpanded Then
                        groupLine &= "1"
                    Else
                        groupLine &= "0"
                    End If
                Else
                    groupLine &= "1"
                End If
                groupLine &= MASTER_SEP_7 & lWorkflow.Description
                ' When a [GROUPS] header already exists, the buffer is cleared and rebuilt line by
                ' line. The new Group line goes straight after the header, so each later group
                ' lands above the ones written before it.
                If bufferGroup.Contains("[GROUPS]") Then
                    fileBuffer.Clear()
                    For Each line As String In iniLines
                        fileBuffer.Append(line & vbCrLf)
                        If line.StartsWith("[GROUPS]") Then
                            fileBuffer.Append(groupLine & vbCrLf)
                        End If
                    Next
                Else
                    ' With no header yet, [GROUPS] is started at the end of the buffer. Any
                    ' workflow section appended later begins with its own blank line and bracket,
                    ' so the group lines stay inside this section.
                    fileBuffer.Append("[GROUPS]" & vbCrLf)
                    fileBuffer.Append(groupLine & vbCrLf)
                End If
            End If
        Catch ex As Exception
            ' The error is shown and not rethrown, so the caller carries on. The buffer may then
            ' hold a partly written section for this workflow.
            MessageBox.Show(ex.Message, "Save2Ini", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
