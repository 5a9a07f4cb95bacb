Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Configuration

''' <summary>
''' Page showing one flow's detail rows and its jobs in two grids, for a group and flow picked in
''' dropdowns or passed in the query string. Before any data loads, Page_Load requires a cached
''' license check, an authenticated user and a session role of 1 or 2. Role "2" sees every group,
''' server and flow; other roles are narrowed by the RIGHTS table and by the session values
''' MyServers and MyFlows.
''' </summary>
Public Class Details : Inherits System.Web.UI.Page

    Protected WithEvents updateProgressMain As Global.System.Web.UI.UpdateProgress
    Protected WithEvents lblMessageCaption As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageDrag As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents lblMessageMessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents imgMessage As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ButtonOK As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelMessage As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents ButtonMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ButtonMessage_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents tmrRefresh As Global.System.Web.UI.Timer
    Protected WithEvents cmbGroupsDetails As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents lblServer As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmbServers As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents litServer As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents cmbFlowsDetails As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents chkHide As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents cmdRefresh As Global.System.Web.UI.WebControls.Button
    Protected WithEvents statusTemplate As Global.ComponentArt.Web.UI.ClientTemplate
    Protected WithEvents progressTemplate As Global.ComponentArt.Web.UI.ClientTemplate
    Protected WithEvents gridDetails As Global.ComponentArt.Web.UI.DataGrid
    Protected WithEvents jobProgress As Global.ComponentArt.Web.UI.ClientTemplate
    Protected WithEvents gridJobs As Global.ComponentArt.Web.UI.DataGrid
    Protected WithEvents updatePanelMain As Global.System.Web.UI.UpdatePanel
    Protected WithEvents panelMainDetails As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender5 As Global.AjaxControlToolkit.DropShadowExtender

    ''' <summary>
    ''' Eight-byte IV for the TripleDES encryption in psEncrypt, which matches that cipher's 8-byte
    ''' block size.
    ''' </summary>
    Private lbtVector As Byte() = {&HF0, &H3, &H2D, &H1D, &H0, &H4C, &HAD, &H3B}
    ''' <summary>
    ''' Last segment of the registry key path that CheckLicense reads the license values from.
    ''' </summary>
    Private ApplicationID As String = "ARTIX"
    ''' <summary>
    ''' ApplicationDATA, Company and LicenseHive stay empty until CheckDaemonLicense sets them, so
    ''' CheckLicense is only meaningful when called through it.
    ''' </summary>
    Private ApplicationDATA As String
    Private Company As String
    Private LicenseHive As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The license result is cached in session, so the registry check runs again on each load
        ' only until a True result has been stored.
        If Not Session(SeS & "calculate") Then
            Session(SeS & "calculate") = CheckDaemonLicense()
            If Not Session(SeS & "calculate") Then
                Session(SeS & "MsgLogin") = "invalid license."
                ' Response.Redirect ends the current response by default, so nothing after it in
                ' this handler runs for an unlicensed session.
                Response.Redirect(Login)
            End If
        End If

        ' Check user is logged in
        If Not User.Identity.IsAuthenticated Then
            Session(SeS & "MsgLogin") = "Authenticate first please."
            Response.Redirect(Login)
        Else
            ' Check user's Role to make sure he has rights other than be a guest
            If Session(SeS & "Role") <> 1 And Session(SeS & "Role") <> 2 Then
                Session(SeS & "MsgLogin") = "You are guest. Please contact admin to gain access rights."
                Response.Redirect(Login)
            End If

            If Not Page.IsPostBack Then
                ' RefreshTime is read as seconds and converted to the timer's milliseconds, e.g.
                ' 30 becomes 30000.
                tmrRefresh.Interval = CInt(ConfigurationManager.AppSettings("RefreshTime")) * 1000
                ' A missing PageSize setting compares equal to "" in VB, so the grid keeps its
                ' markup page size.
                If ConfigurationManager.AppSettings("PageSize") <> "" Then
                    gridJobs.PageSize = ConfigurationManager.AppSettings("PageSize")
                End If

                ' Restores the hide checkbox from the value saved by chkHide_CheckedChanged; any
                ' other session value leaves the checkbox as the markup set it.
                Select Case Session(SeS & "HideComp")
                    Case 0
                        chkHide.Checked = False
                    Case 1
                        chkHide.Checked = True
                End Select

                LoadGroups()

                ' Appending "" turns a missing query value into an empty string, and the group is
                ' only accepted if LoadGroups put it in the list, so the URL cannot select a group
                ' the user is not allowed to see.
                Dim strQueryGroup As String = Request.QueryString("group") & ""
                If cmbGroupsDetails.Items.FindByValue(strQueryGroup) Is Nothing Then
                    strQueryGroup = ""
                End If

                If strQueryGroup <> "" Then
                    cmbGroupsDetails.Text = strQueryGroup
                    ' The group equal to Groups switches to server mode: one unpaged page of up to
                    ' 1000 rows with no footer and a server list. Any other group uses 25-row
                    ' pages and loads its flows without a server filter.
                    If strQueryGroup = Groups Then
                        gridDetails.PageSize = 1000
                        gridDetails.AllowPaging = False
                        gridDetails.ShowFooter = False

                        LoadServers(strQueryGroup)
                    Else
                        gridDetails.PageSize = 25
                        gridDetails.AllowPaging = True
                        gridDetails.ShowFooter = True

                        LoadFlows(strQueryGroup)
                    End If
                Else
                    ' With no valid query group, the dropdown's default selection is used. Only
                    ' server mode preloads servers, and then flows for the first listed server;
                    ' other groups get their flows later from Refresh.
                    If cmbGroupsDetails.SelectedItem Is Nothing Then
                    Else
                        If cmbGroupsDetails.SelectedItem.Text = Groups Then
                            gridDetails.PageSize = 1000
                            gridDetails.AllowPaging = False
                            gridDetails.ShowFooter = False

                            LoadServers(cmbGroupsDetails.Text)

                            If cmbServers.SelectedItem Is Nothing Then
                            Else
                                LoadFlows(cmbGroupsDetails.SelectedItem.Text, cmbServers.SelectedItem.Text)
                            End If
                        End If
                    End If
                End If

                ' A server from the query string is honored only if LoadServers listed it, e.g.
                ' ?group=G&server=S selects S and reloads the flows sent from S.
                If Request.QueryString("server") & "" <> "" AndAlso cmbServers.Items.FindByValue(Request.QueryString("server")) IsNot Nothing Then
                    cmbServers.Text = Request.QueryString("server")
                    LoadFlows(strQueryGroup, Request.QueryString("server"))
                End If

                ' Selecting the flow before calling LoadFlows again lets LoadFlows remember it and
                ' reselect it after rebuilding the list.
                If Request.QueryString("flow") & "" <> "" AndAlso cmbFlowsDetails.Items.FindByValue(Request.QueryString("flow")) IsNot Nothing Then
                    cmbFlowsDetails.Text = Request.QueryString("flow")
                    LoadFlows(strQueryGroup, cmbServers.SelectedValue)
                End If
            End If

            ' Runs on every request, including timer and button postbacks, so both grids are
            ' rebuilt from the database each time.
            Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Reloads flows, flow details and jobs for the current selections. Any exception, such as
    ''' reading SelectedItem on an empty dropdown, is caught here, and the page then renders without
    ''' new data.
    ''' </summary>
    Private Sub Refresh()
        Try

            If cmbGroupsDetails.SelectedItem.Text <> "" Then
                Select Case cmbGroupsDetails.SelectedItem.Text
                    Case Groups
                        ' In server mode both a server and a flow must be selected. VB's And
                        ' evaluates both sides, so both SelectedItem references are read.
                        If (cmbServers.SelectedItem.Text <> "" And cmbFlowsDetails.SelectedItem.Text <> "") Then
                            LoadFlows(cmbGroupsDetails.SelectedItem.Text, cmbServers.SelectedItem.Text)
                            LoadFlowDetails(cmbGroupsDetails.SelectedItem.Text, cmbFlowsDetails.SelectedItem.Text, cmbServers.SelectedItem.Text)
                        End If
                    Case Else
                        LoadFlows(cmbGroupsDetails.SelectedItem.Text)
                        LoadFlowDetails(cmbGroupsDetails.SelectedItem.Text, cmbFlowsDetails.SelectedItem.Text)
                End Select
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the error or info icon, fills caption and text, then opens the modal popup. Every
    ''' loader below reports its database exceptions through here.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)
        Try

            If bError = True Then
                imgMessage.ImageUrl = error1
            Else
                imgMessage.ImageUrl = info
            End If

            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage

            ButtonMessage_ModalPopupExtender.Show()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the group dropdown. For non-admins it first builds a comma-wrapped list of RIGHTS
    ''' names whose GROUPNAME column contains the login wrapped in commas. For example, a GROUPNAME
    ''' of ",ann,bob," matches login "bob" but not "bo", and strGroups becomes ",NAME1,NAME2,".
    ''' </summary>
    Private Sub LoadGroups()
        Dim comToExecute As SqlCommand
        Dim conn As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing

        comToExecute = New SqlCommand

        Try
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()

            Dim strGroups As String = ","
            If Session(SeS & "Role") <> "2" Then
                comToExecute = New SqlCommand("SELECT * FROM [RIGHTS]", conn)
                dataReader = comToExecute.ExecuteReader
                While dataReader.Read
                    If (dataReader("GROUPNAME") & "").ToString.Contains("," & Session(SeS & "MLogin") & ",") Then
                        strGroups &= dataReader("NAME") & ","
                    End If
                End While

                ' The first reader must be closed before the next ExecuteReader on the same
                ' connection, because a connection allows only one open reader unless multiple
                ' active result sets are enabled.
                dataReader.Close()

            End If

            ' Clearing first keeps repeated calls from adding duplicate groups.
            cmbGroupsDetails.Items.Clear()

            comToExecute = New SqlCommand("SELECT * FROM [GROUPS] ORDER BY [NAME]", conn)
            dataReader = comToExecute.ExecuteReader

            While dataReader.Read
                ' Role "2" sees every group; others see only names found between commas in
                ' strGroups, so partial names never match.
                If Session(SeS & "Role") = "2" Or Session(SeS & "Role") = "2" Or strGroups.Contains("," & dataReader("NAME") & ",") Then
                    cmbGroupsDetails.Items.Add(dataReader("NAME") & "")
                End If
            End While
        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally
            If dataReader IsNot Nothing Then
                dataReader.Close()
            End If
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills the server dropdown with the servers of one group. Non-admins keep only the servers
    ''' named in the comma-separated MyServers session value. The comparison is upper-cased and
    ''' trims the database name, so an entry "srv2" matches a NAME of " SRV2 ".
    ''' </summary>
    Private Sub LoadServers(ByVal strGroup As String)
        Dim comToExecute As SqlCommand
        Dim conn As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing
        Dim bOK As Boolean

        comToExecute = New SqlCommand

        Try
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()

            cmbServers.Items.Clear()

            comToExecute = New SqlCommand("SELECT * FROM [SERVERS] WHERE [GROUPNAME]=@group ORDER BY [NAME]", conn)
            comToExecute.Parameters.AddWithValue("@group", strGroup & "")
            dataReader = comToExecute.ExecuteReader

            While dataReader.Read
                bOK = False
                If Session(SeS & "Role") = "2" Then
                    bOK = True
                Else
                    Dim s As String
                    ' A limit of -1 returns every piece, and empty pieces from leading, trailing
                    ' or doubled commas are skipped in the loop.
                    Dim servers As String() = Split(Session(SeS & "MyServers"), ",", -1, CompareMethod.Text)
                    For Each s In servers
                        If s <> "" Then
                            If s.ToUpper = (dataReader("NAME") & "").ToString.Trim.ToUpper Then
                                bOK = True
                                Exit For
                            End If
                        End If
                    Next
                End If

                If bOK Then
                    cmbServers.Items.Add(dataReader("NAME") & "")
                End If
            End While
        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally
            If dataReader IsNot Nothing Then
                dataReader.Close()
            End If
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the flow dropdown for a group, optionally limited to one source server. The
    ''' previously selected flow text is remembered, then reselected if the new list still contains
    ''' it, otherwise the first flow is selected.
    ''' </summary>
    Private Sub LoadFlows(ByVal strGroup As String, Optional ByVal strServer As String = "")
        Dim comToExecute As SqlCommand
        Dim conn As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing

        comToExecute = New SqlCommand

        Try
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()

            ' The current selection must be captured before Items.Clear removes it.
            Dim strFlow As String = ""
            If cmbFlowsDetails.SelectedItem IsNot Nothing Then
                strFlow = cmbFlowsDetails.SelectedItem.Text
            End If

            cmbFlowsDetails.Items.Clear()

            Dim strQuery As String = "SELECT * FROM [FLOWS] WHERE [GROUPNAME]=@group"

            If strServer <> "" Then
                strQuery = strQuery & " AND [SERVERFROM]=@server"
            End If

            strQuery = strQuery & " ORDER BY [NAME]"

            Dim flowParams As New List(Of SqlParameter)

            ' display only accessible subgroups/flows
            If ((strGroup = Groups) And (Session(SeS & "Role") <> "2")) Then
                strQuery = ""
                ' get flows directly in group (mixed criteria)
                If Session(SeS & "MyFlows").ToString <> "," Then
                    strQuery = "SELECT * FROM [FLOWS] WHERE [GROUPNAME]=@group"
                    If strServer <> "" Then
                        strQuery = strQuery & " AND [SERVERFROM]=@server"
                    End If
                    strQuery = strQuery & " AND (" ' flow
                    For Each strF As String In Session(SeS & "MyFlows").ToString.Split(":"c)
                        If strF <> "" Then
                            ' The parameter name is taken from Count before Add, so names and list
                            ' positions line up. For example, MyFlows ":1:12:" gives @flow0 = "01"
                            ' and @flow1 = "12" after the two-digit zero padding.
                            strQuery = strQuery & "[NAME]=@flow" & flowParams.Count & " OR "
                            flowParams.Add(New SqlParameter("@flow" & flowParams.Count, strF.PadLeft(2, "0"c)))
                        End If
                    Next
                    ' Cuts the trailing "OR " left by the loop, giving "([NAME]=@flow0 OR
                    ' [NAME]=@flow1 ) ".
                    strQuery = strQuery.Substring(0, strQuery.Length - 3) & ") "
                End If
            End If

            If strQuery <> "" Then
                comToExecute = New SqlCommand(strQuery, conn)
                comToExecute.Parameters.AddWithValue("@group", strGroup & "")
                If strServer <> "" Then
                    comToExecute.Parameters.AddWithValue("@server", strServer)
                End If
                ' flowParams is empty outside the restricted case, and adding an empty array adds
                ' no parameters.
                comToExecute.Parameters.AddRange(flowParams.ToArray)
                dataReader = comToExecute.ExecuteReader

                While dataReader.Read
                    cmbFlowsDetails.Items.Add(dataReader("NAME") & "")
                End While

                If cmbFlowsDetails.Items.Count > 0 Then
                    If strFlow <> "" Then
                        Dim item As New ListItem
                        item.Text = strFlow
                        ' ListItem equality compares Text and Value, and an item with no Value set
                        ' reports its Text as Value. This matches the items added above by string.
                        If cmbFlowsDetails.Items.Contains(item) = True Then
                            cmbFlowsDetails.Text = item.Text
                        Else
                            cmbFlowsDetails.Text = cmbFlowsDetails.Items(0).Text
                        End If
                    Else
                        cmbFlowsDetails.Text = cmbFlowsDetails.Items(0).Text
                    End If
                End If
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally
            If dataReader IsNot Nothing Then
                dataReader.Close()
            End If
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the flow's step fields, binds the flow's detail rows to gridDetails, sets
    ''' server-mode or group-mode visibility, then loads the jobs grid. Nothing is loaded when the
    ''' group or the flow is Nothing.
    ''' </summary>
    Private Sub LoadFlowDetails(ByVal strGroup As String, ByVal strFlow As String, Optional ByVal strServer As String = "")

        gridDetails.Items.Clear()

        If Not strGroup Is Nothing And Not strFlow Is Nothing Then

            ' update the flow's steps
            UpdateFlowSteps(strGroup, strFlow)

            Dim adapter As SqlDataAdapter = Nothing
            Dim conn As SqlConnection = Nothing
            Dim dsDetails As DataSet

            Try
                conn = New SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                conn.Open()

                Dim strQuery As String = "SELECT * FROM [FLOWDETAILS] WHERE [GROUPNAME]=@group AND [FLOWNAME]=@flow"

                If strServer <> "" Then
                    strQuery = strQuery & " AND [SERVERFROM]=@server"
                End If

                strQuery = strQuery & " ORDER BY [SORT]"

                adapter = New SqlDataAdapter(strQuery, conn)
                adapter.SelectCommand.Parameters.AddWithValue("@group", strGroup)
                adapter.SelectCommand.Parameters.AddWithValue("@flow", strFlow)
                If strServer <> "" Then
                    adapter.SelectCommand.Parameters.AddWithValue("@server", strServer)
                End If
                dsDetails = New DataSet
                adapter.Fill(dsDetails)

                gridDetails.DataSource = dsDetails
                gridDetails.DataBind()

                ' Column index 3 refers to the grid layout defined in markup. In group mode the
                ' footer shows only when there are more rows than one page, e.g. 30 rows against a
                ' page size of 25.
                If strGroup = Groups Then
                    lblServer.Visible = True
                    litServer.Visible = True
                    cmbServers.Visible = True
                    chkHide.Visible = False

                    gridDetails.ShowFooter = False
                    gridDetails.Levels(0).Columns(3).Visible = False
                Else
                    lblServer.Visible = False
                    litServer.Visible = False
                    cmbServers.Visible = False
                    chkHide.Visible = True
                    gridDetails.ShowHeader = False
                    gridDetails.ShowFooter = gridDetails.RecordCount > gridDetails.PageSize
                    gridDetails.GroupBy = ""
                    gridDetails.Levels(0).Columns(3).Visible = True
                    gridDetails.PreExpandOnGroup = False
                End If

            Catch ex As Exception
                ShowMessage(ex.Message, "Error", True)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                    conn.Dispose()
                End If
            End Try

            ' Called after the Finally block, so the jobs grid reloads even when loading the
            ' details failed.
            LoadFlowJobs(strGroup, strFlow)
        End If

    End Sub
    ''' <summary>
    ''' Copies each detail row's step data from STEPS into FLOWDETAILS. Detail names are first
    ''' joined with "*" (e.g. "a*b*") and the reader closed, so the same connection is free for one
    ''' STEPS reader per name.
    ''' </summary>
    Private Sub UpdateFlowSteps(ByVal strGroup As String, ByVal strFlow As String)
        Dim comToExecute As SqlCommand
        Dim conn As SqlConnection = Nothing
        Dim dataReader As SqlDataReader = Nothing

        comToExecute = New SqlCommand

        Try
            Dim str As String = ""
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()
            comToExecute = New SqlCommand("SELECT * FROM [FLOWDETAILS] WHERE [GROUPNAME]=@group AND [FLOWNAME]=@flow ORDER BY [NAME]", conn)
            comToExecute.Parameters.AddWithValue("@group", strGroup)
            comToExecute.Parameters.AddWithValue("@flow", strFlow)
            dataReader = comToExecute.ExecuteReader
            If dataReader.HasRows Then
                While dataReader.Read
                    str = str & dataReader("NAME").ToString & "*"
                End While
                dataReader.Close()

                For Each s As String In str.Split("*"c)
                    If s <> "" Then

                        comToExecute = New SqlCommand("SELECT * FROM [STEPS] WHERE [GROUPNAME]=@group AND [FLOWNAME]=@flow AND [NAME]=@name", conn)
                        comToExecute.Parameters.AddWithValue("@group", strGroup)
                        comToExecute.Parameters.AddWithValue("@flow", strFlow)
                        comToExecute.Parameters.AddWithValue("@name", s)

                        dataReader = comToExecute.ExecuteReader

                        ' Only names that have a matching STEPS row are updated; the others keep
                        ' their current FLOWDETAILS values.
                        If dataReader.Read Then

                            ' NonQuery2 opens its own connection, so the update does not clash
                            ' with the STEPS reader that is still open here. DBNull values become
                            ' empty strings through ToString or & "".
                            NonQuery2("UPDATE [FLOWDETAILS] SET [STEPNAME]=@stepname" & _
                                        ", [STARTINGINFO]=@startinginfo" & _
                                        ", [SCRIPT]=@script" & _
                                        " WHERE [GROUPNAME]=@group AND [FLOWNAME]=@flow AND [NAME]=@name", _
                                        New SqlParameter("@stepname", dataReader("STEPNAME").ToString), _
                                        New SqlParameter("@startinginfo", dataReader("STARTINGINFO") & ""), _
                                        New SqlParameter("@script", dataReader("NAME") & ""), _
                                        New SqlParameter("@group", strGroup), _
                                        New SqlParameter("@flow", strFlow), _
                                        New SqlParameter("@name", s))
                        End If

                        dataReader.Close()
                    End If
                Next
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally
            If dataReader IsNot Nothing Then
                dataReader.Close()
            End If
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Runs one parameterized statement on a fresh connection. Any exception is discarded, so
    ''' callers get no sign of failure.
    ''' </summary>
    Private Sub NonQuery2(ByVal strQuery As String, ByVal ParamArray parameters() As SqlParameter)
        Dim conn As SqlConnection = Nothing

        Try
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()

            Dim comToExecute As New SqlCommand(strQuery, conn)
            comToExecute.Parameters.AddRange(parameters)

            Dim iResult As Integer = comToExecute.ExecuteNonQuery()

        Catch ex As Exception

        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Binds the jobs of one flow to gridJobs and hides the grid when there are none. When chkHide
    ''' is checked, only rows with STATUS below 18 are shown, newest start time first; otherwise all
    ''' jobs are shown, newest creation time first.
    ''' </summary>
    Private Sub LoadFlowJobs(ByVal strGroup As String, ByVal strFlow As String)

        gridJobs.Items.Clear()

        Dim adapter As SqlDataAdapter = Nothing
        Dim conn As SqlConnection = Nothing
        Dim dsJobs As DataSet

        Try
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()

            If chkHide.Checked = True Then
                adapter = New SqlDataAdapter("SELECT * FROM [JOBS] WHERE [GROUPNAME]=@group AND [FLOWNAME]=@flow AND [STATUS] < 18 ORDER BY [STARTTIME]  DESC", conn)
            Else
                adapter = New SqlDataAdapter("SELECT * FROM [JOBS] WHERE [GROUPNAME]=@group AND [FLOWNAME]=@flow ORDER BY [CREATIONTIME]  DESC", conn)
            End If
            adapter.SelectCommand.Parameters.AddWithValue("@group", strGroup)
            adapter.SelectCommand.Parameters.AddWithValue("@flow", strFlow)

            dsJobs = New DataSet
            adapter.Fill(dsJobs)
            gridJobs.DataSource = dsJobs
            gridJobs.DataBind()

            If gridJobs.RecordCount = 0 Then
                gridJobs.Visible = False
            Else
                gridJobs.Visible = True
            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Change events are raised after Page_Load, so Refresh has already run for this postback with
    ''' the previous lists. The grid mode and lists set here take effect from the next request.
    ''' </summary>
    Protected Sub cmbGroupsDetails_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroupsDetails.SelectedIndexChanged
        If cmbGroupsDetails.SelectedItem.Text <> "" Then
            If cmbGroupsDetails.SelectedItem.Text = Groups Then
                gridDetails.PageSize = 1000
                gridDetails.AllowPaging = False
                gridDetails.ShowFooter = False

                LoadServers(cmbGroupsDetails.SelectedItem.Text)
            Else
                gridDetails.PageSize = 25
                gridDetails.AllowPaging = True
                gridDetails.ShowFooter = True

                LoadFlows(cmbGroupsDetails.SelectedItem.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the flows of the current group sent from the newly chosen server.
    ''' </summary>
    Protected Sub cmbServers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServers.SelectedIndexChanged
        If cmbServers.SelectedItem.Text <> "" Then
            LoadFlows(cmbGroupsDetails.SelectedItem.Text, cmbServers.SelectedItem.Text)
        End If
    End Sub
    ''' <summary>
    ''' Saves the choice for Page_Load to restore on a later first visit. The jobs query itself
    ''' reads chkHide.Checked directly.
    ''' </summary>
    Protected Sub chkHide_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHide.CheckedChanged
        If chkHide.Checked Then
            Session(SeS & "HideComp") = 1
        Else
            Session(SeS & "HideComp") = 0
        End If
    End Sub

    ' Licence Stuff
    Private Function CheckDaemonLicense() As Boolean
        ' Sets the registry path parts and the key prefix, tries the primary license data, then
        ' the secondary. Any exception gives False.
        Try
            Company = "Examplesoft"
            LicenseHive = "MFTDaemon"
            ApplicationDATA = "<LICENSE-DATA-PRIMARY>"
            If CheckLicense() Then
                Return True
            Else
                ApplicationDATA = "<LICENSE-DATA-SECONDARY>"
                Return CheckLicense()
            End If
        Catch
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Reads four encrypted values from HKLM and decrypts each with the key ApplicationDATA
    ''' followed by the upper-case machine name. The license holds when the TripleDES encryption of
    ''' "NAME CHKSUM LCKEY EXPD" equals the stored date value and any expiry lies 0 to 65 days
    ''' ahead. Any exception returns False.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Dim strCHKSUM As String
        Dim strLCKEY As String
        Dim strEXPD As String
        Dim strDate As String
        Dim strName As String
        Try
            strName = System.Windows.Forms.SystemInformation.ComputerName.ToUpper
            ' GetValue returns the "" default when the value is missing from an existing key.
            strCHKSUM = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, _
                "CHKSUM2", ""), ApplicationDATA & strName)
            strLCKEY = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, _
                "LCKEY2", ""), ApplicationDATA & strName)
            strEXPD = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, _
                "EXPD2", ""), ApplicationDATA & strName)
            strDate = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, _
                "DATE2", ""), ApplicationDATA & strName)

            ' The expiry may be empty; the checksum, license key and date value may not.
            If strCHKSUM = "" Or strLCKEY = "" Or strDate = "" Then
                Return False
            Else
                If Calculate(strName & " " & strCHKSUM & " " & strLCKEY & " " & strEXPD, strDate, ApplicationDATA & strName) Then
                    ' An empty expiry means no end date once the encrypted check has passed.
                    If strEXPD = "" Then Return True
                    ' Counts calendar-day boundaries to an expiry in yyyyMMdd form, e.g. 30 days
                    ' ahead passes, 70 or yesterday (-1) fails. A malformed date throws and ends
                    ' in False.
                    Dim iDays As Long = DateDiff(DateInterval.Day, Date.Now, Date.ParseExact(strEXPD, "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                    If (iDays > 65) Or (iDays < 0) Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            End If
        Catch
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Recomputes the encrypted form of strData with strKey and requires an exact, case-sensitive
    ''' match with the stored Base64 string.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The key is the 16-byte MD5 hash of the ASCII key string, and the IV is lbtVector. The
    ''' provider's default CBC mode and PKCS7 padding apply, and the result is Base64. Non-ASCII
    ''' characters become "?" under ASCII encoding. Any failure returns "".
    ''' </summary>
    Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim bytKeyVal As Byte()
        'Create Triple des encryption object
        Dim objDes As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim objmd5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Try
            bytKeyVal = System.Text.ASCIIEncoding.ASCII.GetBytes(sInputVal)
            objDes.Key = objmd5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(lscryptoKey))
            objDes.IV = lbtVector
            sInputVal = Convert.ToBase64String(objDes.CreateEncryptor().TransformFinalBlock(bytKeyVal, 0, bytKeyVal.Length))
            Return sInputVal
        Catch ex As Exception
        Finally
            objDes.Clear()
            objmd5.Clear()
            objDes = Nothing
            objmd5 = Nothing
        End Try
        Return ""
    End Function
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        DoDecrypt = DecryptString128Bit(Data, strKey)
    End Function

    ''' <summary>
    ''' Decrypts a Base64 string with Rijndael using a 16-byte IV. The key text is forced to exactly
    ''' 32 characters, e.g. a 20-character key gets 12 "X" characters appended, and a 40-character
    ''' key is cut to its first 32.
    ''' </summary>
    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, _
                         ByVal vstrDecryptionKey As String) As String
        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte = Nothing
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, _
                &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}

        Dim bytDecryptionKey() As Byte
        Dim lint128BitsKeyLength As Integer
        Dim lintLengthDifference As Integer
        Dim mobjCryptoStream As System.Security.Cryptography.CryptoStream
        Dim mobjMemoryStream As System.IO.MemoryStream
        Dim mobjRijndael As System.Security.Cryptography.RijndaelManaged
        Dim strStringExcludingNulls As String

        mobjRijndael = New System.Security.Cryptography.RijndaelManaged
        mobjMemoryStream = Nothing
        bytDecryptionKey = Nothing

        Try
            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)
            lint128BitsKeyLength = Len(vstrDecryptionKey)

            If lint128BitsKeyLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                lint128BitsKeyLength = Len(vstrDecryptionKey)
                lintLengthDifference = 32 - lint128BitsKeyLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(lintLengthDifference, "X")
            End If

            ' With single-byte characters, the 32 characters become a 32-byte key.
            bytDecryptionKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray)
            ' The buffer is one byte longer than the ciphertext and is read once. Bytes the
            ' plaintext does not fill stay zero and are removed by StripNullCharacters.
            ReDim bytTemp(bytDataToBeDecrypted.Length)
            mobjMemoryStream = New System.IO.MemoryStream(bytDataToBeDecrypted)
        Catch Exc As Exception
        End Try

        Try
            mobjCryptoStream = New System.Security.Cryptography.CryptoStream _
                    (mobjMemoryStream, mobjRijndael.CreateDecryptor(bytDecryptionKey, bytIV), System.Security.Cryptography.CryptoStreamMode.Read)

            Dim intResult As Integer = mobjCryptoStream.Read(bytTemp, 0, bytTemp.Length)
            mobjCryptoStream.FlushFinalBlock()
            mobjMemoryStream.Close()
            mobjCryptoStream.Close()

        Catch Exc As Exception
        End Try

        strStringExcludingNulls = StripNullCharacters(System.Text.Encoding.Default.GetString(bytTemp))
        Return strStringExcludingNulls
    End Function
    ''' <summary>
    ''' Removes NUL characters using 1-based InStr positions, and returns the input unchanged on
    ''' error. For "abc" followed by two NULs, each pass finds a NUL at position 4 and cuts one
    ''' character there, until position 4 passes the new length of 3 and the loop exits with "abc".
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        Dim intPosition As Integer
        Dim strStringWithoutNulls As String

        Try
            intPosition = 1
            strStringWithoutNulls = vstrStringWithNulls

            Do While intPosition > 0
                intPosition = InStr(intPosition, vstrStringWithNulls, vbNullChar)

                If intPosition > 0 Then
                    strStringWithoutNulls = Left(strStringWithoutNulls, intPosition - 1) & _
                        Right(strStringWithoutNulls, Len(strStringWithoutNulls) - intPosition)
                End If

                ' Stops once the search position lies beyond the shortened string, which ends the
                ' loop for a trailing run of NULs.
                If intPosition > strStringWithoutNulls.Length Then
                    Exit Do
                End If
            Loop

            Return strStringWithoutNulls

        Catch Exc As Exception
            Return vstrStringWithNulls
        End Try
    End Function

End Class
