' Builds the main window's daemon views and expands placeholders in command strings.
' InitDaemonPages clears and refills the log selector, the daemon navigator and the daemon status
' strip on frmMain. It reads the shared state gConfiguration, gPools, gActiveAccount and
' gRemoteConnected to decide which entries the current account may see. InitDaemonPagesPool
' refills the pool-member navigator from gActivePool the same way. Daemon descriptions come from
' the remote server's "daemoninfo" task when connected to a server other than localhost, and
' otherwise from each service's registry Description. ReplaceCommandInterpreter stands alone and
' repeats substitution passes over a command until a pass changes nothing.
Imports System.Text.RegularExpressions

Partial Module modManagerCommon
    '*****************************************************************************************************
    '* Application level Variables
    '*****************************************************************************************************
    '------------------------------------------------------------------------------------------------------
    '- Routine Name: InitDaemonPages
    '------------------------------------------------------------------------------------------------------
    '- Purpose: This routines initializes the Daemon pages and status indicators
    '-          Next to centralized initializations for Config, and daemonpages it also reads and
    '-          sets all other configuration items for the main Studio configuration
    '-          Finally the routine also enables or disables certain elements from the view depending
    '-          on the operator, administrator or supervisor
    '------------------------------------------------------------------------------------------------------
    Friend Sub InitDaemonPages(ByVal intNumDaemons As Integer, ByVal bRemote As Boolean)
        ' Layout is suspended for the whole rebuild and resumed in the Finally block, so the form
        ' resumes even when building fails part way.
        frmMain.SuspendLayout()
        Try
            Dim bActiveUser As Boolean
            Dim strMethod As String
            With frmMain
                '---------------------------------------------------------------------------------------------------------
                ' Is the current user an administrator or Supervisor?
                '---------------------------------------------------------------------------------------------------------
                bActiveUser = True
                ' The restriction only applies when connected to a server other than localhost.
                ' There, an account that is not flagged Administrator and whose username is not
                ' ADMIN (compared upper-cased) loses the debug and supervisor log entries. With no
                ' active account, bActiveUser stays True.
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    If Not gActiveAccount Is Nothing Then
                        If Not gActiveAccount.Administrator And gActiveAccount.Username.ToUpper <> "ADMIN" Then
                            bActiveUser = False
                        End If
                    End If
                End If
                '---------------------------------------------------------------------------------------------------------
                ' First enable or disable feature for the current user (Admin, Supervisor, Operator.....)
                '---------------------------------------------------------------------------------------------------------
                .statusDaemons.Items.Clear()
                ' The selector is cleared first, so calling this routine again rebuilds the list
                ' rather than appending duplicates. Empty entries are added between groups of
                ' entries.
                .tsSelectLog.Items.Clear()
                .tsSelectLog.Items.Add(" ")
                .tsSelectLog.Items.Add("@All.log")
                .tsSelectLog.Items.Add("@System")
                If bActiveUser Then .tsSelectLog.Items.Add("@Debug")
                .tsSelectLog.Items.Add("@Active Workflow Overview")
                If bActiveUser Then
                    .tsSelectLog.Items.Add("")
                    .tsSelectLog.Items.Add("@Supervisor")
                    .tsSelectLog.Items.Add("@Remote Control")
                    .tsSelectLog.Items.Add("@Syslog Daemon")
                End If
                '-----------------------------------------------------------------------------------------------------
                ' Then do the remaining naviagtor and pool memberships
                '-----------------------------------------------------------------------------------------------------
                .navDaemons.Pages.Clear()

                ' First add the Other page
                Dim tmppage = New ComponentFactory.Krypton.Navigator.KryptonPage
                ' The Other page is added right after the pages are cleared, so it always comes
                ' before any pool or daemon page.
                tmppage.Text = "Other"
                tmppage.ToolTipStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
                tmppage.ToolTipTitle = "Other Configuration"
                tmppage.ToolTipBody = ""
                tmppage.Visible = True
                tmppage.StateCommon.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                tmppage.StateSelected.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                .navDaemons.Pages.Add(tmppage)
                '-------------------------------------------------------------------------------------------------------------
                If gConfiguration.DaemonPooling Then
                    ' strMethod starts with a colon so that every daemon number later collected
                    ' from a pool can be found as ":n:". The daemon loop below uses it to skip
                    ' daemons already shown under a pool.
                    .tsSelectLog.Items.Add("")
                    strMethod = ":"
                    For Each pitem As clsPool In gPools
                        ' First check if pool is limited to use by users that are not admins but having rights
                        '-------------------------------------------------------------------------------------------------
                        bActiveUser = True
                        ' This per-pool check differs from the one above because the Administrator
                        ' flag is not consulted. Remotely, any account not named ADMIN sees the
                        ' pool only if the pool name exactly matches a non-empty, colon-separated
                        ' entry in AuthorizedDaemons. bActiveUser is reset for every pool, so the
                        ' result for one pool does not carry over to the next.
                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            If Not gActiveAccount Is Nothing AndAlso gActiveAccount.Username.ToUpper <> "ADMIN" Then
                                bActiveUser = False
                                Dim sarray() As String
                                Dim svar As String
                                sarray = gActiveAccount.AuthorizedDaemons.Split(":")
                                For Each svar In sarray
                                    If svar <> "" Then
                                        If svar = pitem.varName Then
                                            bActiveUser = True : Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If
                        '------------------------------------------------------------------------------------------------
                        If bActiveUser Then
                            tmppage = New ComponentFactory.Krypton.Navigator.KryptonPage
                            tmppage.Text = pitem.varName
                            ' The title shows the remote server only when the caller passed
                            ' bRemote and the server is not localhost. The user checks above use
                            ' gRemoteConnected instead.
                            If bRemote And frmMain.lRemoteServer <> "localhost" Then
                                tmppage.ToolTipTitle = pitem.varName & " (" & .lRemoteServer & ")"
                            Else
                                tmppage.ToolTipTitle = pitem.varName
                            End If
                            ' The count shown is the number of colon-separated segments minus one.
                            ' For example, "1:2:" splits into "1", "2" and "" and gives " (2)", so
                            ' the tab reads "Name (2)".
                            tmppage.Text += " (" & (pitem.varDaemons.Split(":").Length - 1).ToString & ")"
                            tmppage.StateCommon.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                            tmppage.StateSelected.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                            .navDaemons.Pages.Add(tmppage)
                            ' Only pools visible to this user add their daemons here. Daemons of
                            ' hidden pools are not in strMethod, so they get their own page in the
                            ' loop below.
                            strMethod += pitem.varDaemons
                            .tsSelectLog.Items.Add("Pool: " & pitem.varName)
                        End If
                    Next
                    '-------------------------------------------------------------------------------------------------------
                    ' Setup Statusiindicators and Roving Daemon indicators
                    '-------------------------------------------------------------------------------------------------------
                    ' Automatic status label creator 
                    For i As Integer = 1 To intNumDaemons
                        ' Horizonal
                        Dim lblStatus As New ToolStripStatusLabel
                        ' PadLeft gives at least two digits: 7 becomes "#07", while 12 and 123
                        ' stay unpadded.
                        lblStatus.Text = "#" + i.ToString.PadLeft(2, "0")
                        lblStatus.BorderSides = ToolStripStatusLabelBorderSides.All
                        lblStatus.BorderStyle = Border3DStyle.Etched
                        lblStatus.Margin = New Padding(1, 0, 0, 0)
                        If bRemote And frmMain.lRemoteServer <> "localhost" Then
                            ' RemoteAlive is checked before each remote call. If it fails,
                            ' RemoteDie is called and the label keeps no tooltip.
                            If RemoteAlive() Then
                                lblStatus.ToolTipText = frmMain.server.Task(frmMain.serverSessionID, "daemoninfo", {i.ToString})
                            Else
                                RemoteDie()
                            End If
                        Else
                            ' The service key name uses the unpadded number, for example
                            ' ServiceName & "7". The third argument is only the default text shown
                            ' when the Description value is absent. If the key itself is missing,
                            ' GetValue yields Nothing and ToString throws. The empty Catch absorbs
                            ' that and leaves the tooltip unset.
                            Try
                                ' In daemon mode read the Description Registry entry in order to test if the running software formats the ServiceName correctly
                                lblStatus.ToolTipText = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & i.ToString, "Description", gInfo.ServiceName & " Daemon #" + i.ToString.PadLeft(2, "0")).ToString
                            Catch ex As Exception
                            End Try
                        End If
                        ' One status label is added for every daemon number, whether or not the
                        ' daemon also gets its own page.
                        frmMain.statusDaemons.Items.Add(lblStatus)
                        ' A daemon gets its own page only when it is not in any visible pool. With
                        ' strMethod ":1:2:", daemon 2 is found as ":2:" and skipped, while daemon
                        ' 3 gets a page.
                        If Not strMethod.Contains(":" & i.ToString & ":") Then
                            tmppage = New ComponentFactory.Krypton.Navigator.KryptonPage
                            If bRemote And frmMain.lRemoteServer <> "localhost" Then
                                tmppage.Text = "R#" & i.ToString.PadLeft(2, "0")
                                tmppage.ToolTipTitle = "Remote Daemon#" & i.ToString.PadLeft(2, "0") & " (" & .lRemoteServer & ")"
                                If RemoteAlive() Then
                                    tmppage.ToolTipBody = frmMain.server.Task(frmMain.serverSessionID, "daemoninfo", {i.ToString})
                                Else
                                    RemoteDie()
                                End If
                            Else
                                ' Local pages are titled "Daemon#03" style, because the title
                                ' reuses the page text.
                                tmppage.Text = "#" & i.ToString.PadLeft(2, "0")
                                tmppage.ToolTipTitle = "Daemon" + tmppage.Text
                                ' This uses the same registry lookup as the status label. A
                                ' failure leaves the body empty, but the page is still added.
                                Try
                                    tmppage.ToolTipBody = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & i.ToString, "Description", gInfo.ServiceName & " Daemon #" + i.ToString.PadLeft(2, "0")).ToString
                                Catch ex As Exception
                                End Try
                            End If
                            tmppage.ToolTipStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
                            tmppage.StateCommon.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                            tmppage.StateSelected.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                            .navDaemons.Pages.Add(tmppage)
                        End If
                    Next
                    '------------------------------------------------------------------------------------------------------------
                Else
                    ' Setup Statusiindicators and Pages when no pooling 
                    For i As Integer = 1 To intNumDaemons
                        ' Horizonal
                        Dim lblStatus As New ToolStripStatusLabel
                        ' Without pooling, every daemon from 1 to intNumDaemons gets both a status
                        ' label and a navigator page.
                        lblStatus.Text = "#" + i.ToString.PadLeft(2, "0")
                        lblStatus.BorderSides = ToolStripStatusLabelBorderSides.All
                        lblStatus.BorderStyle = Border3DStyle.Etched
                        lblStatus.Margin = New Padding(1, 0, 0, 0)
                        tmppage = New ComponentFactory.Krypton.Navigator.KryptonPage
                        If bRemote And frmMain.lRemoteServer <> "localhost" Then
                            tmppage.Text = "R#" & i.ToString.PadLeft(2, "0")
                            tmppage.ToolTipTitle = "Remote Daemon#" & i.ToString.PadLeft(2, "0") & " (" & .lRemoteServer & ")"
                            If RemoteAlive() Then
                                ' The remote description goes into the page body, and the label
                                ' later copies it.
                                tmppage.ToolTipBody = .server.Task(.serverSessionID, "daemoninfo", {i.ToString})
                            Else
                                RemoteDie()
                            End If
                        Else
                            tmppage.Text = "#" & i.ToString.PadLeft(2, "0")
                            tmppage.ToolTipTitle = "Daemon" + tmppage.Text
                            ' The key name and the fallback text are formed as in the pooled
                            ' branch, so both branches show the same description for a daemon.
                            Try
                                ' In daemon mode read the Description Registry entry in order to test if the running software formats the ServiceName correctly
                                tmppage.ToolTipBody = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & i.ToString, "Description", gInfo.ServiceName & " Daemon #" + i.ToString.PadLeft(2, "0")).ToString
                            Catch ex As Exception
                            End Try
                        End If
                        tmppage.ToolTipStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
                        tmppage.StateCommon.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                        tmppage.StateSelected.Tab.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Dashed
                        .navDaemons.Pages.Add(tmppage)
                        ' The label tooltip mirrors the page body. If the remote or registry
                        ' lookup fails, both stay empty.
                        lblStatus.ToolTipText = tmppage.ToolTipBody
                        frmMain.statusDaemons.Items.Add(lblStatus)
                    Next
                    '------------------------------------------------------------------------------------------------------------
                End If
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                ' Add the Colorinfo Item  (weird in weir around this way to force - since loading with image make the MS compiler go into a deadloop in VS)
                Dim lblInfo As New ToolStripButton
                ' The info button's image is borrowed from a picture box on frmLib rather than
                ' loaded here.
                lblInfo.Image = frmLib.picInfo.Image
                lblInfo.ToolTipText = "Show Color Info"
                lblInfo.Margin = New Padding(0, 5, 0, 0)
                ' Clicking the button opens the colour info dialog through ShowColorInfo.
                AddHandler lblInfo.Click, AddressOf ShowColorInfo
                ' The info button is added after all daemon labels, so it is always the last item
                ' on the status strip.
                frmMain.statusDaemons.Items.Add(lblInfo)
            End With
            ' The workflow context menu is built only after the pages and labels exist, and any
            ' error it raises is reported by the Catch below.
            ManagerContextPopupMenuWorkflows()
        Catch ex As Exception
            ' On an error, the message is shown as a warning, and whatever pages and labels were
            ' already added stay in place.
            MessageBox.Show(ex.Message, "Error in InitDaemonPages", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' This pairs with the SuspendLayout at the start and runs on both success and error.
            frmMain.ResumeLayout()
        End Try
    End Sub
    '--------------------------------------------------------------------
    ' Purpose  : Show Color Info
    '--------------------------------------------------------------------
    Private Sub ShowColorInfo()
        ' The dialog is modal, so the main form waits until it is closed.
        frmColorInfo.ShowDialog()
    End Sub

    '------------------------------------------------------------------------------------------------------
    '- Routine Name: InitDaemonPagesPool
    '------------------------------------------------------------------------------------------------------
    '- Purpose: This routines initializes the Daemon pages and status indicators when switching pools
    '------------------------------------------------------------------------------------------------------
    Private Sub InitDaemonPagesPool()
        Try
            With frmMain
                ' ================================================================================================================
                '--------------------------------------------------------------------------------------------------
                .navPoolMembers.Pages.Clear()
                Dim tmppage = New ComponentFactory.Krypton.Navigator.KryptonPage
                '-------------------------------------------------------------------------------------------------------------
                For Each svar As String In gActivePool.varDaemons.Split(":")
                    ' Empty segments, such as the one after a trailing colon in "1:2:", are
                    ' skipped, so each listed number gives exactly one page.
                    If svar <> "" Then
                        tmppage = New ComponentFactory.Krypton.Navigator.KryptonPage
                        ' Unlike InitDaemonPages, this routine takes no remote flag and relies on
                        ' the global gRemoteConnected.
                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            tmppage.Text = "R#" & svar.PadLeft(2, "0")
                        Else
                            tmppage.Text = "#" & svar.PadLeft(2, "0")
                        End If
                        ' One Try covers both the remote and the registry lookup. On a failure the
                        ' page keeps no tooltip body but is still added.
                        Try
                            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                If RemoteAlive() Then
                                    tmppage.ToolTipBody = .server.Task(.serverSessionID, "daemoninfo", {svar})
                                Else
                                    RemoteDie()
                                End If
                            Else
                                ' Here too the key uses the number as stored, for example "5",
                                ' while the fallback text pads it to "#05".
                                tmppage.ToolTipBody = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & svar, "Description", gInfo.ServiceName & " Daemon #" + svar.PadLeft(2, "0")).ToString
                            End If
                        Catch ex As Exception
                        End Try
                        tmppage.ToolTipStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
                        .navPoolMembers.Pages.Add(tmppage)
                    End If
                Next
                ' The navigator is shown at the end. If an exception stops the loop first, it
                ' keeps its previous visibility.
                .navPoolMembers.Visible = True
            End With
            '------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in InitDaemonPagesPool", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Expands every "&lt;name&gt;" in a command, trying a local variable first, then a shared
    ''' variable, then a built-in date, time or computer-name token. Names that match none of these
    ''' stay in the text unchanged.
    ''' </summary>
    Friend Function ReplaceCommandInterpreter(strCommand As String) As String
        Try
            ' Stop is command is empty or nothing given
            '-------------------------------------------------------------------------------------------------
            If strCommand = "" Then Return ""
            ' Search for <> and resolve them to being either local variables or shared memory variables
            Dim nHashCode As Integer
            Dim nOldHash As String
            Dim svars As New Collection
            Do
                ' The hash of the text is saved at the start of each pass and compared after the
                ' substitutions. The loop stops once a pass leaves the text unchanged, which
                ' happens when only unknown names are left.
                nHashCode = strCommand.GetHashCode
                nOldHash = nHashCode.ToString
                Dim MyMatches As MatchCollection
                ' The pattern takes innermost brackets only, so "<<X>>" first matches "<X>". If X
                ' holds "Y", the text becomes "<Y>", and the next pass resolves that as a name in
                ' its own right.
                MyMatches = Regex.Matches(strCommand, "<[^<>]+>")
                If MyMatches.Count > 0 Then
                    For Each M As Match In MyMatches
                        ' The name is the match without its angle brackets, so "<YYYY>" gives
                        ' "YYYY".
                        Dim strName As String = (M.Value).Substring(1, M.Value.Length - 2)
                        ' The token is escaped so that characters such as "." or "(" in a name
                        ' match literally. Regex.Replace then replaces every occurrence of the
                        ' same token in one step.
                        Dim strVar As String = Regex.Escape(M.Value)
                        '--------------------------------------------------------------------------------------------------------------------
                        If IsLocalUserVar(strName) Then
                            ' It is a local variable that exists
                            strCommand = Regex.Replace(strCommand, strVar, CType(gVariables(strName), clsVariable).varValue.Replace("$", "$$"))
                        ElseIf IsSharedUserVar(strName) Then
                            ' It is a global variable that exists
                            strCommand = Regex.Replace(strCommand, strVar, CType(gVariablesShared(strName), clsVariable).varValue.Replace("$", "$$"))
                        Else
                            ' When it si nor a variable, then it should be a defined function, so convert that function to it's result                        
                            Select Case strName.ToUpper
                                ' Built-in tokens are matched after upper-casing, so "<yyyy>" and
                                ' "<YYYY>" behave the same. Each case reads DateTime.Now
                                ' separately, and MMM uses the current culture's short month name.
                                Case "DD-MMM-YYYY" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("dd-MMM-yyyy"))
                                Case "YYYY-MM-DD" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("yyyy-MM-dd"))
                                Case "DD-MM-YYYY" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("dd-MM-yyyy"))
                                Case "DDMMYYYY" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("ddMMyyyy"))
                                Case "YYYYMMDD" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("yyyyMMdd"))
                                Case "DD" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("dd"))
                                Case "MMM" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("MMM"))
                                Case "DATE_MM" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("MM"))
                                ' "%M" forces the single-letter custom month format, so March
                                ' gives "3" rather than "03".
                                Case "DATE_M" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("%M"))
                                Case "YYYY" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("yyyy"))
                                Case "YY" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("yy"))
                                Case "WEEKNUM" : strCommand = Regex.Replace(strCommand, strVar, GetIso8601WeekOfYear(DateTime.Now).ToString)
                                Case "DAYOFWEEK" : strCommand = Regex.Replace(strCommand, strVar, GetWeekday(DateTime.Now))
                                Case "DAYOFYEAR" : strCommand = Regex.Replace(strCommand, strVar, Now.DayOfYear.ToString)
                                Case "QUARTER" : strCommand = Regex.Replace(strCommand, strVar, DatePart(DateInterval.Quarter, DateTime.Now).ToString)
                                Case "HH:MM:SS" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("HH:mm:ss"))
                                Case "HHMMSS" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("HHmmss"))
                                Case "HH:MM" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("HH:mm"))
                                Case "HH" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("HH"))
                                ' "MM" yields minutes, not the month. The month number comes from
                                ' DATE_MM or DATE_M.
                                Case "MM" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("mm"))
                                Case "SS" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.ToString("ss"))
                                ' Milliseconds are padded to three digits, so 7 becomes "007".
                                Case "MS" : strCommand = Regex.Replace(strCommand, strVar, DateTime.Now.Millisecond.ToString.PadLeft(3, "0"))
                                Case "COMPUTERNAME" : strCommand = Regex.Replace(strCommand, strVar, SystemInformation.ComputerName)

                            End Select
                        End If
                    Next
                End If
                ' This ensure multiple variables are supported when they do not exist and not executea an infinite loop
                '--------------------------------------------------------------------------------------------------------- 
                nHashCode = strCommand.GetHashCode
            Loop Until nHashCode.ToString = nOldHash
            ' After the final pass, the result may still contain "<...>" names that matched
            ' nothing.
            Return strCommand
        Catch ex As Exception

        End Try
        ' This is reached only after an exception and returns the text with the substitutions made
        ' up to that point.
        Return strCommand
    End Function

End Module
