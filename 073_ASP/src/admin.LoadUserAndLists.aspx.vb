' Fills the admin page's controls from the admin database. LoadUser shows one account: its last
' login, role, flow groups, rights flags, file manager settings, layout and server lists. The
' other loaders fill the shared lists (servers, process monitor servers and groups, logging
' servers, tickets) that LoadUser then selects items in. So those loaders must have run before
' LoadUser, or its selections find nothing. Each method opens and closes its own connection, and
' errors are reported through ShowMessage rather than thrown to the caller.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Configuration
Imports System.ServiceProcess
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml.XPath
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.Page
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls.Image


Partial Public Class Admin
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Clears every rights control first and then sets it from the user's row, so nothing from the
    ''' previously shown user carries over. dataSQL does not hold a query here; it holds a label for
    ''' the current step, so an error message tells which step failed.
    ''' </summary>
    Private Sub LoadUser(ByVal strUser As String)

        Dim connAdmin As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing
        Dim dataCmd As New SqlCommand
        Dim dataSQL As String = ""

        ' The outer Try catches errors from every step below and reports them. The Finally block
        ' releases the reader and the connection on every exit path, including the Exit Sub
        ' further down.
        Try
            Try
                ' Reads the last login of the user selected in listUsers, not of strUser. Any
                ' failure, such as no selection or an unknown user, just leaves the text empty.
                litAccountInfo.Text = "Last login: " & Format(System.Web.Security.Membership.GetUser(listUsers.SelectedItem.Text).LastLoginDate, "MMM dd, hh:mm tt")
            Catch ex As Exception
                litAccountInfo.Text = ""
            End Try

            ' The unlock button's visibility is only updated when the setting is exactly "Always".
            ' Otherwise it keeps whatever state it already had.
            If ConfigurationManager.AppSettings("disableSSL") = "Always" Then

                Dim user As MembershipUser
                user = Membership.GetUser(strUser)
                If user IsNot Nothing Then
                    cmdAccountUnlock.Visible = user.IsLockedOut
                End If

            End If

            'security groups
            If System.Web.Security.Roles.GetRolesForUser(strUser).Count > 0 Then
                ' Only the user's first role is shown, because the list holds a single value.
                listSecGroups.Text = System.Web.Security.Roles.GetRolesForUser(strUser)(0)
            Else
                listSecGroups.ClearSelection()
            End If

            'flow groups
            listFlowGroups.ClearSelection()
            connAdmin = New SqlConnection((ConfigurationManager.ConnectionStrings("AdminConnectionString").ConnectionString))
            connAdmin.Open()
            dataCmd = New SqlCommand("SELECT subtype AS name FROM rights WHERE type='groups' AND userid=@userid ORDER BY subtype", connAdmin)
            dataCmd.Parameters.AddWithValue("@userid", strUser)
            dataReader = dataCmd.ExecuteReader()
            While dataReader.Read()
                ' FindByText returns Nothing when the stored group name is not in listFlowGroups.
                ' Setting Selected on it then throws, and the outer Catch ends the whole load.
                listFlowGroups.Items.FindByText(dataReader("name") & "").Selected = True
            End While
            dataReader.Close()

            'deselect rights
            listDaemons.ClearSelection()
            listServers.ClearSelection()
            listTickets.ClearSelection()
            listProcesMonitorServers.ClearSelection()
            listAccountLoggingServers.ClearSelection()
            listPaymentAnalyze.ClearSelection()
            txtPaymentAnalyzeCompanies.Text = ""
            chkEnable.Checked = False
            chkAllowSearch.Checked = False
            chkAllowServices.Checked = False
            chkAllowVault.Checked = False
            chkAllowChangePassword.Checked = False
            chkMonitor.Checked = False
            chkRealtimeLogging.Checked = False
            chkMonitorShowDescription.Checked = False
            chkMonitorShowServer.Checked = False
            chkMonitorShowWorkflow.Checked = False
            chkMonitorShowWorkflowID.Checked = False
            chkAllowProcesMonitor.Checked = False
            chkAllowFileManager.Checked = False
            chkAllowLinks.Checked = False
            ' The row read below re-checks these boxes only if the user has a row in users. A user
            ' without one is shown with all rights off.
            cmdClearDaemons.Enabled = False

            'rights
            dataCmd = New SqlCommand("SELECT * FROM users WHERE userid=@userid ORDER BY userid", connAdmin)
            dataCmd.Parameters.AddWithValue("@userid", strUser)
            dataReader = dataCmd.ExecuteReader()
            If dataReader.Read() Then

                Dim i As Integer
                ' Every sub-tab is enabled once a user row exists.
                For i = 0 To tabMain2.Tabs.Count - 1
                    tabMain2.Tabs(i).Enabled = True
                Next

                ' The bit columns are converted to Boolean implicitly, so a NULL value throws and
                ' ends the load in the Catch block.
                chkEnable.Checked = dataReader("enabled")
                chkAllowTracking.Checked = dataReader("allowtracking")
                chkAllowSearch.Checked = dataReader("allowsearch")
                chkAllowServices.Checked = dataReader("allowservices")
                chkAllowControlServices.Checked = dataReader("allowcontrolservices")
                chkJobTickets.Checked = dataReader("jobtickets")
                chkMonitor.Checked = dataReader("monitor")
                chkRealtimeLogging.Checked = dataReader("realtimelogging")
                chkAllowProcesMonitor.Checked = dataReader("allowprocesmonitor")
                chkAllowFileManager.Checked = dataReader("allowfilemanager")
                chkAllowLinks.Checked = dataReader("allowlinks")
                ' Appending "" turns a DBNull column into an empty string before it is shown.
                txtFMhomedirectory.Text = dataReader("filemanager_homedirectory") & ""
                txtFMusername.Text = dataReader("filemanager_username") & ""
                txtFMpassword.Text = dataReader("filemanager_password") & ""
                txtFMuploaddirectory.Text = dataReader("filemanager_uploaddirectory") & ""
                cmbFMmaxsize.Text = dataReader("filemanager_maxsize") & ""
                chkFMallowUpload.Checked = dataReader("filemanager_allowupload")
                chkFMallowDownload.Checked = dataReader("filemanager_allowdownload")
                txtFMallowedFiletypes.Text = dataReader("filemanager_allowedfiletypes") & ""

                chkAllowVault.Checked = dataReader("vault")
                chkAllowChangePassword.Checked = dataReader("allowchangepassword")
                chkAllowChangePassword.Checked = dataReader("allowchangepassword")
                chkAllowCompost.Checked = dataReader("allowcompost")
                chkAllowPaymentAnalyze.Checked = dataReader("allowpaymentanalyze")

                'layout
                chkUserUseGlobalLayout.Checked = dataReader("useruseglobaliconlayout")
                ' The layout panel is editable only when the user does not follow the global
                ' layout.
                panelLayout.Enabled = Not chkUserUseGlobalLayout.Checked
                cmbUserIconSize.Text = dataReader("usericonsize")
                txtUserNumIcons.Text = dataReader("usernumicons")
                chkUserGroupByCategory.Checked = dataReader("usergroupbycategory")

                'security group
                dataSQL = "usergroup (" & System.Text.RegularExpressions.Regex.Replace((dataReader("usergroup") & "").ToString, "String", "") & ")"
                ' The stored group is matched against listSecGroups only when it contains ": ".
                ' Other values leave the selection made from Roles above.
                If (dataReader("usergroup") & "").ToString.Contains(": ") Then
                    listSecGroups.Items.FindByText(System.Text.RegularExpressions.Regex.Replace((dataReader("usergroup") & "").ToString, "String", "")).Selected = True
                End If

                'user directory
                dataSQL = "userdirectory"
                ' The user directory is kept in session state for use outside this method.
                Session("directory") = dataReader("userdirectory") & ""

                'daemons
                dataSQL = "daemons"
                If dataReader("allowdaemons") & "" <> "" Then
                    ' Appends the raw daemon list plus "admin,", unless the directory already
                    ' mentions admin. For example, directory "d1" with allowdaemons "1:3:" becomes
                    ' "d1,1:3:admin,".
                    If Not Session("directory").ToString.Contains("admin") Then Session("directory") &= "," & dataReader("allowdaemons") & "admin,"
                    Dim strDaemons() As String = (dataReader("allowdaemons") & "").ToString.Split(":"c)
                    Dim a As Integer
                    For a = 0 To strDaemons.Length - 1
                        If Not strDaemons(a) = "" Then
                            ' Daemon numbers are padded to two digits to match the list text. "3"
                            ' selects "Daemon 03", and "12" stays "Daemon 12". The check above
                            ' skips the empty piece left by a trailing colon.
                            listDaemons.Items.FindByText("Daemon " & strDaemons(a).PadLeft(2, "0"c)).Selected = True
                        End If
                    Next
                End If

                'servers
                dataSQL = "server rights"
                If dataReader("allowservers") & "" <> "" Then
                    ' A limit of -1 keeps every piece, so the empty entries are filtered out in
                    ' the loop.
                    Dim strServerArray() As String = Split(dataReader("allowservers") & "", ":", -1, CompareMethod.Text)
                    For Each strServer As String In strServerArray
                        If Not strServer = "" Then
                            Dim liServer As New ListItem(strServer)
                            ' Contains compares the whole ListItem. The new item's text and value
                            ' are both the server name, so it only matches an existing item built
                            ' the same way.
                            If listTickets.Items.Contains(liServer) Then
                                listTickets.Items.FindByText(strServer).Selected = True
                            End If
                        End If
                    Next
                End If

                'monitor
                dataSQL = "monitor"
                ' Line breaks in the stored value are shown as colons, so the text box holds a
                ' single line.
                txtMonitorServers.Text = Replace(dataReader("monitor_servers") & "", vbCrLf, ":")
                If dataReader("monitor_options") & "" <> "" Then
                    ' monitor_options is a positional flag string: server, description, workflow
                    ' and then workflow ID. For example, "1010" checks server and workflow only.
                    ' Each character is converted to Boolean. A value shorter than four characters
                    ' makes Substring throw.
                    chkMonitorShowServer.Checked = (dataReader("monitor_options") & "").ToString.Substring(0, 1)
                    chkMonitorShowDescription.Checked = (dataReader("monitor_options") & "").ToString.Substring(1, 1)
                    chkMonitorShowWorkflow.Checked = (dataReader("monitor_options") & "").ToString.Substring(2, 1)
                    chkMonitorShowWorkflowID.Checked = (dataReader("monitor_options") & "").ToString.Substring(3, 1)
                End If

                'PMservers
                dataSQL = "PMserver rights"
                If dataReader("allowprocesmonitorservers") & "" <> "" Then
                    Dim strServerArray() As String = Split(dataReader("allowprocesmonitorservers") & "", ":", -1, CompareMethod.Text)
                    For Each strServer As String In strServerArray
                        If Not strServer = "" Then
                            Dim liServer As New ListItem(strServer)
                            If listProcesMonitorServers.Items.Contains(liServer) Then
                                listProcesMonitorServers.Items.FindByText(strServer).Selected = True
                            End If
                        End If
                    Next
                End If

                'monitoring servers
                dataSQL = "Monitoring servers"
                If dataReader("monitorservers") & "" <> "" Then
                    Dim strServerArray() As String = Split(dataReader("monitorservers") & "", ":", -1, CompareMethod.Text)
                    For Each strServer As String In strServerArray
                        If Not strServer = "" Then
                            Dim liServer As New ListItem(strServer)
                            If listAccountLoggingServers.Items.Contains(liServer) Then
                                listAccountLoggingServers.Items.FindByText(strServer).Selected = True
                            End If
                        End If
                    Next
                End If

                'links
                dataSQL = "links"
                txtLinks.Text = Replace(dataReader("links") & "", vbCrLf, ":")

                'payment analyze user
                dataSQL = "paymentanalyze"
                ' Empty pieces are not skipped here. They are dropped only because no list item
                ' matches them.
                Dim strArrayKbAnalyzeRange() As String = (dataReader("paymentanalyzeusers") & "").ToString.Split(":"c)
                For Each li As String In strArrayKbAnalyzeRange
                    Dim liPaymentAnalyze As New ListItem(li)
                    If listPaymentAnalyze.Items.Contains(liPaymentAnalyze) Then
                        listPaymentAnalyze.Items.FindByText(li).Selected = True
                    End If
                Next

                dataSQL = "paymentanalyze Companies"
                txtPaymentAnalyzeCompanies.Text = Replace(dataReader("paymentanalyzecompanies") & "", vbCrLf, ":")
            End If

            ' Selects the first entry in listServers. This depends on LoadServersList having added
            ' at least one.
            listServers.SelectedIndex = 0
            dataSQL = "End"

            ' Calls SetEnable(True) only after every step has succeeded. An exception jumps past
            ' it.
            SetEnable(True)
            dataSQL = "Done"
            Exit Sub

        Catch ex As Exception
            ' The step label puts the message in context. For example, a bad options string
            ' reports "monitor: …".
            ShowMessage(dataSQL & ": " & ex.Message, "LOADUSER", True)
        Finally
            ' The reader may already be closed by the steps above, and closing it again here is
            ' harmless.
            If dataReader IsNot Nothing Then dataReader.Close()
            If connAdmin IsNot Nothing Then
                connAdmin.Close()
                connAdmin.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the process monitor lists and disables every server and group action button, so
    ''' nothing is acted on until an item is picked again.
    ''' </summary>
    Private Sub LoadProcesMonitorServers()

        'Load the servers.
        Dim connAdmin As SqlConnection = Nothing
        ' Kept outside the Try so the Finally block can release whatever was opened before a
        ' failure.
        Dim dataReader As SqlDataReader = Nothing
        Dim dataCmd As New SqlCommand
        Try
            connAdmin = New SqlConnection((ConfigurationManager.ConnectionStrings("AdminConnectionString").ConnectionString))
            connAdmin.Open()

            ' The lists are cleared first, so calling this again replaces their contents instead
            ' of adding duplicates.
            listProcesMonitorServers.Items.Clear()
            listPMservers.Items.Clear()
            listPMgroupsServers.Items.Clear()

            cmdPMserverRemove.Enabled = False
            cmdPMserverEdit.Enabled = False
            cmdPMserverRename.Enabled = False
            chkPMserverEnabled.Enabled = False

            cmdPMgroupRemove.Enabled = False
            cmdPMgroupEdit.Enabled = False
            cmdPMgroupRename.Enabled = False
            cmdPMgroupSave.Enabled = False

            listPMgroupsServers.Enabled = False

            ' Only the name column is used below. Each server name goes into all three server
            ' lists.
            dataCmd = New SqlCommand("SELECT name,description,server,localdirectory,filter,processname,storageserver,enabled,compress,LoadLocalItems FROM monitoring_servers ORDER BY name", connAdmin)
            dataReader = dataCmd.ExecuteReader()
            Do While dataReader.Read()
                listProcesMonitorServers.Items.Add(dataReader("name") & "")
                listPMservers.Items.Add(dataReader("name") & "")
                listPMgroupsServers.Items.Add(dataReader("name") & "")
            Loop

            ' Must close before the next ExecuteReader on the same connection, because one
            ' connection allows only one open reader here.
            dataReader.Close()

            listPMgroups.Items.Clear()
            dataCmd = New SqlCommand("SELECT name FROM monitoring_groups ORDER BY name", connAdmin)
            dataReader = dataCmd.ExecuteReader()
            Do While dataReader.Read()
                ' Group names are added after the servers in listProcesMonitorServers. That list
                ' therefore holds all servers (A–Z) followed by all groups (A–Z), the combined set
                ' that LoadUser's PMserver rights are matched against.
                listProcesMonitorServers.Items.Add(dataReader("name") & "")
                listPMgroups.Items.Add(dataReader("name") & "")
            Loop

            dataReader.Close()

        Catch ex As Exception
            ShowMessage(ex.Message, "LoadProcesMonitorServers", True)
        Finally
            If dataReader IsNot Nothing Then dataReader.Close()
            If connAdmin IsNot Nothing Then
                connAdmin.Close()
                connAdmin.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Puts the logging server names both into the admin list and into the per-account list that
    ''' LoadUser selects from. The edit and remove buttons stay disabled until a server is chosen.
    ''' </summary>
    Private Sub LoadLoggingServers()

        Dim connAdmin As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing
        Dim dataCmd As New SqlCommand
        Try
            connAdmin = New SqlConnection((ConfigurationManager.ConnectionStrings("AdminConnectionString").ConnectionString))
            connAdmin.Open()

            listLoggingServers.Items.Clear()
            listAccountLoggingServers.Items.Clear()
            cmdLSremoveItem.Enabled = False
            cmdLSeditItem.Enabled = False

            ' Only name is read from the selected columns.
            dataCmd = New SqlCommand("SELECT name,server,uid,pwd,port,enabled FROM logging_servers ORDER BY name ASC", connAdmin)
            dataReader = dataCmd.ExecuteReader()
            Do While dataReader.Read()
                listLoggingServers.Items.Add(dataReader("name") & "")
                listAccountLoggingServers.Items.Add(dataReader("name") & "")
            Loop
            dataReader.Close()

        Catch ex As Exception
            ShowMessage(ex.Message, "LoadLoggingServers", True)
        Finally
            If dataReader IsNot Nothing Then dataReader.Close()
            If connAdmin IsNot Nothing Then
                connAdmin.Close()
                connAdmin.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds listServers from every rights row's colon-separated servers column. Names are
    ''' upper-cased and sorted.
    ''' </summary>
    Private Sub LoadServersList()

        Dim connAdmin As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing
        Dim dataCmd As New SqlCommand
        Try
            connAdmin = New SqlConnection((ConfigurationManager.ConnectionStrings("AdminConnectionString").ConnectionString))
            connAdmin.Open()

            ' Names are collected first so they can be sorted across all rows, not just within one
            ' row.
            Dim templist As New List(Of String)

            dataCmd = New SqlCommand("SELECT servers FROM rights ORDER BY servers", connAdmin)
            dataReader = dataCmd.ExecuteReader()
            Do While dataReader.Read()

                Dim stringCommaArray() As String = (dataReader("servers") & "").ToString.Split(":"c)
                For Each server As String In stringCommaArray
                    If Not server = "" Then

                        ' Duplicates are kept. For example, rows "a:b" and "B" give A, B, B.
                        templist.Add(server.ToUpper)
                    End If
                Next

            Loop

            dataReader.Close()

            ' The items are appended to listServers without clearing it first.
            templist.Sort()
            For Each s As String In templist
                listServers.Items.Add(s)
            Next


        Catch ex As Exception
            ShowMessage(ex.Message, "LoadServersList", True)
        Finally
            If dataReader IsNot Nothing Then dataReader.Close()
            If connAdmin IsNot Nothing Then
                connAdmin.Close()
                connAdmin.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the ticket names into both the ticket editor list and the per-user list, and resets
    ''' the ticket editor controls to their empty state.
    ''' </summary>
    Private Sub LoadTickets()
        Dim connAdmin As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing
        Dim dataCmd As New SqlCommand
        Try
            connAdmin = New SqlConnection((ConfigurationManager.ConnectionStrings("AdminConnectionString").ConnectionString))
            connAdmin.Open()

            listTickets.Items.Clear()
            lbTickets.Items.Clear()
            lbVariables.Items.Clear()

            chkTicketEnabled.Checked = False
            chkTicketInteractive.Checked = False
            cmdTicketRemove.Enabled = False
            cmdTicketEdit.Enabled = False
            cmdTicketRename.Enabled = False
            cmdTicketCopy.Enabled = False
            cmdVariableAdd.Enabled = False
            cmdVariableSort.Enabled = False

            'Tickets
            dataCmd = New SqlCommand("SELECT name FROM tickets ORDER BY name", connAdmin)
            ' The reader is left open after the loop. The Finally block closes it.
            dataReader = dataCmd.ExecuteReader()
            Do While dataReader.Read()
                lbTickets.Items.Add(dataReader("name") & "")
                listTickets.Items.Add(dataReader("name") & "")
            Loop

        Catch ex As Exception
            ShowMessage(ex.Message, "LoadTickets", True)
        Finally
            If dataReader IsNot Nothing Then dataReader.Close()
            If connAdmin IsNot Nothing Then
                connAdmin.Close()
                connAdmin.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Orders two list items by their Text using a culture-sensitive, case-sensitive comparison. It
    ''' returns a negative number, zero or a positive number, so it fits a Comparison(Of ListItem)
    ''' for List.Sort.
    ''' </summary>
    Private Function CompareListItems(ByVal li1 As ListItem, ByVal li2 As ListItem) As Integer
        Dim li1txt As String = li1.Text
        Dim li2txt As String = li2.Text
        Dim result As Integer

        result = System.String.Compare(li1txt, li2txt)

        Return result
    End Function

    ''' <summary>
    ''' Reloads every control for the newly selected account, using its display text as the user id.
    ''' </summary>
    Protected Sub listUsers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listUsers.SelectedIndexChanged
        LoadUser(listUsers.SelectedItem.Text)
    End Sub
End Class
