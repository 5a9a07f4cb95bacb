''' <summary>
''' Runs a regular expression over either configuration files or today's log files and shows the
''' hits. DoFind is the single entry point for both Find buttons and the Enter key. It either sends
''' one "find" task to a remote server or, locally, calls SearchFile once per file or log folder,
''' stopping at the first that returns False. Configuration hits become list rows whose Tag holds
''' the file path. Log hits build up as HTML table rows in _searchResults, which _LogInit and
''' _LogEnd wrap into a page and highlight. Opening or double-clicking a row hands the selection
''' back to the main form.
''' </summary>
Public Class frmSearch

    ''' <summary>
    ''' Re-entry guard for _Resize: setting a column width raises the width-changed events, which
    ''' call _Resize again.
    ''' </summary>
    Private _isSizing As Boolean = False
    ''' <summary>
    ''' Collects the HTML rows of a logging search. DoFind clears it, and SearchFile appends to it
    ''' once per file or folder, so one run can gather several daemons' results.
    ''' </summary>
    Private _searchResults As String

    ''' <summary>
    ''' Column widths are stored per user under the company and short product name, in the "Config"
    ''' section read back by frmSearch_Load. cmdClose only hides the form, which does not raise
    ''' FormClosing, so widths are saved only on a real close.
    ''' </summary>
    Private Sub frmSearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SearchListCol1width", listResults.Columns(0).Width.ToString)
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SearchListCol2width", listResults.Columns(1).Width.ToString)
    End Sub

    Private Sub frmSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblHeader.Text = gInfo.ProductName & " - Search"

        ' Falls back to 100 and 400 pixels when nothing has been saved yet. A stored value that is
        ' not an integer makes Integer.Parse throw here.
        listResults.Columns(0).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SearchListCol1width", "100"))
        listResults.Columns(1).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SearchListCol2width", "400"))

        ' When connected to a remote server other than localhost, cmSearch is turned off, and
        ' DoFind takes its remote branch under the same test.
        If (gRemoteConnected) And (frmMain.lRemoteServer <> "localhost") Then
            cmSearch.Enabled = False
        End If

        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Makes column 0 fill whatever column 1 and the vertical scrollbar leave free. For example, a
    ''' 900-pixel client area with column 1 at 400 and a 17-pixel scrollbar gives column 0 a width
    ''' of 483.
    ''' </summary>
    Private Sub _Resize()
        Try
            If Not _isSizing Then
                _isSizing = True
                ' Writing this width raises ColumnWidthChanging/Changed, and those handlers call
                ' back here. _isSizing makes the nested call do nothing.
                listResults.Columns(0).Width = Convert.ToInt32(Math.Truncate(listResults.ClientRectangle.Width - listResults.Columns(1).Width - listResults.VScrollBarWidth))
                _isSizing = False
            End If
        Catch
            ' Clears the guard on failure too, so one exception cannot block every later resize.
            _isSizing = False
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Hiding rather than closing keeps the form instance, its results and its options for the
        ' next time it is shown.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' strRE is a regular expression, except in _LogEnd, where it is highlighted as literal text.
    ''' searchAll widens the search from the current daemon or ini file to every file the active
    ''' account may see.
    ''' </summary>
    Private Sub DoFind(strRE As String, searchAll As Boolean)
        Dim searchMode As String, searchInto As String, searchDaemons As String

        ' An empty pattern would match everything. It would also make _LogEnd loop forever,
        ' because IndexOf of an empty string always succeeds, so it is rejected here.
        If strRE = "" Then
            Beep()
            Exit Sub
        End If

        StatusStrip1.Refresh()
        If optLogging.Checked Then
            stLabel.Text = "Searching logging....."
            myHTML.Text =
                "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#196319;'><b>&nbsp;Searching .....</b></p></body></html>"
        Else
            stLabel.Text = "Searching configuration....."
            listResults.Items.Clear()
        End If
        MainCursorBusy()
        ' Repaints before the search, which runs on the UI thread and blocks painting until it
        ' finishes.
        Me.Refresh()

        ' Must be reset, because SearchFile only appends to it.
        _searchResults = ""

        Try
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                ' The server receives flags as strings: "1" for case-sensitive, otherwise "0".
                searchMode = "0"
                If chkMatchCase.Checked Then searchMode = "1"

                ' searchInto is two characters. The first is the scope ("1" for all files), and
                ' the second is the kind ("0" for configuration, "1" for logging). For example,
                ' Find All over logging sends "11".
                searchInto = "0"
                If searchAll Then searchInto = "1"
                If optConfiguration.Checked Then
                    searchInto &= "0"
                Else
                    searchInto &= "1"
                End If

                ' An empty string means no daemon filter, which applies to ADMIN or when no
                ' account is active. Other users send their authorized list wrapped in colons,
                ' such as ":1:3:", so that each entry can be matched as ":n:".
                searchDaemons = ""
                If Not gActiveAccount Is Nothing Then
                    If gActiveAccount.Username.ToUpper <> "ADMIN" Then
                        searchDaemons = ":" & gActiveAccount.AuthorizedDaemons & ":"
                    End If
                End If

                ' One round trip returns the whole result. Configuration results are records
                ' separated by "]#[", while logging results are HTML rows ready to insert into the
                ' table.
                _searchResults = frmMain.server.Task(frmMain.serverSessionID, "find",
                                                     New String() {strRE, dInstance, searchMode, searchInto,
                                                                   searchDaemons})

                If _searchResults <> "" Then
                    If optConfiguration.Checked Then
                        'configuration
                        For Each line As String In Split(_searchResults, "]#[", -1, CompareMethod.Text)
                            If line <> "" Then
                                If optConfiguration.Checked Then
                                    With listResults
                                        .BeginUpdate()

                                        Dim lvi As New ComponentOwl.BetterListView.BetterListViewItem
                                        ' Each record has at least two fields split by
                                        ' MASTER_SEP_7. The first field is the file path, kept in
                                        ' Tag for cmOpenFile and the double-click handler, and the
                                        ' second field fills the description column.
                                        lvi.Tag = Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(0)
                                        lvi.SubItems.Add("")

                                        Dim foundPool As Boolean = False
                                        For Each pool As clsPool In gPools
                                            ' Takes the digits after the last "d" that precedes a
                                            ' dot in the path, so "...d03.ini" gives "03". A pool
                                            ' matches when ":" plus its varDaemons contains
                                            ' ":03:", which needs each number in varDaemons to be
                                            ' followed by a colon. If the pattern does not match,
                                            ' the whole path is tested and no pool matches.
                                            If Not (":" & pool.varDaemons).Contains(":" & System.Text.RegularExpressions.Regex.Replace(Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(0), ".*d([0-9]+)\..+", "$1") & ":") Then
                                                Continue For
                                            End If
                                            lvi.Text = pool.varName
                                            foundPool = True
                                            Exit For
                                        Next
                                        If Not foundPool Then
                                            ' Files outside every pool are labelled with their
                                            ' bare file name.
                                            lvi.Text = IO.Path.GetFileName(Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(0))
                                        End If

                                        lvi.SubItems(1).Text = Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                                        .Items.Add(lvi)
                                        .EndUpdate()
                                    End With
                                End If
                            End If
                        Next
                    Else
                        'logs
                        _LogInit()
                        myHTML.Text &= _searchResults
                        _LogEnd(strRE)
                    End If
                Else
                    myHTML.Text =
                        "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;Search returned no results!!</b></p></body></html>"
                End If

            Else
                If searchAll Then
                    If optConfiguration.Checked Then
                        ' Find All over configuration looks at every *.ini in the startup folder's
                        ' Config directory.
                        Dim dirInfo As New IO.DirectoryInfo(gInfo.StartupDir & "\Config")
                        For Each configfile As IO.FileInfo In dirInfo.GetFiles("*.ini")
                            Dim checkDaemon As Boolean = True
                            If Not gActiveAccount Is Nothing Then
                                If gActiveAccount.Username.ToUpper <> "ADMIN" Then
                                    ' Non-ADMIN users only search files whose daemon number, taken
                                    ' from the name as in the remote branch, appears in their
                                    ' authorized list. ADMIN, or no active account, searches every
                                    ' file.
                                    checkDaemon = (":" & gActiveAccount.AuthorizedDaemons & ":").Contains(":" &
                                                   System.Text.RegularExpressions.Regex.Replace(configfile.Name,
                                                                                                ".*d([0-9]+)\..+", "$1") &
                                                   ":")
                                End If
                            End If

                            If checkDaemon Then
                                ' A False from SearchFile means it has already shown an error, so
                                ' the whole search stops. The Finally block still resets the
                                ' cursor and status.
                                If Not SearchFile(configfile.FullName, strRE) Then
                                    Exit Sub
                                End If
                            End If
                        Next
                    Else
                        If Not gActiveAccount Is Nothing Then
                            If gActiveAccount.Username.ToUpper = "ADMIN" Then
                                ' ADMIN searches every pool's log folder and then Daemon01 through
                                ' DaemonNN, where NN is gInfo.NumDaemons padded to two digits.
                                For Each Pool As clsPool In gPools
                                    If Not SearchFile(Pool.varName, strRE) Then
                                        Exit Sub
                                    End If
                                Next

                                For i As Integer = 1 To gInfo.NumDaemons
                                    If Not SearchFile("Daemon" & i.ToString.PadLeft(2, "0"c), strRE) Then
                                        Exit Sub
                                    End If
                                Next

                            Else
                                ' Wrapping in colons before splitting yields empty entries at the
                                ' ends, which are skipped below.
                                Dim authDaemons() As String = (":" & gActiveAccount.AuthorizedDaemons & ":").Split(":"c)
                                For Each authDaemon As String In authDaemons
                                    If authDaemon = "" Then
                                        Continue For
                                    End If
                                    ' Numeric entries become daemon folder names, so "3" becomes
                                    ' "Daemon03". Other entries are passed unchanged as folder
                                    ' names.
                                    If IsNumeric(authDaemon) Then
                                        authDaemon = "Daemon" & authDaemon.PadLeft(2, "0"c)
                                    End If
                                    If Not SearchFile(authDaemon, strRE) Then
                                        Exit Sub
                                    End If
                                Next
                            End If
                        Else
                            ' With no active account, the search covers the same set as ADMIN.
                            For Each Pool As clsPool In gPools
                                If Not SearchFile(Pool.varName, strRE) Then
                                    Exit Sub
                                End If
                            Next

                            For i As Integer = 1 To gInfo.NumDaemons
                                If Not SearchFile("Daemon" & i.ToString.PadLeft(2, "0"c), strRE) Then
                                    Exit Sub
                                End If
                            Next
                        End If

                    End If
                Else
                    If optConfiguration.Checked Then
                        ' A single Find over configuration searches only the currently loaded ini
                        ' file.
                        If Not SearchFile(gInifile, strRE) Then
                            Exit Sub
                        End If

                    Else
                        ' A single Find over logging uses the active pool's folder when a pool is
                        ' selected, otherwise the current daemon, so dInstance "7" gives
                        ' "Daemon07".
                        Dim daemonName As String = "Daemon" & dInstance.PadLeft(2, "0"c)
                        If Not gActivePool Is Nothing Then
                            daemonName = gActivePool.varName
                        End If
                        If Not SearchFile(daemonName, strRE) Then
                            Exit Sub
                        End If
                    End If
                End If

                ' Configuration hits were already added to the list by SearchFile. Only logging
                ' needs the collected HTML rendered here.
                If optLogging.Checked Then
                    If _searchResults <> "" Then
                        _LogInit()
                        myHTML.Text &= _searchResults
                        _LogEnd(strRE)
                    Else
                        myHTML.Text =
                            "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;Search returned no results!!</b></p></body></html>"
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DoFind", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every exit, including the Exit Sub paths. Exceptions that reach the Catch
            ' above end the search after their message is shown.
            MainCursorDefault()
            stLabel.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Searches one configuration file, or one daemon's log folder for today. It returns True when
    ''' it finishes and False after showing an exception, and DoFind uses False to stop the
    ''' remaining files.
    ''' </summary>
    Private Function SearchFile(strFilename As String, strRE As String) As Boolean
        Try
            stLabel.Text = "Searching [" & strFilename & "]....."
            StatusStrip1.Refresh()

            ' Matching ignores case unless Match case is ticked. The same options are used for the
            ' file-level and the line-level tests.
            Dim rOpt As System.Text.RegularExpressions.RegexOptions = System.Text.RegularExpressions.RegexOptions.IgnoreCase
            If chkMatchCase.Checked Then rOpt = System.Text.RegularExpressions.RegexOptions.None

            Dim added As Boolean = False
            If optConfiguration.Checked Then

                'configuration file
                Dim sData As String = GetDecrypted(strFilename)
                If System.Text.RegularExpressions.Regex.IsMatch(sData, strRE, rOpt) Then
                    With listResults
                        .BeginUpdate()

                        Dim lvi As New ComponentOwl.BetterListView.BetterListViewItem
                        lvi.Tag = strFilename

                        Dim foundPool As Boolean = False
                        For Each pool As clsPool In gPools
                            ' The pool lookup is the same as in DoFind's remote branch, applied to
                            ' the local path.
                            If Not (":" & pool.varDaemons).Contains(":" & System.Text.RegularExpressions.Regex.Replace(strFilename, ".*d([0-9]+)\..+", "$1") & ":") Then
                                Continue For
                            End If

                            lvi.Text = pool.varName
                            foundPool = True
                            Exit For
                        Next
                        If Not foundPool Then lvi.Text = IO.Path.GetFileName(strFilename)

                        lvi.SubItems.Add("")
                        lvi.SubItems(1).Text = GetDescription(sData)
                        .Items.Add(lvi)

                        .EndUpdate()
                    End With
                End If

            Else

                'logging files
                Dim sResults As New System.Text.StringBuilder("")
                ' Only today's logs are searched, in LogDirectory\name\year\two-digit
                ' month\two-digit day. For example, month 7 and day 4 become "07\04".
                Dim logDirectory As String = gConfiguration.LogDirectory & "\" & strFilename & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString().PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString().PadLeft(2, "0"c)
                If DirectoryExists(logDirectory) Then
                    For Each logFilename As String In IO.Directory.GetFiles(logDirectory, "*.log")
                        Dim sData As String = IO.File.ReadAllText(logFilename, System.Text.Encoding.Default)
                        ' The whole file is tested first, so files without any hit are skipped
                        ' before the line-by-line pass.
                        If Not System.Text.RegularExpressions.Regex.IsMatch(sData, strRE, rOpt) Then
                            Continue For
                        End If

                        sResults.Append("<tr>")
                        sResults.Append("<td>" & "<a href='file://" & logFilename & "' target='_blank'>" & logFilename & "</a></td>")
                        sResults.Append("</tr>")
                        sResults.Append("<tr>")
                        ' For a file named "...\WF123-abc.log" the label becomes "name:123_abc".
                        ' The three characters after "WF" and the text between the next character
                        ' and the extension are joined with an underscore.
                        sResults.Append("<td class='daemon'>" & strFilename & ":" & System.Text.RegularExpressions.Regex.Replace(logFilename, ".+\\WF(...).(.+)\....", "$1_$2", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "</td>")
                        sResults.Append("</tr>")

                        Dim iLine() As String = IO.File.ReadAllLines(logFilename, System.Text.Encoding.Default)
                        Dim foundStartEnd As Boolean = False
                        ' Reset per file, so each file gets at most one blank spacer row from the
                        ' checks below.
                        added = False
                        For l As Integer = 0 To iLine.Length - 1
                            If System.Text.RegularExpressions.Regex.IsMatch(iLine(l), strRE, rOpt) Then
                                foundStartEnd = False
                                ' Walks back from the hit to find its block. If an "[End." line
                                ' comes first, only the hit line is printed. If "Rejected:" or
                                ' "Processing file:" comes first, nothing is printed. If "[Start."
                                ' comes first, lines from there through the hit are printed and
                                ' the forward pass adds the rest.
                                For sLine As Integer = l - 1 To 0 Step -1
                                    If sLine < 0 Then
                                        Continue For
                                    End If
                                    If iLine(sLine).Contains("[End.") Then
                                        sResults.Append("<tr><td class='" & _getclass(iLine(l)) & "'>" & System.Net.WebUtility.HtmlEncode(iLine(l)) & "</td></tr>")
                                        foundStartEnd = True
                                        sResults.Append("<tr><td>&nbsp;</td></tr>")
                                        Exit For
                                    End If
                                    If iLine(sLine).Contains("Rejected:") Or iLine(sLine).Contains("Processing file:") Then
                                        foundStartEnd = True
                                        Exit For
                                    End If
                                    If iLine(sLine).Contains("[Start.") Then
                                        sResults.Append("<tr><td class='" & _getclass(iLine(sLine)) & "'>" & System.Net.WebUtility.HtmlEncode(iLine(sLine)) & "</td></tr>")
                                        ' Prints the block from the "[Start." line through the
                                        ' matching line. foundStartEnd stays False so the forward
                                        ' loop continues it.
                                        For k As Integer = sLine + 1 To l
                                            sResults.Append("<tr><td class='" & _getclass(iLine(k)) & "'>" & System.Net.WebUtility.HtmlEncode(iLine(k)) & "</td></tr>")
                                        Next
                                        Exit For
                                    End If
                                Next
                                If Not foundStartEnd Then
                                    ' Prints the lines after the hit up to and including the next
                                    ' "[End.". If no "[End." follows, nothing more is added.
                                    For k As Integer = l + 1 To iLine.Length - 1
                                        If iLine(k).Contains("[End.") Then
                                            For i As Integer = l + 1 To k
                                                sResults.Append("<tr><td class='" & _getclass(iLine(i)) & "'>" & System.Net.WebUtility.HtmlEncode(iLine(i)) & "</td></tr>")
                                            Next
                                            Exit For
                                        End If
                                    Next
                                    If Not added Then
                                        sResults.Append("<tr><td>&nbsp;</td></tr>")
                                        added = True
                                    End If
                                End If
                            End If
                        Next
                        ' Guarantees a spacer row after each matching file, even when every hit
                        ' was handled by the backward walk.
                        If Not added Then
                            sResults.Append("<tr><td>&nbsp;</td></tr>")
                            added = True
                        End If
                    Next

                    ' Rows are appended to the shared result only after all files in the folder
                    ' are read.
                    If sResults.Length > 0 Then _searchResults &= sResults.ToString
                End If

            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SearchFile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Replaces myHTML's content with the page head, styles and an open table. Callers append rows
    ''' and then must call _LogEnd to close it. The command* classes are the ones _getclass returns.
    ''' </summary>
    Private Sub _LogInit()
        Try
            myHTML.Text =
                "<html><head><style>" &
                " html            { width: 2500px; overflow-x: scroll; }" &
                "table           { font-family:Consolas,Courier New; font-size:9pt; color:#000000; width:100%; }" &
                "td              { white-space: nowrap; }" &
                ".logok          { padding:1px;background-color: #ffffff; color: #008000; }" &
                ".logok2         { padding:1px;background-color: #f0f0f0; color: #008000; }" &
                ".logerror       { padding:1px;background-color: #8f0000; color: #ffffff; }" &
                ".logerror2      { padding:1px;background-color: #800000; color: #ffffff; }" &
                ".logwarning     { padding:1px;background-color: #8f8f00; color: #ffffff; }" &
                ".logwarning2    { padding:1px;background-color: #808000; color: #ffffff; }" &
                ".logsystem0     { padding:1px;color: #000080; }" &
                ".logsystem1     { padding:1px;background-color: #8f8f00; color: #ffffff; }" &
                ".logsystem2     { padding:1px;background-color: #8f0000; color: #ffffff; }" &
                ".workflow1      { background-color:#949494; color: #f0f0f0; font-family:Consolas,Segoe UI,Arial; font-weight:bold; font-size:10pt; padding: 4px; border-bottom:solid 5px #808080; }" &
                ".workflow2      { background-color:#d4d4d4; color: #202020; font-family:Consolas,Segoe UI,Arial; font-weight:bold; font-size:10pt; padding: 4px; border-bottom:solid 5px #808080; }" &
                ".daemon         { background-color:#d4d4d4; color: #202020; font-family:Consolas,Segoe UI,Arial; font-weight:bold; font-size:10pt; padding: 2px; border:solid 1px #808080; }" &
                ".commandsystem  { padding:1px;width: 150px; background-color:#c0c0ff; color: #000080; font-family:Consolas,Segoe UI,Arial; text-align:right; font-weight:bold; font-size:9pt; padding-right: 7px; }" &
                ".commandok      { padding:1px;width: 150px; background-color:#c0ffc0; color: #008000; font-family:Consolas,Segoe UI,Arial; vertical-align:top; font-weight:bold; font-size:9pt; padding-right: 7px; padding-left: 7px; }" &
                ".commanderror   { padding:1px;width: 150px; background-color:#ffc0c0; color: #800000; font-family:Consolas,Segoe UI,Arial; vertical-align:top; font-weight:bold; font-size:9pt; padding-right: 7px; padding-left: 7px; }" &
                ".commandwarning { padding:1px;width: 150px; background-color:#ffffc0; color: #808000; font-family:Consolas,Segoe UI,Arial; vertical-align:top; font-weight:bold; font-size:9pt; padding-right: 7px; padding-left: 7px; }" &
                ".break          { background-color:#d0d0d0; height: 1px; }" &
                "</style></head><body style=""margin:0;""><table cellpadding='1' cellspacing='0'>"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "LogInit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the table and page opened by _LogInit, then wraps each case-insensitive literal
    ''' occurrence of strFind in a highlight span.
    ''' </summary>
    Private Sub _LogEnd(strFind As String)
        myHTML.Text &= "</table><div id='findend'>&nbsp;</div>" & "</body></html>"

        Dim findSearch As Integer = 0
        findSearch = myHTML.Text.IndexOf(strFind, findSearch, StringComparison.InvariantCultureIgnoreCase)
        Do Until findSearch = -1
            Dim newHTML As String = myHTML.Text.Substring(0, findSearch)
            newHTML &= "<span style=""background-color:black;color:white;"">" & myHTML.Text.Substring(findSearch, strFind.Length) & "</span>"
            newHTML &= myHTML.Text.Substring(findSearch + strFind.Length, myHTML.Text.Length - findSearch - strFind.Length)
            myHTML.Text = newHTML
            ' The next search starts after the text just wrapped, skipping the inserted opening
            ' tag, the match and "</span>". Otherwise the same occurrence would be found and
            ' wrapped again forever.
            findSearch = myHTML.Text.IndexOf(strFind, findSearch + strFind.Length + "<span style=""background-color:black;color:white;"">".Length + "</span>".Length,
                                             StringComparison.InvariantCultureIgnoreCase)
        Loop

    End Sub

    ''' <summary>
    ''' Reads the single character between "][" and "][" in a log line. "0", "1" and "2" give
    ''' commandok, commandwarning and commanderror. Any other value, or a line without that pattern,
    ''' gives plain "command".
    ''' </summary>
    Private Function _getclass(ByVal lLine As String) As String
        Dim lLevel As String = ""
        Select Case System.Text.RegularExpressions.Regex.Replace(lLine, ".+\]\[(.)\]\[.+", "$1")
            Case "0"
                lLevel = "ok"
            Case "1"
                lLevel = "warning"
            Case "2"
                lLevel = "error"
        End Select

        Return "command" & lLevel
    End Function

    ''' <summary>
    ''' Returns what follows "FileScanTitle=" on the first CRLF-separated line containing it,
    ''' ignoring case, so "FileScanTitle=Orders" gives "Orders". Text before the key on that line is
    ''' kept, and the result is "" when no line has the key.
    ''' </summary>
    Private Function GetDescription(ByVal sData As String) As String
        For Each sLine As String In Split(sData, vbCrLf, -1, CompareMethod.Text)
            If System.Text.RegularExpressions.Regex.IsMatch(sLine, "FileScanTitle=", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Return System.Text.RegularExpressions.Regex.Replace(sLine, "FileScanTitle=(.*)", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            End If
        Next

        Return ""
    End Function

    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click
        DoFind(txtSearch.Text, False)
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter runs a single search, the same as the Find button. Marking the key handled stops
        ' the text box from processing it.
        If Asc(e.KeyChar) = 13 Then
            DoFind(txtSearch.Text, False)
            e.Handled = True
        End If
    End Sub

    Private Sub frmSearch_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtSearch.Focus()
    End Sub

    Private Sub cmOpenFile_Click(sender As Object, e As EventArgs) Handles cmOpenFile.Click
        If listResults.SelectedItems.Count > 0 Then
            ' The chosen file is set in gInifile before Reload so the main form loads that file.
            ' dInstance is reset to "0" first.
            dInstance = "0"
            gInifile = listResults.SelectedItems(0).Tag
            Reload(False)
            SelectPageInifile()
            Me.Close()
        End If
    End Sub

    Private Sub cmdREfilter_Click(sender As Object, e As EventArgs) Handles cmdREfilter.Click
        frmTestRE.ShowDialog()
    End Sub

    Private Sub listResults_ColumnWidthChanged(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangedEventArgs) Handles listResults.ColumnWidthChanged
        _Resize()
    End Sub

    Private Sub listResults_ColumnWidthChanging(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangingEventArgs) Handles listResults.ColumnWidthChanging
        _Resize()
    End Sub

    Private Sub listResults_DoubleClick(sender As Object, e As EventArgs) Handles listResults.DoubleClick
        If listResults.SelectedItems.Count > 0 Then
            ' Gets the daemon number from the row's path. Unlike the other lookups, this pattern
            ' needs at least one character before the "d".
            Dim selDaemon As String = System.Text.RegularExpressions.Regex.Replace(listResults.SelectedItems(0).Tag, ".+d([0-9]+)\..+", "$1")
            If selDaemon <> dInstance Then
                Dim daemonFound As Boolean = False
                ' Page 0 is skipped. A daemon page matches when its title starts with the number,
                ' "R#" plus the number, or "#" / "R#" plus the number padded to two digits.
                For i As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                    If frmMain.navDaemons.Pages(i).Text.StartsWith(selDaemon) Or frmMain.navDaemons.Pages(i).Text.StartsWith("R#" & selDaemon) Or frmMain.navDaemons.Pages(i).Text.StartsWith("#" & selDaemon.PadLeft(2, "0"c)) Or frmMain.navDaemons.Pages(i).Text.StartsWith("R#" & selDaemon.PadLeft(2, "0"c)) Then
                        frmMain.navDaemons.SelectedIndex = i
                        daemonFound = True
                        Exit For
                    End If
                Next

                ' A daemon with no page of its own is looked up through its pool, and the pool's
                ' page is selected by name. Every matching pool is tried, so the last one with a
                ' page wins.
                If Not daemonFound Then
                    For Each pool As clsPool In gPools
                        If Not (":" & pool.varDaemons).Contains(":" & selDaemon & ":") Then
                            Continue For
                        End If

                        For i As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                            If frmMain.navDaemons.Pages(i).Text.StartsWith(pool.varName) Or frmMain.navDaemons.Pages(i).Text.StartsWith("R#" & pool.varName) Then
                                frmMain.navDaemons.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    Next
                End If
            End If

            ' Closes whether or not a page was found. When the row's daemon is already dInstance,
            ' nothing is changed.
            Me.Close()
        End If
    End Sub

    Private Sub listResults_MouseDown(sender As Object, e As MouseEventArgs) Handles listResults.MouseDown
        ' cmOpenFile is only usable while a row is selected, because it reads SelectedItems(0).
        If listResults.SelectedItems.Count > 0 Then
            cmOpenFile.Enabled = True
        Else
            cmOpenFile.Enabled = False
        End If
    End Sub

    Private Sub listResults_Resize(sender As Object, e As EventArgs) Handles listResults.Resize
        _Resize()
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        txtSearch.Text = ""
        listResults.Items.Clear()
        myHTML.Text = ""
        chkMatchCase.Checked = False
    End Sub

    Private Sub cmdFindAll_Click(sender As Object, e As EventArgs) Handles cmdFindAll.Click
        DoFind(txtSearch.Text, True)
    End Sub

    Private Sub optConfiguration_CheckedChanged(sender As Object, e As EventArgs) Handles optConfiguration.CheckedChanged
        ' Both radio handlers apply the same rule: the list shows configuration results and
        ' panelLogging shows log results, with exactly one visible.
        listResults.Visible = optConfiguration.Checked
        panelLogging.Visible = optLogging.Checked
    End Sub

    Private Sub optLogging_CheckedChanged(sender As Object, e As EventArgs) Handles optLogging.CheckedChanged
        listResults.Visible = optConfiguration.Checked
        panelLogging.Visible = optLogging.Checked
    End Sub

End Class
