Imports System.Configuration
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Daemon monitor: the messages the daemons write to WEB_MONITOR (LogLevel 1-3, system 4-6) for the
''' chosen server and daemon, filtered by status, refreshed by the timer; Dismiss all removes them.
''' </summary>
Public Class Monitor
    Inherits System.Web.UI.Page

    Protected StyleSheetTheme As Global.System.Web.UI.HtmlControls.HtmlLink
    Protected StyleSheetIcons As Global.System.Web.UI.HtmlControls.HtmlLink
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents lblMessageCaption As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageDrag As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents lblMessageMessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents imgMessage As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ButtonOK As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelMessage As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents ButtonMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ButtonMessage_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents tmrRefresh As Global.System.Web.UI.Timer
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents lblHeader As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmbServer As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents cmbDaemon As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents chkAutoSwitch As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkOk As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkWarning As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkError As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents cmdDismissAll As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdRefresh As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdProcesMonitor As Global.System.Web.UI.WebControls.Button
    Protected WithEvents litMonitor As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents cmdBack As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelProcesMonitor As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents dismissTemplate As Global.ComponentArt.Web.UI.ClientTemplate
    Protected WithEvents gridMonitor As Global.ComponentArt.Web.UI.DataGrid
    Protected WithEvents myContent As Global.ComponentArt.Web.UI.SplitterPaneContent
    Protected WithEvents Splitter1 As Global.ComponentArt.Web.UI.Splitter
    Protected WithEvents panelMain As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Every request re-checks login and role, but the licence is checked only until a session has
    ''' passed it once; on a first load the timer is armed and both lists and the grid are filled in
    ''' order.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Check license (the daemon licence, as on the services page)
        If Not Session("CheckLicense") Then
            ' The result is cached in the session, so a licensed session skips the licence call on
            ' later postbacks and timer ticks.
            Session("CheckLicense") = New Services().CheckDaemonLicense()
            If Not Session("CheckLicense") Then
                Session("ErrorMessage") = "The service does not appear to be licensed. Please contact technical support."
                Response.Redirect("Error.aspx")
            End If
        End If

        If Not User.Identity.IsAuthenticated Then
            Session("ErrorMessage") = "You are not currently authenticated. Please log in."
            Response.Redirect("Error.aspx")
        Else
            ' Only users whose session role is 1 may stay; anyone else is sent to the error page
            ' with a message.
            If Session("Role") <> 1 Then
                Session("ErrorMessage") = "You are not authorized to see this page."
                Response.Redirect("Error.aspx")
            End If
            If Not Page.IsPostBack Then
                ' MonitorRefresh is given in seconds and the timer takes milliseconds, so a
                ' setting of 30 gives an interval of 30000.
                tmrRefresh.Interval = CInt(ConfigurationManager.AppSettings("MonitorRefresh")) * 1000
                tmrRefresh.Enabled = True
                ' The server query has no @server marker, so the empty string passed in is never
                ' used.
                LoadList(cmbServer, "SELECT DISTINCT colServer FROM WEB_MONITOR ORDER BY colServer", "")
                ' Runs after the server list is filled, so cmbServer.Text is the first server, and
                ' the daemon list and grid open on that server.
                LoadList(cmbDaemon, "SELECT DISTINCT colDaemon FROM WEB_MONITOR WHERE colServer=@server ORDER BY colDaemon", cmbServer.Text)
                LoadMonitor()
            End If
        End If

    End Sub

    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)

        ' Any failure while setting up the popup is swallowed, so reporting an error can never
        ' raise a second one.
        Try
            If bError Then
                imgMessage.ImageUrl = "images/StatusAnnotations_Critical_32_contrast-white.png"
            Else
                imgMessage.ImageUrl = "images/StatusAnnotations_Complete_and_ok_32_contrast-white.png"
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ' The icon, caption and text set above appear together in one modal popup on the
            ' returned page.
            ButtonMessage_ModalPopupExtender.Show()
        Catch exp As Exception
            'do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns an already open connection to the LOGGING database; the caller owns it and must
    ''' close it, as each caller here does in its Finally block.
    ''' </summary>
    Private Function OpenLogging() As SqlConnection
        Dim conn As New SqlConnection(ConfigurationManager.ConnectionStrings("LOGGING").ConnectionString)
        conn.Open()
        Return conn
    End Function

    'Fills a list with the first column of the query, @server being the chosen server
    Private Sub LoadList(ByVal list As Global.System.Web.UI.WebControls.DropDownList, ByVal strSql As String, ByVal strServer As String)

        Dim conn As SqlConnection = Nothing
        Try
            ' The list is cleared before the query runs, so a failed query leaves it empty rather
            ' than showing stale entries.
            list.Items.Clear()
            conn = OpenLogging()
            Dim cmd As New SqlCommand(strSql, conn)
            cmd.Parameters.AddWithValue("@server", strServer)
            Dim reader As SqlDataReader = cmd.ExecuteReader
            While reader.Read
                ' Appending an empty string turns a database null into an empty item instead of
                ' raising an error.
                list.Items.Add(reader(0) & "")
            End While
            reader.Close()
        Catch ex As Exception
            ShowMessage(ex.Message, "Monitor", True)
        Finally
            ' Closing in Finally returns the connection whether the read worked or not; the reader
            ' is closed only on success.
            If conn IsNot Nothing Then conn.Close()
        End Try

    End Sub

    ''' <summary>The colStatus values the check boxes show: Ok = info, Warning, Error, each with its system level.</summary>
    Friend Shared Function StatusFilter(ByVal bOk As Boolean, ByVal bWarning As Boolean, ByVal bError As Boolean) As String
        ' Builds an SQL IN list from fixed digits only; for example Ok and Error checked gives
        ' "(1,4,3,6)".
        Dim lst As New List(Of String)
        If bOk Then lst.AddRange({"1", "4"})
        If bWarning Then lst.AddRange({"2", "5"})
        If bError Then lst.AddRange({"3", "6"})
        ' With no box checked, "(0)" keeps the IN clause valid while matching none of the levels 1
        ' to 6, so the grid shows nothing and Dismiss all deletes nothing.
        If lst.Count = 0 Then Return "(0)"
        Return "(" & String.Join(",", lst) & ")"
    End Function

    Private Sub LoadMonitor()

        Dim conn As SqlConnection = Nothing
        Try
            conn = OpenLogging()
            ' Shows at most MonitorMaxRows rows, newest first; with a setting of 200 and 500
            ' matching rows, only the 200 latest appear.
            Dim adapter As New SqlDataAdapter("SELECT TOP (@max) * FROM WEB_MONITOR WHERE colServer=@server AND colDaemon=@daemon AND colStatus IN " & _
                StatusFilter(chkOk.Checked, chkWarning.Checked, chkError.Checked) & " ORDER BY colTimestamp DESC", conn)
            adapter.SelectCommand.Parameters.AddWithValue("@max", CInt(ConfigurationManager.AppSettings("MonitorMaxRows")))
            adapter.SelectCommand.Parameters.AddWithValue("@server", cmbServer.Text)
            adapter.SelectCommand.Parameters.AddWithValue("@daemon", cmbDaemon.Text)
            Dim ds As New DataSet
            adapter.Fill(ds)
            gridMonitor.DataSource = ds
            gridMonitor.DataBind()
        Catch ex As Exception
            ' A failed query leaves the grid unbound for this request and reports the database
            ' message instead.
            ShowMessage(ex.Message, "Monitor", True)
        Finally
            If conn IsNot Nothing Then conn.Close()
        End Try

    End Sub

    Protected Sub cmbServer_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbServer.SelectedIndexChanged
        ' The daemon list is reloaded before the grid, so the grid uses a daemon that belongs to
        ' the newly chosen server.
        LoadList(cmbDaemon, "SELECT DISTINCT colDaemon FROM WEB_MONITOR WHERE colServer=@server ORDER BY colDaemon", cmbServer.Text)
        LoadMonitor()
    End Sub

    ''' <summary>
    ''' One handler serves the Refresh button, the daemon list and all three status boxes, since
    ''' each only needs the grid reloaded.
    ''' </summary>
    Protected Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click, cmbDaemon.SelectedIndexChanged, chkOk.CheckedChanged, chkWarning.CheckedChanged, chkError.CheckedChanged
        LoadMonitor()
    End Sub

    'With auto switch on, each tick shows the next server
    Protected Sub tmrRefresh_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrRefresh.Tick
        ' Without auto switch, or with no servers, a tick only reloads the grid for the current
        ' choice.
        If chkAutoSwitch.Checked And cmbServer.Items.Count > 0 Then
            ' The position lives in the session, so it survives between ticks, and an empty
            ' session value counts as 0, so the first tick moves to index 1; with three servers
            ' the index runs 1, 2, 0, 1.
            Session("MonitorAutoCycle") = (CInt(Session("MonitorAutoCycle")) + 1) Mod cmbServer.Items.Count
            cmbServer.SelectedIndex = Session("MonitorAutoCycle")
            ' Calls the server handler directly, because setting SelectedIndex in code does not
            ' raise the change event.
            cmbServer_SelectedIndexChanged(sender, e)
        Else
            LoadMonitor()
        End If
    End Sub

    Protected Sub cmdDismissAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDismissAll.Click

        Dim conn As SqlConnection = Nothing
        Try
            conn = OpenLogging()
            ' Uses the same server, daemon and status filter as the grid but without TOP, so every
            ' matching row is deleted, not only the rows currently shown.
            Dim cmd As New SqlCommand("DELETE FROM WEB_MONITOR WHERE colServer=@server AND colDaemon=@daemon AND colStatus IN " & _
                StatusFilter(chkOk.Checked, chkWarning.Checked, chkError.Checked), conn)
            cmd.Parameters.AddWithValue("@server", cmbServer.Text)
            cmd.Parameters.AddWithValue("@daemon", cmbDaemon.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ShowMessage(ex.Message, "Monitor", True)
        Finally
            If conn IsNot Nothing Then conn.Close()
        End Try
        ' Runs after the Finally block, so the grid is reloaded even when the delete failed.
        LoadMonitor()

    End Sub

    Protected Sub cmdProcesMonitor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdProcesMonitor.Click
        Response.Redirect("procesmonitor.aspx")
    End Sub

    Protected Sub cmdBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBack.Click
        Response.Redirect("overview.aspx")
    End Sub

End Class
