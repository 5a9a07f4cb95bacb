' Shared helpers for the manager window that work on global state: the workflow list, the variable
' table, the find position and the main form's controls. SaveUsedVariables, UpdateVariables and
' VariableExists track and rename <name> variable tokens in command data, workflow settings and
' ini text. WorkflowExists copies or decrypts an ini file to a temporary file before scanning it
' for a section header. FindString keeps its position in gFindLastStart between calls, so a call
' with bNext False must come before any bNext True call. CheckWebUpdate limits itself to one
' online version check per week, using a date stored in the registry.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Export

Partial Module modManagerCommon

#Region "Variables"

    Private Class copyGroup
        Public groupName As String
        Public groupIndex As String
    End Class

    ''' <summary>
    ''' Colour settings: a background and text colour for each workflow state (default, enabled,
    ''' disabled, standby), and defaults for groups, subgroups and separators; WorkflowRowSameColor
    ''' starts False.
    ''' </summary>
    Friend Class clsConfigManager
        Public WorkflowColorDefault As Color
        Public WorkflowColorDefaultText As Color
        Public WorkflowColorEnabled As Color
        Public WorkflowColorEnabledText As Color
        Public WorkflowColorDisabled As Color
        Public WorkflowColorDisabledText As Color
        Public WorkflowColorStandby As Color
        Public WorkflowColorStandbyText As Color
        Public WorkflowRowSameColor As Boolean = False
        Public defaultColorGroup As Color
        Public defaultColorGroupText As Color
        Public defaultColorSubgroup As Color
        Public defaultColorSubgroupText As Color
        Public defaultColorSeparator As Color
        Public defaultColorSeparatorText As Color
    End Class

    ''' <summary>
    ''' Both fields start as empty strings rather than Nothing, so they can be compared or
    ''' concatenated without a null check.
    ''' </summary>
    Friend Class clsVisualExporterSource
        Public ColumnName As String = ""
        Public ColumnType As String = ""
    End Class

#End Region

    ''' <summary>
    ''' Collects every non-system variable referenced in strData that LocalUserVarTest accepts,
    ''' adding its gVariables entry keyed by the bare name (without angle brackets). Tokens are
    ''' found last-first, and each one is removed from the text after it is handled.
    ''' </summary>
    Private Sub SaveUsedVariables(ByRef usedVariables As Collection, strData As String)
        Try

            ' The pattern's dots do not cross line breaks, so CRLF pairs are flattened first; this
            ' lets one match cover the whole text and makes $1 hold a single token.
            strData = Replace(strData, vbCrLf, "_")

            ' Try to save any variables
            If strData <> "" Then
                ' The greedy leading .* makes the capture the last <...> token in the text.
                ' Example: "copy <A> to <B>" yields "<B>" first; once it is removed, the text is
                ' "copy <A> to " and the next pass yields "<A>".
                While (Regex.IsMatch(strData, ".*(<[^<>]+>).*") = True)
                    Dim varName As String = Regex.Replace(strData, ".*(<[^<>]+>).*", "$1")
                    If Not isSystemVariable(varName) Then
                        If LocalUserVarTest(varName.Substring(1, varName.Length - 2)) Then
                            Try
                                ' A key that is already in the collection throws, and the empty
                                ' Catch ignores it, so each variable is stored once even when
                                ' referenced many times.
                                usedVariables.Add(gVariables(varName.Substring(1, varName.Length - 2)), varName.Substring(1, varName.Length - 2))
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    ' Replace removes every copy of the token, so the loop cannot find it again
                    ' and ends once no <...> remains.
                    strData = Replace(strData, varName, "")
                End While
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SaveUsedVariables", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when the ini file has a line that is exactly "[strName]", ignoring case. A
    ''' missing file gives False. Encrypted files are decrypted into the temporary copy, so the scan
    ''' below always reads plain text.
    ''' </summary>
    Private Function WorkflowExists(strInifile As String, strName As String) As Boolean

        Dim tmpFile As String = Path.GetTempFileName

        Try
            If FileExists(strInifile) Then
                If isEncrypted(strInifile) Then
                    File.WriteAllText(tmpFile, GetDecrypted(strInifile), Encoding.Default)
                Else
                    _FileCopy(strInifile, tmpFile, True)
                End If
                Using objReader As New StreamReader(tmpFile, Encoding.Default)
                    While objReader.Peek() <> -1
                        ' The whole line is compared after upper-casing both sides; a header with
                        ' surrounding spaces or a trailing comment does not match.
                        If "[" & strName.ToUpper & "]" = objReader.ReadLine.ToUpper Then
                            Return True
                        End If
                    End While
                End Using
            End If

            Return False
        Catch ex As Exception
            ' No Return follows the message, so on any error the function falls through and the
            ' caller gets False.
            MessageBox.Show(ex.Message, "WorkflowExists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally also runs after the Return True inside the Using block, so the temporary
            ' copy is deleted on every path.
            If FileExists(tmpFile) Then File.Delete(tmpFile)
        End Try
    End Function

    ''' <summary>
    ''' Matches lines of the form UserDefinedVariable=name followed by MASTER_SEP_2. Requiring the
    ''' separator after the name keeps "A" from matching a variable named "AB". The match is
    ''' case-sensitive, and an empty array gives False.
    ''' </summary>
    Private Function VariableExists(iniData() As String, strVarName As String) As Boolean
        For Each var In iniData
            If CStr(var).StartsWith("UserDefinedVariable=" & strVarName & MASTER_SEP_2) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Highlights the next match by splicing a span into frmMain.myHTML.Text and scrolling to it.
    ''' The search runs over the markup, earlier highlights stay in the text, and gFindLastStart
    ''' carries the position between calls.
    ''' </summary>
    Friend Sub FindString(strFind As String, bNext As Boolean)

        Try
            If strFind = "" Or frmMain.myHTML.Text = "" Then
                Beep()
                Exit Sub
            End If

            If Not bNext Then
                gFindLastStart = 1
            Else
                ' Jumps over the span inserted last time. Its fixed markup is 67 characters, plus
                ' the search text and the digits of its id. Example: "abc" found at 1234 gives
                ' 1234 + 3 + 67 + 4 = 1308, the index just after that "</span>".
                gFindLastStart = gFindLastStart + strFind.Length + 67 + gFindLastStart.ToString.Length
            End If

            ' When the advanced start lies past the end of the text, IndexOf throws, and the Catch
            ' resets the position to 1.
            gFindLastStart = frmMain.myHTML.Text.IndexOf(strFind, gFindLastStart)

            If gFindLastStart <> -1 Then
                Dim strData As String = frmMain.myHTML.Text.Substring(0, gFindLastStart)
                strData += "<span style=""background-color:black;color:white;"" id=""find" & gFindLastStart.ToString & """>" & strFind & "</span>"
                strData += frmMain.myHTML.Text.Substring(gFindLastStart + strFind.Length, frmMain.myHTML.Text.Length - gFindLastStart - strFind.Length)
                frmMain.myHTML.Text = strData
                frmMain.myHTML.ScrollToElement("find" & gFindLastStart.ToString)
            Else
                Beep()
            End If

            ' Only a fresh search goes into the history; stepping with bNext leaves it as it is.
            If Not bNext Then
                UpdateFindHistory(strFind)
            End If

        Catch ex As Exception
            gFindLastStart = 1
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the dropdown newest-first with no duplicates, and capped at 25 entries by dropping the
    ''' oldest. A term that is already listed is not moved to the top.
    ''' </summary>
    Private Sub UpdateFindHistory(strFind As String)
        If Not frmMain.tsLogFind.Items.Contains(strFind) Then
            frmMain.tsLogFind.Items.Insert(0, strFind)
            If frmMain.tsLogFind.Items.Count = 26 Then
                frmMain.tsLogFind.Items.RemoveAt(25)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns a count as a string, or "???" when it cannot be counted. bDirTrigger switches from
    ''' counting files to counting directories, and bIncludeSubdir recurses.
    ''' </summary>
    Friend Function GetNumFiles(strDir As String, bIncludeSubdir As Boolean, bDirTrigger As Boolean, strDOSfilter As String) As String

        Try
            strDir = CommandInterpreter(strDir)
            ' A single trailing ";" is dropped. An empty result from CommandInterpreter makes
            ' Substring throw, and the Catch turns that into "???".
            If strDir.Substring(strDir.Length - 1, 1) = ";" Then
                strDir = strDir.Substring(0, strDir.Length - 1)
            End If

            ' A remaining "<" means a variable did not resolve, and a remaining ";" means several
            ' directories; neither can be counted.
            If strDir.Contains("<") Then Return "???"
            If strDir.Contains(";") Then Return "???"

            If bDirTrigger = True Then
                If bIncludeSubdir Then
                    Return New DirectoryInfo(strDir).GetDirectories(strDOSfilter, SearchOption.AllDirectories).Length.ToString
                Else
                    Return New DirectoryInfo(strDir).GetDirectories(strDOSfilter, SearchOption.TopDirectoryOnly).Length.ToString
                End If
            Else
                If bIncludeSubdir Then
                    Return Directory.GetFiles(strDir, strDOSfilter, SearchOption.AllDirectories).Length.ToString
                Else
                    Return Directory.GetFiles(strDir, strDOSfilter, SearchOption.TopDirectoryOnly).Length.ToString
                End If
            End If

        Catch ex As System.Exception
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' Without bForce, the check runs at most once a week. It downloads a one-line file, compares
    ''' its four-part version with Application.ProductVersion and opens frmUpdate when the web
    ''' version is newer. Errors are shown only when forced.
    ''' </summary>
    Friend Sub CheckWebUpdate(Optional ByVal bForce As Boolean = False)

        Try
            If bForce = False Then
                Dim dtLastCheck As DateTime
                Dim tmpLastCheck As Object = Nothing
                Try
                    ' A missing key makes OpenSubKey return Nothing, and the NullReference is
                    ' swallowed, so that case takes the first-run branch below.
                    tmpLastCheck = My.Computer.Registry.CurrentUser.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", True).GetValue("LastCheck")
                Catch ex As System.Exception

                End Try

                If Not tmpLastCheck Is Nothing Then
                    ' Only the first 10 characters are kept, the length of a dd-MM-yyyy date.
                    If tmpLastCheck.ToString.Length > 10 Then
                        tmpLastCheck = tmpLastCheck.ToString.Substring(0, 10)
                    End If
                    dtLastCheck = Date.ParseExact(tmpLastCheck.ToString, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                Else
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "LastCheck", Format(Date.Now, "dd-MM-yyyy"))
                    ' On first run, today is stored and the last check is backdated 10 days, so
                    ' the 7-day test passes and a check happens now.
                    dtLastCheck = DateAdd(DateInterval.Day, -10, Date.Now)
                End If


                ' DateDiff counts day boundaries: a check 3 days ago gives 3 and exits. Exit Sub
                ' still runs the Finally, which clears the file and restores the cursor.
                If DateDiff(DateInterval.Day, dtLastCheck, Date.Now) < 7 Then
                    Exit Sub
                End If
            End If

            MainCursorBusy()

            If FileExists("c:\" & gInfo.Company & "_" & gInfo.ProductNameShort & ".webupdate") Then
                File.Delete("c:\" & gInfo.Company & "_" & gInfo.ProductNameShort & ".webupdate")
            End If

            My.Computer.Network.DownloadFile(gInfo.WebUpdateCheck, "c:\" & gInfo.Company & "_" & gInfo.ProductNameShort & ".webupdate")
            If FileExists("c:\" & gInfo.Company & "_" & gInfo.ProductNameShort & ".webupdate") Then
                Dim var() As String = System.IO.File.ReadAllLines("c:\" & gInfo.Company & "_" & gInfo.ProductNameShort & ".webupdate")

                If var.Length > 0 Then
                    ' The first line is split at "|". The part after the first ":" in the left
                    ' field is the version. The part after "url:" (any case) in the right field is
                    ' the download address. A missing field throws an index error and goes to the
                    ' Catch.
                    Dim tmp() As String = var(0).Split("|")
                    Dim tmp2() As String = tmp(0).Split(":")
                    gInfo.WebUpdateVersion = tmp2(1)

                    tmp2 = Split(tmp(1), "url:", , CompareMethod.Text)
                    gInfo.WebUpdateUrl = tmp2(1)

                    Dim verCurrent As String = Application.ProductVersion

                    Dim arrVer = verCurrent.Split(".")
                    Dim arrVerWeb = gInfo.WebUpdateVersion.Split(".")

                    ' Both versions must have four numeric parts; otherwise Integer.Parse or the
                    ' indexing throws and the check ends in the Catch.
                    Dim versionCurrent = New Version(Integer.Parse(arrVer(0)), Integer.Parse(arrVer(1)), Integer.Parse(arrVer(2)), Integer.Parse(arrVer(3)))
                    Dim versionWeb = New Version(Integer.Parse(arrVerWeb(0)), Integer.Parse(arrVerWeb(1)), Integer.Parse(arrVerWeb(2)), Integer.Parse(arrVerWeb(3)))
                    If versionWeb > versionCurrent Then
                        Using frmTmp As New frmUpdate
                            frmTmp.ShowDialog()
                        End Using
                    Else
                        If bForce Then
                            MessageBox.Show("There is no update available!", "No Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                    ' Only reached after a full parse and compare; any failure above goes to the
                    ' catch, silent unless forced, and leaves the stored date as it was.
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "LastCheck", Format(Date.Now, "dd-MM-yyyy"))

                End If
            End If


        Catch ex As System.Exception
            If bForce Then
                MessageBox.Show(ex.Message, "CheckWebUpdate", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
            Try
                If FileExists("c:\" & gInfo.Company & "_" & gInfo.ProductNameShort & ".webupdate") Then
                    File.Delete("c:\" & gInfo.Company & "_" & gInfo.ProductNameShort & ".webupdate")
                End If
            Catch ex As Exception
            End Try

            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Renames &lt;strOldName&gt; to &lt;strNewName&gt; in the open diagram's nodes, in every
    ''' workflow's commands, directories, filters and active triggers, and, for shared variables, in
    ''' the other daemons' ini files. It then rebuilds the selected workflow's diagram.
    ''' </summary>
    Friend Sub UpdateVariables(strOldName As String, strNewName As String, varType As UserDefType)
        MainCursorBusy()
        Try
            If strOldName = "" Or strNewName = "" Then
                Exit Sub
            End If

            ' Besides skipping pointless work, this keeps the While loops below from running
            ' forever when the replacement still matches.
            If strOldName = strNewName Then
                Exit Sub
            End If

            frmMessage.lbMessage.Text = "Updating workflows....."
            frmMessage.pbMain.Maximum = gWorkflows.Count + 1
            frmMessage.pbMain.Value = 0
            frmMessage.pbMain.Visible = True
            frmMessage.Show()
            frmMessage.Refresh()

            ' Update all workflows
            With frmMain.diaWorkflow
                For Each node As Object In .Nodes
                    If TypeOf (node) Is IconNode Then
                        While Regex.IsMatch(node.CommandData & "", ".*(<" & strOldName & ">).*")
                            ' The inner Replace reduces the data to the literal "<old>" token. The
                            ' outer call then uses that token as the pattern, replacing every
                            ' occurrence at once.
                            node.CommandData = Regex.Replace(node.CommandData & "", Regex.Replace(node.CommandData & "", ".*(<" & strOldName & ">).*", "$1", RegexOptions.Singleline), "<" & strNewName & ">")
                        End While
                    End If

                    MainDoEvents()
                Next
            End With

            ' Update all workflows
            For Each workflow As clsWorkflow In gWorkflows
                frmMessage.lbData.Text = workflow.Name
                ' The net change is +1 per workflow. With Maximum at count + 1, the final +2
                ' reaches exactly Maximum and never exceeds it.
                frmMessage.pbMain.Value += 2
                frmMessage.pbMain.Value -= 1
                frmMessage.lbData.Refresh()
                frmMessage.pbMain.Refresh()

                ' Update command data
                For i As Integer = 1 To workflow.CommandsCounter
                    While (workflow.Commands(i).Data & "").Contains("<" & strOldName & ">")
                        ' Plain Replace is case-sensitive, unlike the CompareMethod.Text replace
                        ' used for the ini files below.
                        workflow.Commands(i).Data = Replace(workflow.Commands(i).Data & "", "<" & strOldName & ">", "<" & strNewName & ">")
                    End While
                Next

                ' Update workflow data
                While Regex.IsMatch(workflow.ScanDirectory & "", ".*(<" & strOldName & ">).*")
                    workflow.ScanDirectory = Regex.Replace(workflow.ScanDirectory & "", Regex.Replace(workflow.ScanDirectory & "", ".*(<" & strOldName & ">).*", "$1", RegexOptions.Singleline), "<" & strNewName & ">")
                End While
                While Regex.IsMatch(workflow.DOSfilter & "", ".*(<" & strOldName & ">).*")
                    workflow.DOSfilter = Regex.Replace(workflow.DOSfilter & "", Regex.Replace(workflow.DOSfilter & "", ".*(<" & strOldName & ">).*", "$1", RegexOptions.Singleline), "<" & strNewName & ">")
                End While
                While Regex.IsMatch(workflow.InputFilter & "", ".*(<" & strOldName & ">).*")
                    workflow.InputFilter = Regex.Replace(workflow.InputFilter & "", Regex.Replace(workflow.InputFilter & "", ".*(<" & strOldName & ">).*", "$1", RegexOptions.Singleline), "<" & strNewName & ">")
                End While
                While Regex.IsMatch(workflow.RejectFilter & "", ".*(<" & strOldName & ">).*")
                    workflow.RejectFilter = Regex.Replace(workflow.RejectFilter & "", Regex.Replace(workflow.RejectFilter & "", ".*(<" & strOldName & ">).*", "$1", RegexOptions.Singleline), "<" & strNewName & ">")
                End While
                While Regex.IsMatch(workflow.RejectedDirectory & "", ".*(<" & strOldName & ">).*")
                    workflow.RejectedDirectory = Regex.Replace(workflow.RejectedDirectory & "", Regex.Replace(workflow.RejectedDirectory & "", ".*(<" & strOldName & ">).*", "$1", RegexOptions.Singleline), "<" & strNewName & ">")
                End While
                If Not workflow.Triggers Is Nothing Then
                    For i As Integer = 0 To workflow.Triggers.Count - 1
                        ' Trigger slots with an empty Trigger value are skipped.
                        If (workflow.Triggers(i).Trigger & "") <> "" Then
                            While Regex.IsMatch(workflow.Triggers(i).Data & "", ".*(<" & strOldName & ">).*")
                                workflow.Triggers(i).Data = Regex.Replace(workflow.Triggers(i).Data & "", Regex.Replace(workflow.Triggers(i).Data & "", ".*(<" & strOldName & ">).*", "$1", RegexOptions.Singleline), "<" & strNewName & ">")
                            End While
                        End If
                    Next
                End If

                MainDoEvents()
            Next

            If varType = UserDefType.optShared Then
                ' Update in configuration file(s)
                frmMessage.pbMain.Visible = False
                frmMessage.lbMessage.Text = "Updating other daemons..."
                frmMessage.Refresh()
                For Each strIni As String In Directory.GetFiles(gInfo.StartupDir & "\" & GetConfigRemote(False), "*.ini")
                    ' Every ini file in the remote configuration folder is rewritten except this
                    ' instance's own file, which the name test excludes.
                    If Not strIni.Contains(gInfo.ServiceName & dInstance & ".ini") Then
                        frmMessage.lbData.Text = "Configuration: " & Path.GetFileName(strIni)
                        Dim strData As String = GetDecrypted(strIni)
                        strData = Replace(strData, "<" & strOldName & ">", "<" & strNewName & ">", , , CompareMethod.Text)
                        File.WriteAllText(strIni, strData, Encoding.Default)
                        ' The text is written back as plain text first. It is re-encrypted only
                        ' for a non-local remote connection or when access control is on.
                        If (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Or frmMain.mnuOptionsAccessControl.Checked = True Then EncryptFile(strIni)
                    End If
                Next
            End If

            If Not gSelectedWorkflow Is Nothing Then
                ' Rebuilds the diagram from the updated workflow so the view matches the renamed
                ' data.
                LoadDiagram(gSelectedWorkflow, False)
            End If

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "UpdateVariables", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' MainCursorBusy runs before the Try, and this Finally restores it even on the early
            ' Exit Sub paths.
            MessageHide(True)
            frmMessage.pbMain.Visible = False
            frmMessage.lbData.Text = ""
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Delete, Duplicate and Rename need "RW" in tsMainRW. Duplicate and Rename also need exactly
    ''' one selected item. With no workflows, all of them are disabled whatever the selection.
    ''' </summary>
    Friend Sub UpdateWorkflowsMenu()

        Try
            If (frmMain.myView.SelectedItems.Count = 0) Then
                frmMain.mnuWorkflowsDelete.Enabled = False
                frmMain.mnuWorkflowsDuplicate.Enabled = False
                frmMain.mnuWorkflowsRename.Enabled = False
            ElseIf (frmMain.myView.SelectedItems.Count > 1) Then
                frmMain.mnuWorkflowsDelete.Enabled = frmMain.tsMainRW.Text = "RW"
                frmMain.mnuWorkflowsDuplicate.Enabled = False
                frmMain.mnuWorkflowsRename.Enabled = False
            Else
                frmMain.mnuWorkflowsDelete.Enabled = frmMain.tsMainRW.Text = "RW"
                frmMain.mnuWorkflowsDuplicate.Enabled = frmMain.tsMainRW.Text = "RW"
                frmMain.mnuWorkflowsRename.Enabled = frmMain.tsMainRW.Text = "RW"
            End If

            If gWorkflows.Count > 0 Then
                frmMain.mnuWorkflowsDeleteAllWorkflows.Enabled = frmMain.tsMainRW.Text = "RW"
                frmMain.mnuWorkflowsGroupsExpand.Enabled = True
                frmMain.mnuWorkflowsGroupsClose.Enabled = True
            Else
                frmMain.mnuWorkflowsDeleteAllWorkflows.Enabled = False
                frmMain.mnuWorkflowsGroupsExpand.Enabled = False
                frmMain.mnuWorkflowsGroupsClose.Enabled = False
                frmMain.mnuWorkflowsDelete.Enabled = False
                frmMain.mnuWorkflowsDuplicate.Enabled = False
                frmMain.mnuWorkflowsRename.Enabled = False
            End If

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "UpdateWorkflowsMenu", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Sub UpdateEditMenu()

        Try
            ' Cut and Copy are enabled only while the diagram view has focus and something in it
            ' is selected.
            If frmMain.dvWorkflow.Focused = True Then
                If frmMain.diaWorkflow.Selection.Items.Count > 0 Then
                    frmMain.mnuWorkflowCut.Enabled = True
                    frmMain.mnuWorkflowCopy.Enabled = True
                Else
                    frmMain.mnuWorkflowCut.Enabled = False
                    frmMain.mnuWorkflowCopy.Enabled = False
                End If
            Else
                frmMain.mnuWorkflowCut.Enabled = False
                frmMain.mnuWorkflowCopy.Enabled = False
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "UpdateEditMenu", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sorts in place through an ArrayList wrapper and returns the same instance. Any exception,
    ''' such as items that cannot be compared, is swallowed, and the collection is returned
    ''' unsorted.
    ''' </summary>
    Friend Function SortStringCollection(ByVal Col As Collection) As Collection
        Try
            ' Sort the collection through an ArrayList wrapper
            ArrayList.Adapter(Col).Sort()
        Catch ex As System.Exception

        End Try

        ' Return collection, sorted.
        Return Col
    End Function

    Partial Friend Class clsCategory
        ''' <summary>
        ''' Backing fields start as empty strings or Nothing images; MyKey simply reads and writes
        ''' lMyKey.
        ''' </summary>
        Private lCategoryName As String = ""
        Private lIconSmall As Image
        Private lIconLarge As Image
        Private lIconSmallClosed As Image
        Private lMyKey As String = ""

        Public Property MyKey As String
            Get
                Return lMyKey
            End Get

            Set(ByVal value As String)
                lMyKey = value
            End Set
        End Property
    End Class

End Module
