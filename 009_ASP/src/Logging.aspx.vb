Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.UI.WebControls

''' <summary>
''' Realtime log viewer: the logging servers of WEB_LOGGING_SERVERS, the log files in the chosen
''' server's logging path, and the selected file's end (or all of it) filtered, searched and
''' refreshed by the timer.
''' </summary>
Public Class Logging
    Inherits System.Web.UI.Page

    Protected WithEvents updateProgressMain As Global.System.Web.UI.UpdateProgress
    Protected WithEvents lblMessageCaption As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageDrag As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents lblMessageMessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents imgMessage As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ButtonOK As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelMessage As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents ButtonMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ButtonMessage_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents lblMessageBusy As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageBusy As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents UpdatePanelBusy As Global.System.Web.UI.UpdatePanel
    Protected WithEvents cmdPopupMessageLog As Global.System.Web.UI.WebControls.Button
    Protected WithEvents popupMessageBusy As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents lblHeader2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelLogging As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender5 As Global.AjaxControlToolkit.DropShadowExtender
    Protected WithEvents cmbServers As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtSearch As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents cmdFind As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdFindNext As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmbFilter As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents cmbFontSize As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents chkCompleteFile As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkRefresh As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents cmdRefreshFiles As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdRefreshLog As Global.System.Web.UI.WebControls.Button
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents treeview1 As Global.ComponentArt.Web.UI.TreeView
    Protected WithEvents panelFileManager As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents panelMain As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents UpdatePanelTreeview As Global.System.Web.UI.UpdatePanel
    Protected WithEvents TreeviewContent As Global.ComponentArt.Web.UI.SplitterPaneContent
    Protected WithEvents tmrRefresh As Global.System.Web.UI.Timer
    Protected WithEvents lblDaemonLog As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents UpdatePanelLog As Global.System.Web.UI.UpdatePanel
    Protected WithEvents logContent As Global.ComponentArt.Web.UI.SplitterPaneContent
    Protected WithEvents Splitter1 As Global.ComponentArt.Web.UI.Splitter

    'DIMENSIONS
    Private Const gReadLogsize As Long = 40960

    ''' <summary>
    ''' The checks run in a fixed order: licence, then login, then the realtime-logging right.
    ''' Response.Redirect(url) ends the response, so later checks and the first-load setup never run
    ''' for a refused request. Setup from the app settings happens only on the first request, so
    ''' postbacks keep whatever the user has changed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Check license (the daemon licence, as on the services page)
        If Not Session("CheckLicense") Then
            ' The licence result is cached in the session, so a licensed session checks only once.
            ' A False result makes the test true again, so an unlicensed session re-checks on
            ' every request.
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
            If Session("AllowRealtimeLogging") <> 1 Then
                Session("ErrorMessage") = "You are not authorized to see this page."
                Response.Redirect("Error.aspx")
            End If
            If Not Page.IsPostBack Then
                ' The setting is in seconds and the timer takes milliseconds, so "5" becomes 5000.
                ' CInt throws if the setting is missing or not numeric.
                tmrRefresh.Interval = CInt(ConfigurationManager.AppSettings("ViewLogfilesAutoRefreshTime")) * 1000
                chkRefresh.Checked = (ConfigurationManager.AppSettings("ViewLogfilesAutoRefresh") = "1")
                ' The timer follows the checkbox, so no ticks post back while auto-refresh starts
                ' unchecked.
                tmrRefresh.Enabled = chkRefresh.Checked
                chkCompleteFile.Checked = (ConfigurationManager.AppSettings("LoggingLoadCompleteFile") = "1")
                ' The configured size is applied only if the dropdown offers that value. Appending
                ' "" turns a missing setting into an empty string, which matches no item.
                If cmbFontSize.Items.FindByValue(ConfigurationManager.AppSettings("LoggingDefaultFontSize") & "") IsNot Nothing Then
                    cmbFontSize.Text = ConfigurationManager.AppSettings("LoggingDefaultFontSize")
                End If
                ' LoadServers also fills the file tree, so the first page already lists the files
                ' of the first server.
                LoadServers()
            End If
        End If

    End Sub

    ''' <summary>
    ''' This sets the icon, caption and text, then opens the modal popup. Any failure is swallowed,
    ''' so showing an error can never raise a second one in the caller's Catch.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)

        Try
            If bError Then
                imgMessage.ImageUrl = "images/StatusAnnotations_Critical_32_contrast-white.png"
            Else
                imgMessage.ImageUrl = "images/StatusAnnotations_Complete_and_ok_32_contrast-white.png"
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()
        Catch exp As Exception
            'do nothing
        End Try

    End Sub

    'The logging servers the user may see (all of them for a super admin), the logging path as value
    Private Sub LoadServers()

        Dim conn As SqlConnection = Nothing
        Dim reader As SqlDataReader = Nothing
        Try
            ' Clearing first keeps a reload from duplicating entries.
            cmbServers.Items.Clear()
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("WEBDB").ConnectionString)
            conn.Open()
            reader = New SqlCommand("SELECT colName, colLoggingPath FROM WEB_LOGGING_SERVERS ORDER BY colName", conn).ExecuteReader
            While reader.Read
                ' The user's server list is colon-separated. Wrapping both sides in colons forces
                ' a whole-name match: "A:B" becomes ":A:B:", which contains ":A:" but not ":AB:".
                ' Super admins skip the test.
                If Session("Super Admin") = "1" Or (":" & Session("LoggingServers") & ":").Contains(":" & reader("colName") & ":") Then
                    ' The item value is the logging path. LoadFiles and ShowLog read it back
                    ' through SelectedValue.
                    cmbServers.Items.Add(New ListItem(reader("colName") & "", reader("colLoggingPath") & ""))
                End If
            End While
        Catch ex As Exception
            ShowMessage(ex.Message, "Logging servers", True)
        Finally
            ' The reader is closed before its connection, on success or failure alike.
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Close()
        End Try
        ' This runs even after a database error. With no servers listed, LoadFiles only clears the
        ' view and stops.
        LoadFiles()

    End Sub

    'The log files of the selected server, newest first
    Private Sub LoadFiles()

        ' The tree and log text are cleared before anything else, so a server change never leaves
        ' the previous server's files or log on screen.
        treeview1.Nodes.Clear()
        lblDaemonLog.Text = ""
        If cmbServers.SelectedItem Is Nothing Then Exit Sub
        Try
            ' Only the top-level files of the path are listed, newest write time first. The full
            ' path goes into Value, which ShowLog later passes to ReadLog.
            For Each fiFile As FileInfo In New DirectoryInfo(cmbServers.SelectedValue).GetFiles().OrderByDescending(Function(f) f.LastWriteTime)
                Dim node As New ComponentArt.Web.UI.TreeViewNode
                node.Text = fiFile.Name
                node.Value = fiFile.FullName
                node.Target = "File"
                treeview1.Nodes.Add(node)
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, "Log files", True)
        End Try

    End Sub

    Private Sub ShowLog()

        ' With no file selected, the log area keeps its current content.
        If treeview1.SelectedNode Is Nothing Then Exit Sub
        Try
            ' ReadLog already returns encoded HTML lines, and the Literal renders them as is. The
            ' font size value goes straight into the style attribute.
            lblDaemonLog.Text = "<div style=""font-size:" & cmbFontSize.SelectedValue & """>" & _
                ReadLog(treeview1.SelectedNode.Value, chkCompleteFile.Checked, cmbFilter.SelectedValue, txtSearch.Text) & "</div>"
        Catch ex As Exception
            ShowMessage(ex.Message, "Log file", True)
        End Try

    End Sub

    ''' <summary>
    ''' The log file as HTML lines: its last gReadLogsize bytes (the first, cut line dropped) or all
    ''' of it; with a filter only the lines that hold it (e.g. ERROR); each hit of the search text marked.
    ''' </summary>
    Friend Shared Function ReadLog(ByVal strFile As String, ByVal bComplete As Boolean, ByVal strFilter As String, ByVal strSearch As String) As String

        Dim outDoc As New System.Text.StringBuilder
        ' FileShare.ReadWrite lets the file be read while another process still has it open for
        ' writing.
        Using fs As New FileStream(strFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim logFil As New StreamReader(fs, System.Text.Encoding.Default)
            ' Only in tail mode with a file longer than gReadLogsize does reading start that many
            ' bytes before the end. A 100000-byte file is read from byte 59040. The seek must come
            ' before the reader's first read, or buffered data from the start would be returned.
            If Not bComplete And fs.Length > gReadLogsize Then
                fs.Seek(-gReadLogsize, SeekOrigin.End)
                ' The seek usually lands mid-line, so that partial first line is discarded.
                logFil.ReadLine()
            End If
            While Not logFil.EndOfStream
                Dim line As String = logFil.ReadLine
                ' An empty filter keeps every line. Otherwise the match is a case-insensitive
                ' substring test, so "error" keeps lines containing "ERROR".
                If strFilter = "" OrElse line.IndexOf(strFilter, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    ' Encoding comes before marking, so log text can never become markup while the
                    ' inserted <mark> tags stay intact.
                    line = HttpUtility.HtmlEncode(line)
                    If strSearch <> "" Then
                        ' The search text is encoded the same way so it matches the encoded line:
                        ' "a<b" is looked for as "a&lt;b". Escape makes it literal, and $0 keeps
                        ' each hit's own casing.
                        line = Regex.Replace(line, Regex.Escape(HttpUtility.HtmlEncode(strSearch)), "<mark>$0</mark>", RegexOptions.IgnoreCase)
                    End If
                    outDoc.Append(line).Append("<br/>")
                End If
            End While
        End Using
        Return outDoc.ToString

    End Function

    ''' <summary>
    ''' Changing the server and pressing refresh both rebuild the file list and empty the log view.
    ''' </summary>
    Protected Sub cmbServers_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbServers.SelectedIndexChanged, cmdRefreshFiles.Click
        LoadFiles()
    End Sub

    Protected Sub treeview1_NodeSelected(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.TreeViewNodeEventArgs) Handles treeview1.NodeSelected
        ShowLog()
    End Sub

    ''' <summary>
    ''' Every view option goes through here, and each one re-reads the file with all current
    ''' settings. Find and Find Next do the same thing: no search position is kept between clicks.
    ''' </summary>
    Protected Sub cmdRefreshLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefreshLog.Click, cmdFind.Click, cmdFindNext.Click, cmbFilter.SelectedIndexChanged, cmbFontSize.SelectedIndexChanged, chkCompleteFile.CheckedChanged
        ShowLog()
    End Sub

    Protected Sub chkRefresh_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRefresh.CheckedChanged
        ' Disabling the timer stops the periodic postbacks altogether, not just the refreshes.
        tmrRefresh.Enabled = chkRefresh.Checked
    End Sub

    Protected Sub tmrRefresh_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrRefresh.Tick
        ' Each tick re-reads the selected file from disk, so new lines written since the last tick
        ' appear with the same filter, search and size settings.
        If chkRefresh.Checked Then ShowLog()
    End Sub

End Class
