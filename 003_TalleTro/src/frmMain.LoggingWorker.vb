' Refreshes the log viewer pane in the background: each DoWork run decides whether the log source
' has changed, builds an HTML page, and passes it to the myHTML control on the UI thread through
' Me.Invoke. The log comes either from a local file, read through a shared FileStream, or from a
' remote server through server.Task calls (ping, getlogsize, getlog, getstatistics);
' gRemoteConnected and lRemoteServer pick the source. When gSelectLog is "@Active Workflow
' Overview", the page is instead a status table built from daemon statistics strings matched
' against gWorkflows. State shared across runs is _LogUpdating as a re-entry guard, gLastLogSize
' to detect growth, and gLastLogHash to skip redrawing an identical page.
Partial Public Class frmMain
   Inherits System.Windows.Forms.Form

   Private Sub bwLogging_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwLogging.DoWork
      Try
         ' A run already in progress makes this one return at once; the outer Finally still runs
         ' on this exit.
         If _LogUpdating = True Then Exit Sub
         _LogUpdating = True

         ' Work happens only while auto-tail is checked or a one-shot refresh was requested
         ' through _LogRefresh, which is cleared next so that a request triggers a single pass.
         If Not (tsAutoTail.Checked Or _LogRefresh) Then Exit Sub
         _LogRefresh = False

         ' Stays Nothing on the remote path. The Finally below closes the reader and stream only
         ' when they were opened.
         Dim fs As System.IO.FileStream = Nothing
         Dim sr As System.IO.StreamReader = Nothing
         Dim bDoUpdate As Boolean = False

         Try
            ' The overview page has no single log file to measure, so it skips the size check and
            ' is always rebuilt. The hash comparison later prevents identical redraws.
            If Not (gSelectLog = "@Active Workflow Overview") Then
               ' The remote path is taken only when connected to a server whose name is not
               ' "localhost"; a "localhost" connection reads the file directly. The same test
               ' recurs below to pick the source consistently.
               If gRemoteConnected = True And Not (lRemoteServer = "localhost") Then
                  ' A failed ping sets _LogDie and leaves bDoUpdate False, so nothing is redrawn
                  ' on this run.
                  If server.Task(serverSessionID, "ping", Nothing) Then
                     ' The server returns the size as text, so it is compared with gLastLogSize as
                     ' a string. When they differ, the size is fetched a second time and parsed
                     ' into gLastLogSize; a non-numeric reply throws into the inner Catch.
                     If server.Task(serverSessionID, "getlogsize", gLogfile) = gLastLogSize.ToString Then
                        bDoUpdate = False
                     Else
                        gLastLogSize = Long.Parse(server.Task(serverSessionID, "getlogsize", gLogfile))
                        bDoUpdate = True
                     End If
                     ' A remote size of 0 shows the placeholder. bDoUpdate may still be True here,
                     ' so the read further down decides what stays on screen.
                     If gLastLogSize = 0 Then
                        Me.Invoke(New Action(Sub() myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;No logging data available!</b></p></body></html>"))
                     End If
                  Else
                     _LogDie = True
                  End If
               Else
                  If FileExists(gLogfile) Then
                     ' The local file counts as changed only when its byte length differs from the
                     ' last seen length. A file that is rewritten to the same length is not
                     ' redrawn.
                     If (New System.IO.FileInfo(gLogfile)).Length = gLastLogSize Then
                        bDoUpdate = False
                     Else
                        gLastLogSize = (New System.IO.FileInfo(gLogfile)).Length
                        bDoUpdate = True
                     End If
                  Else
                     ' A missing local file shows the placeholder and skips the rebuild, but
                     ' gLastLogSize is not reset.
                     Me.Invoke(New Action(Sub() myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;No logging data available!</b></p></body></html>"))
                     bDoUpdate = False
                  End If
               End If
            Else
               bDoUpdate = True
            End If

            ' Do update
            If bDoUpdate Then
               Dim sWorkflowID As String = ""
               Dim sWorkflowLabel As String = ""
               Dim sCommandLabel As String = ""
               ' Starts as "commandok" and is overwritten per line from sOverride. Only the
               ' log-view branch uses it.
               Dim sCommandType As String = "commandok"
               Dim bAdd As Boolean
               Dim varData As String = ""

               ' Show for current active pools
               If (gSelectLog = "@Active Workflow Overview") Then

                  ' Filled by the overview branch below. The Finally compares its hash with
                  ' gLastLogHash, so on any exit the page shown is either the finished table or
                  ' EmptyStat.
                  Dim varSTAT As New System.Text.StringBuilder("")
                  Try
                     Dim varCurStat As Object
                     Dim sCurStat As String = ""
                     If gRemoteConnected = True And Not (lRemoteServer = "localhost") Then
                        ' Remote server
                        If server.Task(serverSessionID, "ping", Nothing) Then
                           ' With no active pool, only the daemon numbered dInstance is queried.
                           ' With a pool, each name in the colon-separated varDaemons list is
                           ' queried, empty names from doubled or trailing colons are skipped, and
                           ' each result is followed by MASTER_SEP_7, the daemon name, and
                           ' MASTER_SEP_A, so the pieces can be split apart again per daemon.
                           If gActivePool Is Nothing Then
                              sCurStat = server.Task(serverSessionID, "getstatistics", dInstance)
                           Else
                              For Each daemonname As String In gActivePool.varDaemons.Split(":"c)
                                 If Not daemonname = "" Then sCurStat += server.Task(serverSessionID, "getstatistics", daemonname) & MASTER_SEP_7 & daemonname & MASTER_SEP_A
                              Next
                           End If
                        Else
                           _LogDie = True
                        End If
                     Else
                        ' Local server
                        If gActivePool Is Nothing Then
                           ' Locally, the statistics come from the StatInfo value under
                           ' HKLM\Software\<Company>\<ProductNameShort>\Daemon<instance>. A
                           ' missing value returns the "" default, so sCurStat stays empty.
                           varCurStat = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "StatInfo", "")
                           If Not (varCurStat Is Nothing) Then sCurStat = varCurStat.ToString
                        Else
                           For Each daemonname As String In gActivePool.varDaemons.Split(":"c)
                              If Not daemonname = "" Then
                                 varCurStat = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & daemonname, "StatInfo", "")
                                 If Not varCurStat Is Nothing Then sCurStat += varCurStat.ToString & MASTER_SEP_7 & daemonname & MASTER_SEP_A
                              End If
                           Next
                        End If
                     End If
                     Me.Invoke(New Action(Sub() pageLogViewer.TextTitle = "Active Workflow Overview"))

                     ' No statistics at all replaces the page with EmptyStat. The jump skips the
                     ' table markup, but the Finally still renders the result.
                     If sCurStat = "" Then
                        varSTAT = New System.Text.StringBuilder("")
                        varSTAT.Append(EmptyStat)
                        GoTo FinishAllDone
                     End If

                     varSTAT.Append("<html><style>" & _
                                    " table { font-family:Consolas,Courier New;font-size:9pt;color:#000000; }" & _
                                    ".header     { padding: 10px;font-family:Consolas,Segoe UI,Arial;font-size:11pt; background-color: #ebbe09; text-align: center; font-weight: bold; }" & _
                                    ".header2    { font-family:Consolas,Segoe UI,Arial;font-size:10pt; background-color: #f8dd70; font-weight: bold; white-space:nowrap; }" & _
                                    ".logsystem  { background-color: #c0c0ff; color: #000080; white-space:nowrap; vertical-align:top; font-weight:bold; }" & _
                                    ".logactive1 { background-color: #00c000; color: #ffffff; white-space:nowrap; vertical-align:top; }" & _
                                    ".logactive2 { background-color: #ffffff; }" & _
                                    ".logactive3 { background-color: #ffffff; padding: 5px; }" & _
                                    ".logidle1  { background-color: #c0c0c0; color: #808080; white-space:nowrap; vertical-align:top; }" & _
                                    ".logidle2   { background-color: #ffffff; color: #808080; white-space:nowrap; vertical-align:top; }" & _
                                    "</style>" & _
                                    "<body style=""margin: 0;"">")
                     varSTAT.Append("<table width='100%' cellpadding='5' cellspacing='1' bgcolor='#808080'>")
                     ' An exact record of MASTER_SEP_7 "-2" MASTER_SEP_7 MASTER_SEP_7 splits into
                     ' the fields "", "-2", "", "". Such a record produces a single SYSTEM row
                     ' saying the log buffer is being flushed, in place of workflow rows.
                     If sCurStat = MASTER_SEP_7 & "-2" & MASTER_SEP_7 & MASTER_SEP_7 Then
                        varSTAT.Append("<tr><td width='300' class='header2' align='right'>&nbsp;Name&nbsp;</td><td colspan='2' align='left' class='header2'>Info</td></tr>" & vbCrLf)
                        varSTAT.Append("<tr><td align='right' class='logsystem'>SYSTEM</td><td width='210' align='left' class='logactive2'>Flushing logbuffer ...</td><td align='left' class='logactive2'>on hold</td></tr>" & vbCrLf)
                     Else
                        Dim sCurStats() As String
                        Dim cWorkflow As clsWorkflow
                        If gActivePool Is Nothing Then
                           varSTAT.Append("<tr><td width='50' class='header2' align='center'>ID</td><td width='300' class='header2' align='right'>&nbsp;Name&nbsp;</td><td colspan='2' align='left' class='header2'>Info</td></tr>" & vbCrLf)

                           ' For a single daemon, the fields are: 0 = "id]#[name", 1 = a progress
                           ' count or "-1", 2 = a total, 3 = info text. For example, "12]#[Backup"
                           ' MASTER_SEP_7 "3" MASTER_SEP_7 "10" MASTER_SEP_7 "copying" gives ID 12
                           ' for workflow Backup, with a progress bar from 3 and 10.
                           sCurStats = Split(sCurStat, MASTER_SEP_7, , CompareMethod.Text)
                           For Each cWorkflow In gWorkflows
                              ' A record is used when field 1 is not "-1" or field 0 carries the
                              ' "]#[" separator.
                              If sCurStats(1) <> "-1" Or sCurStats(0).Contains("]#[") Then
                                 ' Group and subgroup entries and workflows whose Enabled value is
                                 ' 0 never get a row. Only the workflow whose Name equals the text
                                 ' after "]#[" is printed.
                                 If cWorkflow.Enabled <> enumEnabled.eSubgroup And _
                                    cWorkflow.Enabled <> enumEnabled.eGroup And _
                                    cWorkflow.Enabled <> 0 Then
                                    If cWorkflow.Name = Split(sCurStats(0), "]#[", , CompareMethod.Text)(1) Then
                                       ' A count of "-1" marks a running workflow with no progress
                                       ' figures, shown as "Busy..." with the workflow's
                                       ' Description. Otherwise CreateQueueProgress draws the
                                       ' counts from fields 1 and 2. A non-numeric count throws,
                                       ' and the Catch shows EmptyStat instead.
                                       If sCurStats(1) = "-1" Then
                                          varSTAT.Append("<tr><td align='center' class='logactive1'>" & System.Web.HttpUtility.HtmlEncode(Split(sCurStats(0), "]#[", , CompareMethod.Text)(0)) & "</td><td align='right' class='logactive1'>" & cWorkflow.Name & "</td><td width='210' align='left' class='logactive2'>Busy...</td><td align='left' class='logactive2'>" & cWorkflow.Description & "</td></tr>" & vbCrLf)
                                       Else
                                          varSTAT.Append("<tr><td align='center' class='logactive1'>" & System.Web.HttpUtility.HtmlEncode(Split(sCurStats(0), "]#[", , CompareMethod.Text)(0)) & "</td><td align='right' class='logactive1'>" & cWorkflow.Name & "</td><td width='210' align='center' valign='top' class='logactive3'>" & CreateQueueProgress(Integer.Parse(sCurStats(1)), Integer.Parse(sCurStats(2))) & "</td><td class='logactive2'>" & System.Web.HttpUtility.HtmlEncode(sCurStats(3)) & "</td></tr>" & vbCrLf)
                                       End If
                                    End If
                                 End If
                              End If
                              ' Cancellation is checked for each workflow; leaving here still runs
                              ' the Finally blocks.
                              If bwLogging.CancellationPending Then Exit Sub
                           Next
                        Else
                           varSTAT.Append("<tr><td width='25' class='header2' align='left'>#</td><td width='50' class='header2' align='center'>ID</td><td width='300' class='header2' align='right'>&nbsp;Workflow&nbsp;</td><td colspan='2' align='left' class='header2'>Info</td></tr>" & vbCrLf)

                           ' In pool mode the string is cut at MASTER_SEP_A into one record per
                           ' daemon. The empty piece after the last separator is skipped. Field 4
                           ' of each record, which follows the statistics fields, fills the "#"
                           ' column.
                           Dim sCurStatsA() As String = Split(sCurStat, MASTER_SEP_A, , CompareMethod.Text)
                           For Each sVal As String In sCurStatsA
                              If Not sVal = "" Then
                                 sCurStats = Split(sVal, MASTER_SEP_7, , CompareMethod.Text)

                                 ' Contains is used here rather than the exact match of the
                                 ' single-daemon case, because each pool record has the daemon
                                 ' name appended after the flush marker.
                                 If sVal.Contains(MASTER_SEP_7 & "-2" & MASTER_SEP_7 & MASTER_SEP_7) Then
                                    varSTAT.Append("<tr><td align='left' class='logsystem'>#" & System.Web.HttpUtility.HtmlEncode(sCurStats(4)) & "</td><td align='center' class='logsystem'></td><td align='right' class='logsystem'>SYSTEM</td><td width='210' align='left' class='logactive2'>Flushing logbuffer ...</td><td align='left' class='logactive2'></td></tr>" & vbCrLf)
                                 ElseIf sCurStats(1) <> "-1" Or sCurStats(0).Contains("]#[") Then

                                    For Each cWorkflow In gWorkflows
                                       If cWorkflow.Enabled <> enumEnabled.eSubgroup And _
                                          cWorkflow.Enabled <> enumEnabled.eGroup And _
                                          cWorkflow.Enabled <> 0 Then
                                          If cWorkflow.Name = Split(sCurStats(0), "]#[", , CompareMethod.Text)(1) Then
                                             If sCurStats(1) = "-1" Then
                                                varSTAT.Append("<tr><td align='left' class='logidle1'>#" & System.Web.HttpUtility.HtmlEncode(sCurStats(4)) & "</td><td align='center' class='logactive1'>" & System.Web.HttpUtility.HtmlEncode(Split(sCurStats(0), "]#[", , CompareMethod.Text)(0)) & "</td><td align='right' class='logactive1'>" & cWorkflow.Name & "</td><td width='210' align='left' class='logactive2'>Busy...</td><td align='left' class='logactive2'>" & cWorkflow.Description & "</td></tr>" & vbCrLf)
                                             Else
                                                varSTAT.Append("<tr><td align='left' class='logidle1'>#" & System.Web.HttpUtility.HtmlEncode(sCurStats(4)) & "</td><td align='center' class='logactive1'>" & System.Web.HttpUtility.HtmlEncode(Split(sCurStats(0), "]#[", , CompareMethod.Text)(0)) & "</td><td align='right' class='logactive1'>" & cWorkflow.Name & "</td><td width='210' align='center' valign='top' class='logactive3'>" & CreateQueueProgress(Integer.Parse(sCurStats(1)), Integer.Parse(sCurStats(2))) & "</td><td class='logactive2'>" & System.Web.HttpUtility.HtmlEncode(sCurStats(3)) & "</td></tr>" & vbCrLf)
                                             End If
                                          End If
                                       End If
                                       If bwLogging.CancellationPending Then Exit Sub
                                    Next

                                 End If
                              End If
                              If bwLogging.CancellationPending Then Exit Sub
                           Next
                        End If
                     End If
                     ' The table is closed only when building finished without a jump or an
                     ' exception.
                     varSTAT.Append("</table></div></body></html>")
FinishAllDone:
                  Catch ex As Exception
                     varSTAT = New System.Text.StringBuilder("")
                     varSTAT.Append(EmptyStat)
                  Finally
                     ' Runs even after an exception, so a failed build replaces the page with
                     ' EmptyStat. The HTML is pushed only when its hash differs from the last page
                     ' shown, in either view, because gLastLogHash is shared with the log view.
                     If (varSTAT.ToString.GetHashCode <> gLastLogHash) Then
                        Me.Invoke(New Action(Sub() myHTML.Text = varSTAT.ToString))
                        gLastLogHash = varSTAT.ToString.GetHashCode
                     End If
                  End Try

               ElseIf FileExists(gLogfile) Or (gRemoteConnected = True And Not (lRemoteServer = "localhost")) Then

                  If gRemoteConnected = True And Not (lRemoteServer = "localhost") Then
                  Else
                     ' FileShare.ReadWrite lets the file be read while another process keeps it
                     ' open for writing.
                     fs = New System.IO.FileStream(gLogfile, System.IO.FileMode.Open, System.IO.FileAccess.Read, IO.FileShare.ReadWrite)
                     sr = New System.IO.StreamReader(fs, System.Text.Encoding.Default)
                  End If
                  ' These flags and labels live across every line of one pass. They carry the
                  ' grouping of workflow, command and system blocks from line to line, and they
                  ' start fresh on each run.
                  Dim lSeekBegin As Long
                  Dim bSkippedline As Boolean
                  Dim bEndWorkflowSpaceNeeded As Boolean
                  Dim bSystemSpaceNeeded As Boolean
                  Dim bSystemHeaderAdded As Boolean
                  Dim bDebugHeaderAdded As Boolean
                  Dim sClass As String = ""
                  Dim sOverride As String = ""
                  Dim varHTML As New System.Text.StringBuilder("")
                  varHTML.Append("<html><head><style>" & _
                                 " html            { width: 2500px; overflow-x: scroll; }" & _
                                 "table           { font-family:Consolas,Courier New; font-size:9pt; color:#000000; width:100%; }" & _
                                 "td              { white-space: nowrap; }" & _
                                 ".logok          { padding:1px;background-color: #ffffff; color: #008000; }" & _
                                 ".logok2         { padding:1px;background-color: #f0f0f0; color: #008000; }" & _
                                 ".logerror       { padding:1px;background-color: #8f0000; color: #ffffff; }" & _
                                 ".logerror2      { padding:1px;background-color: #800000; color: #ffffff; }" & _
                                 ".logwarning     { padding:1px;background-color: #8f8f00; color: #ffffff; }" & _
                                 ".logwarning2    { padding:1px;background-color: #808000; color: #ffffff; }" & _
                                 ".logsystem0     { padding:1px;color: #000080; }" & _
                                 ".logsystem1     { padding:1px;background-color: #8f8f00; color: #ffffff; }" & _
                                 ".logsystem2     { padding:1px;background-color: #8f0000; color: #ffffff; }" & _
                                 ".logsystemdebugsystem  { padding:1px; background-color: #ffffff; color: #731f8d; }" & _
                                 ".logsystemdebugpairing { padding:1px; background-color: #ffffff; color: #a83b00; }" & _
                                 ".logsystemdebugpooling { padding:1px; background-color: #ffffff; color: #425568; }" & _
                                 ".workflow1      { background-color:#949494; color: #ffffff; font-family:Consolas,Segoe UI,Arial; font-weight:bold; font-size:10pt; padding: 4px; border-bottom:solid 5px #808080; border-right:solid 1px #808080; }" & _
                                 ".workflow2      { background-color:#d4d4d4; color: #202020; font-family:Consolas,Segoe UI,Arial; font-weight:bold; font-size:10pt; padding: 4px; border-bottom:solid 5px #808080; }" & _
                                 ".commandsystem  { padding:1px;width:200px; background-color:#c0c0ff; color: #000080; font-family:Consolas,Segoe UI,Arial; text-align:right; font-weight:bold; font-size:9pt; padding-right: 7px; }" & _
                                 ".commandok      { padding:1px;width:200px; background-color:#c0ffc0; color: #008000; font-family:Consolas,Segoe UI,Arial; vertical-align:top; font-weight:bold; font-size:9pt; padding-right: 7px; padding-left: 7px; }" & _
                                 ".commanderror   { padding:1px;width:200px; background-color:#ffc0c0; color: #800000; font-family:Consolas,Segoe UI,Arial; vertical-align:top; font-weight:bold; font-size:9pt; padding-right: 7px; padding-left: 7px; }" & _
                                 ".commandwarning { padding:1px;width:200px; background-color:#ffffc0; color: #808000; font-family:Consolas,Segoe UI,Arial; vertical-align:top; font-weight:bold; font-size:9pt; padding-right: 7px; padding-left: 7px; }" & _
                                 ".commanddebug   { padding:1px;width:200px; background-color:#ffecd5; color: #924f00; font-family:Consolas,Segoe UI,Arial; text-align:right; font-weight:bold; font-size:9pt; padding-right: 7px; }" & _
                                 ".break          { background-color:#d0d0d0; height: 1px; }" & _
                                 "</style></head><body style=""margin:0;"">" & vbCrLf)
                  ' The "HTML Log" view uses a two-column table (command label, message). The
                  ' other view puts each raw line in a single cell.
                  If tsViewType.Text = "HTML Log" Then varHTML.Append("<table cellpadding='0' cellspacing='0' cols='2'>" & vbCrLf) Else varHTML.Append("<table cellpadding='1' cellspacing='0'>" & vbCrLf)

                  If gRemoteConnected = True And Not (lRemoteServer = "localhost") Then
                     ' Remote server
                     If server.Task(serverSessionID, "ping", Nothing) Then
                        ' Both branches send the same getlog request with gLogfile and
                        ' gReadLogsize. The only difference is that _LogInit is cleared after the
                        ' first fetch.
                        If _LogInit Then
                           varData = server.Task(serverSessionID, "getlog", gLogfile, gReadLogsize.ToString)
                           _LogInit = False
                        Else
                           varData = server.Task(serverSessionID, "getlog", gLogfile, gReadLogsize.ToString)
                        End If
                     Else
                        _LogDie = True
                     End If
                     ' An empty reply, which also results when the ping failed and varData stayed
                     ' "", shows the placeholder and ends the pass without parsing.
                     If varData = "" Then
                        Me.Invoke(New Action(Sub() myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;No logging data available!</b></p></body></html>"))
                        GoTo CleanUp
                     End If
                     ' The server replies "_NO_UPDATE_" when there is nothing new, and the pass
                     ' ends without touching the page. Any other text jumps past the local reader,
                     ' whose objects are Nothing on this path, straight into line parsing.
                     If Not varData = "_NO_UPDATE_" Then
                        GoTo SkipLocalReader
                     End If
                     GoTo CleanUp
                  End If

                  ' Read new data 
                  If sr.BaseStream.Length < gReadLogsize Then
                     lSeekBegin = (sr.BaseStream.Length * -1)
                  Else
                     lSeekBegin = (gReadLogsize * -1)
                     bSkippedline = True
                  End If

                  sr.BaseStream.Seek(lSeekBegin, IO.SeekOrigin.End)
                  If bSkippedline Then
                     sr.ReadLine()   ' First entry is mostly incomplete
                  End If

                  ' The file tail and the remote reply both end up in varData, and the same parser
                  ' handles both.
                  varData = sr.ReadToEnd

SkipLocalReader:
                  ' Lines are split on CRLF only. The empty piece after a trailing CRLF matches no
                  ' level and, in the HTML view, no message pattern, so it adds no row there.
                  For Each sLine As String In Split(varData, vbCrLf, , CompareMethod.Text)

                     Dim sLineEx As String = ""
                     Dim sLineBreak As String = ""

                     ' Support for detecting if folded multitreaded entry
                     If System.Text.RegularExpressions.Regex.IsMatch(sLine, "^\[..\]\[.+") Then
                        sLineEx = "#" & System.Text.RegularExpressions.Regex.Replace(sLine, "^\[(..)\].+", "$1") & ":"
                        sLineBreak = "[" & System.Text.RegularExpressions.Regex.Replace(sLine, "^\[(..)\].+", "$1") & "]"
                        sLine = System.Text.RegularExpressions.Regex.Replace(sLine, "^\[(..)\](.+)", "$2")
                     End If
                     bAdd = True

                     ' The level is the bracketed token that follows the first 25 characters. When
                     ' the pattern does not match, Replace returns the whole line, no Case fires,
                     ' bAdd stays True, and sOverride keeps the previous line's value, so
                     ' continuation lines inherit the previous style.
                     Select Case System.Text.RegularExpressions.Regex.Replace(sLine, "(.{25})\[([^\]]+)\].*", "$2")
                        Case "0"    ' No event
                           sOverride = "ok"
                           ' A [SYS] tag right after the level makes the line a system line.
                           ' Level-0 system lines pass only the "System" filter, and ordinary
                           ' level-0 lines pass only "Ok".
                           If System.Text.RegularExpressions.Regex.IsMatch(sLine, "(.{25})\[([0-9])\]\[(SYS)\].*") Then
                              sOverride = "system0"
                              If Not (tsLogFilter.Text = "System") Then bAdd = False
                           Else
                              If Not (tsLogFilter.Text = "Ok") Then bAdd = False
                           End If

                        Case "1"    ' Warning
                           sOverride = "warning"
                           ' System warnings pass the "System" or "Warning" filter. Other warnings
                           ' pass only "Warning".
                           If System.Text.RegularExpressions.Regex.IsMatch(sLine, "(.{25})\[([0-9])\]\[(SYS)\].*") Then
                              sOverride = "system1"
                              If Not (tsLogFilter.Text = "System" Or tsLogFilter.Text = "Warning") Then bAdd = False
                           Else
                              If Not (tsLogFilter.Text = "Warning") Then bAdd = False
                           End If

                        Case "2"    ' Error
                           sOverride = "error"
                           ' System errors pass the "System" or "Error" filter. Other errors pass
                           ' only "Error".
                           If System.Text.RegularExpressions.Regex.IsMatch(sLine, "(.{25})\[([0-9])\]\[(SYS)\].*") Then
                              sOverride = "system2"
                              If Not (tsLogFilter.Text = "System" Or tsLogFilter.Text = "Error") Then bAdd = False
                           Else
                              If Not (tsLogFilter.Text = "Error") Then bAdd = False
                           End If

                        Case "3"    ' Debug
                           ' Debug lines never clear bAdd, so they appear under every filter. A
                           ' debug line without one of the three tags keeps the previous
                           ' sOverride.
                           If System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*\[3\]\[DBG\] \[SYSTEM\].*") Then
                              sOverride = "systemdebugsystem"
                           ElseIf System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*\[3\]\[DBG\] \[PAIRING\].*") Then
                              sOverride = "systemdebugpairing"
                           ElseIf System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*\[3\]\[DBG\] \[POOLING\].*") Then
                              sOverride = "systemdebugpooling"
                           End If

                     End Select

                     ' The "All" filter shows every line whatever the level checks decided.
                     If tsLogFilter.Text = "All" Or bAdd Then

                        ' The prefixes map sOverride onto the stylesheet, so "warning" becomes
                        ' logwarning and commandwarning, and "system1" becomes logsystem1. An
                        ' empty sOverride gives the bare "log" class.
                        sClass = "log" & sOverride
                        sCommandType = "command" & sOverride

                        If tsViewType.Text = "HTML Log" Then
                           ' The first bracketed field of the line becomes the time column.
                           Dim sLineTime As String = System.Text.RegularExpressions.Regex.Replace(sLine, "\[([^\]]+)\].*", "$1")

                           ' Classes beginning with "logsystem", both system and debug, go to the
                           ' System/Debug blocks below. Every other line passes through the
                           ' workflow and command grouping.
                           If Not sClass.StartsWith("logsystem") Then ' ingore ALL system logging, since this is not part of HTML logging

                              ' start or end workflow
                              bSystemHeaderAdded = False
                              ' An ordinary line resets both header flags, so the next run of
                              ' system or debug lines opens a new block with its own header.
                              bDebugHeaderAdded = False

                              '.. workflow: What Workflow ThreadID - Trigger(s)
                              If System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*Start\.Workflow\.(.*)\]") Then
                                 ' From a start or end marker, the third bracketed field becomes
                                 ' the label and the text after "Workflow." up to the final
                                 ' bracket becomes the identifier. The header cell shows the label
                                 ' prefixed by any thread tag such as "#07:".
                                 sWorkflowID = System.Text.RegularExpressions.Regex.Replace(sLine, "^\[[^\]]+\]\[[^\]]+\]\[([^\]]+)\].*(Start|End)\.Workflow\.(.*)\]", "$3")
                                 sWorkflowLabel = System.Text.RegularExpressions.Regex.Replace(sLine, "^\[[^\]]+\]\[[^\]]+\]\[([^\]]+)\].*(Start|End)\.Workflow\.(.*)\]", "$1")
                                 varHTML.Append("<tr><td colspan='2'><table cellpadding='0' cellspacing='0' cols='2' style='border:solid 1px #808080;'><tr><td width='60' align='center' class='workflow1'>[" & System.Web.HttpUtility.HtmlEncode(sLineEx & sWorkflowLabel) & "]</td><td align='left' class='workflow2'>" & System.Web.HttpUtility.HtmlEncode(sWorkflowID) & "</td></tr></table></td></tr>" & vbCrLf)
                                 bEndWorkflowSpaceNeeded = False

                                 ' end workflow
                              ElseIf System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*End\.Workflow\.(.*)\]") Then
                                 sCommandLabel = ""
                                 ' The separator row is added only once between messages, guarded
                                 ' by bSystemSpaceNeeded. The shading toggle on the next line runs
                                 ' whether or not the row was added.
                                 If Not bSystemSpaceNeeded Then varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>") : bSystemSpaceNeeded = True
                                 bEndWorkflowSpaceNeeded = Not bEndWorkflowSpaceNeeded

                                 ' New Start of command
                              ElseIf System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*Start\.(.+)\.[0-9]+\]") Then
                                 ' A numbered marker such as "Start.Copy.3]" gives the label
                                 ' "Copy.3". The label is shown beside the next message row only.
                                 sCommandLabel = System.Text.RegularExpressions.Regex.Replace(sLine, ".*Start\.(.+)\.([0-9]+)\]", "$1.$2")
                                 ' In a single-line If, every colon-joined statement belongs to
                                 ' the condition, so the shading toggle happens only when the
                                 ' separator row is actually added.
                                 If Not bSystemSpaceNeeded Then varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>") : bSystemSpaceNeeded = True : bEndWorkflowSpaceNeeded = Not bEndWorkflowSpaceNeeded

                              ElseIf System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*Start\.(.+)\]") Then
                                 sCommandLabel = System.Text.RegularExpressions.Regex.Replace(sLine, ".*Start\.(.+)\]", "$1")
                                 If Not bSystemSpaceNeeded Then varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>") : bSystemSpaceNeeded = True : bEndWorkflowSpaceNeeded = Not bEndWorkflowSpaceNeeded

                                 ' End of command
                              ElseIf System.Text.RegularExpressions.Regex.IsMatch(sLine, ".*End\.(.+)\.([0-9]+)\]|.*End\.(.+)\]") Then
                                 If Not bSystemSpaceNeeded Then varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>") : bSystemSpaceNeeded = True : bEndWorkflowSpaceNeeded = Not bEndWorkflowSpaceNeeded
                              Else

                                 ' The lookahead accepts only non-empty lines containing none of
                                 ' "[Trigger.", "[Start." or "[End.", so marker lines never become
                                 ' message rows.
                                 If System.Text.RegularExpressions.Regex.IsMatch(sLine, "^((?!\[Trigger\.|\[Start\.|\[End\.).)+$") Then

                                    ' Add self if no parent is added
                                    If Not bEndWorkflowSpaceNeeded Then sClass &= "2"
                                    ' For "@All.log" only the first two bracketed fields are
                                    ' removed, so the third stays visible in the message. Other
                                    ' logs drop three fields and the following space.
                                    If gSelectLog = "@All.log" Then
                                       varHTML.Append("<tr><td align='right' class='" & sCommandType & "'>" & System.Web.HttpUtility.HtmlEncode(sCommandLabel) & "</td><td align='left' class='" & sClass & "'>[" & System.Web.HttpUtility.HtmlEncode(sLineTime) & "] " & System.Web.HttpUtility.HtmlEncode(System.Text.RegularExpressions.Regex.Replace(sLine, "\[[^\]]+\]\[[^\]]+\](\[[^\]]+\] .*)", "$1")) & "</td></tr>" & vbCrLf)
                                    Else
                                       varHTML.Append("<tr><td align='right' class='" & sCommandType & "'>" & System.Web.HttpUtility.HtmlEncode(sCommandLabel) & "</td><td align='left' class='" & sClass & "'>[" & System.Web.HttpUtility.HtmlEncode(sLineTime) & "] " & System.Web.HttpUtility.HtmlEncode(System.Text.RegularExpressions.Regex.Replace(sLine, "\[[^\]]+\]\[[^\]]+\]\[[^\]]+\] (.*)", "$1")) & "</td></tr>" & vbCrLf)
                                    End If

                                    ' The label and the separator guard are cleared, so later
                                    ' messages of the same command have an empty label cell, and
                                    ' the next marker adds a separator again.
                                    sCommandLabel = ""
                                    bSystemSpaceNeeded = False
                                 End If

                              End If

                           Else ' System log

                              ' System and debug lines go through the same marker filter.
                              If System.Text.RegularExpressions.Regex.IsMatch(sLine, "^((?!\[Trigger\.|\[Start\.|\[End\.).)+$") Then

                                 If sClass.Contains("debug") Then

                                    ' The first debug line after ordinary output opens a block: a
                                    ' separator, a blank row, another separator, and a "Debug"
                                    ' label. Later debug lines leave the label cell empty until an
                                    ' ordinary line resets the flag.
                                    If Not bDebugHeaderAdded Then
                                       varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>")
                                       varHTML.Append("<tr><td colspan='2'><br /></td></tr>")
                                       varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>")
                                       varHTML.Append("<tr><td align='right' class='commanddebug'>Debug</td><td align='left' class='" & sClass & "'>[" & System.Web.HttpUtility.HtmlEncode(sLineTime) & "] " & System.Web.HttpUtility.HtmlEncode(System.Text.RegularExpressions.Regex.Replace(sLine, "\[[^\]]+\]\[[^\]]+\]\[[^\]]+\] (.*)", "$1")) & "</td></tr>" & vbCrLf)
                                       bDebugHeaderAdded = True
                                    Else
                                       varHTML.Append("<tr><td class='commanddebug'></td><td align='left' class='" & sClass & "'>[" & System.Web.HttpUtility.HtmlEncode(sLineTime) & "] " & System.Web.HttpUtility.HtmlEncode(System.Text.RegularExpressions.Regex.Replace(sLine, "\[[^\]]+\]\[[^\]]+\]\[[^\]]+\] (.*)", "$1")) & "</td></tr>" & vbCrLf)
                                    End If

                                 Else

                                    ' System lines are grouped the same way under a "System"
                                    ' label, with their own flag, so system and debug blocks can
                                    ' interleave independently.
                                    If Not bSystemHeaderAdded Then
                                       varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>")
                                       varHTML.Append("<tr><td colspan='2'><br /></td></tr>")
                                       varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>")
                                       varHTML.Append("<tr><td align='right' class='commandsystem'>System</td><td align='left' class='" & sClass & "'>[" & System.Web.HttpUtility.HtmlEncode(sLineTime) & "] " & System.Web.HttpUtility.HtmlEncode(System.Text.RegularExpressions.Regex.Replace(sLine, "\[[^\]]+\]\[[^\]]+\]\[[^\]]+\] (.*)", "$1")) & "</td></tr>" & vbCrLf)
                                       bSystemHeaderAdded = True
                                    Else
                                       varHTML.Append("<tr><td class='commandsystem'></td><td align='left' class='" & sClass & "'>[" & System.Web.HttpUtility.HtmlEncode(sLineTime) & "] " & System.Web.HttpUtility.HtmlEncode(System.Text.RegularExpressions.Regex.Replace(sLine, "\[[^\]]+\]\[[^\]]+\]\[[^\]]+\] (.*)", "$1")) & "</td></tr>" & vbCrLf)
                                    End If

                                 End If

                              End If

                           End If
                        Else
                           ' The raw view restores the stripped thread tag in front of the line
                           ' and gives each line one cell styled by its level.
                           varHTML.Append("<tr><td class='" & sClass & "'>" & System.Web.HttpUtility.HtmlEncode(sLineBreak) & System.Web.HttpUtility.HtmlEncode(sLine) & "</td></tr>" & vbCrLf)
                        End If

                     End If

                     ' Cancellation is checked after each line. Leaving here skips the render but
                     ' still closes the reader and clears _LogUpdating.
                     If bwLogging.CancellationPending Then Exit Sub

                  Next

                  ' The closing break row matches the column count of the table chosen earlier.
                  If tsViewType.Text = "HTML Log" Then varHTML.Append("<tr><td class='break'></td><td class='break'></td></tr>") Else varHTML.Append("<tr><td class='break'></td></tr>")
                  ' The empty "findend" element is the anchor that the scroll-to-end call targets
                  ' after each render.
                  varHTML.Append("</table><div id='findend'>&nbsp;</div>")
                  varHTML.Append("</body></html>")

                  ' An identical page is neither reassigned nor scrolled, so the user's scroll
                  ' position holds while the log is unchanged. Both UI calls are marshalled to the
                  ' form's thread because DoWork runs on a worker thread.
                  If varHTML.ToString.GetHashCode <> gLastLogHash Then
                     Me.Invoke(New Action(Sub() myHTML.Text = varHTML.ToString))
                     gLastLogHash = varHTML.ToString.GetHashCode

                     ' Scroll to end
                     Me.Invoke(New Action(Sub() myHTML.ScrollToElement("findend")))
                  End If

               Else

                  ' No valid data
                  Me.Invoke(New Action(Sub() pageLogViewer.TextTitle = "Monitor"))
                  Me.Invoke(New Action(Sub() myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;No logging data available!</b></p></body></html>"))

               End If


            End If

' Reached by normal completion and by the remote-path jumps. An exception or a cancellation exit
' skips it, so bForceLogUpdate keeps its value in those cases.
CleanUp:
            bForceLogUpdate = False

         Catch ex As Exception

         Finally
            ' Only the local path opens these. The reader is closed before its underlying stream.
            If sr IsNot Nothing Then sr.Close()
            If fs IsNot Nothing Then fs.Close()
         End Try
      Catch ex As Exception
      Finally
         ' Runs on every exit path, including the early exits, so _LogUpdating is always released
         ' for the next run.
         MainDoEvents()              ' Stop hanging
         _LogUpdating = False ' Thread free
      End Try

   End Sub

End Class
