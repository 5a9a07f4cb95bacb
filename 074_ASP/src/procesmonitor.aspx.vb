' Renders a status board of monitored processes as a grid of icons, either the top-level board or
' the members of one process group chosen through the Groep query string. Page_Load gates each
' request through a once-per-session license check and the user's authentication level. On a first
' load it copies database configuration into session (Startup) and then builds the grid, and the
' timer tick rebuilds it on every interval. RefreshMonitor reads Board rows, colours each cell by
' status (asking GetGroupStatus for group rows) and attaches a hidden detail panel that opens
' through a modal popup. Session keys such as CiIconSize, CiItemCount, CiHeartBeat, CiHideProcess
' and RefreshMonitor carry the state shared between these methods.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Security.Cryptography
Imports System.Globalization
Imports System.Configuration
Imports AjaxControlToolkit

Partial Public Class ProcesMonitor
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    'Variables voor register Initialisatie
    Private lbtVector As Byte() = {240, 3, 45, 29, 0, 76, 173, 59}
    ''' <summary>
    ''' Last registry subkey under which CheckLicense reads the four activation values.
    ''' </summary>
    Dim ApplicationID As String = "PropertyAnalyzer"
    ''' <summary>
    ''' Seed that CheckDaemonLicense sets before each CheckLicense call; joined with the machine
    ''' name it becomes both the decryption key and the signing key.
    ''' </summary>
    Dim ApplicationDATA As String
    ''' <summary>
    ''' Company and LicenseHive form the middle of the registry path. They are assigned only in
    ''' CheckDaemonLicense, so that method has to run before CheckLicense.
    ''' </summary>
    Dim Company As String
    Dim LicenseHive As String

    ''' <summary>
    ''' Order matters here: license first, then authentication, then level 1 authorisation. Each
    ''' failure stores an error key in session and redirects to Login.aspx, and
    ''' Response.Redirect(url) ends the response so the rest of the handler does not run.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Controle licentie uitvoeren bij eerste keer dat pagina geladen wordt
        If Not Session("ActiveLicense") Then
            ' The license result is cached in session, so the registry check and decryption run
            ' again only while the session has no successful result.
            Session("ActiveLicense") = CheckDaemonLicense()
            If Not Session("ActiveLicense") Then
                Session("ErrorMessage") = "UnlicensedCopy"
                Response.Redirect("Login.aspx")
            End If
        End If

        'Controle machtiging gebruiker
        If Not User.Identity.IsAuthenticated Then
            Session("ErrorMessage") = "AuthenticationStub"
            Response.Redirect("Login.aspx")
        Else
            ' Only users whose session AuthenticationLevel is 1 may see the monitor; any other
            ' value sends them back to the login page.
            If Session("AuthenticationLevel") <> 1 Then
                Session("ErrorMessage") = "AuthorisationStub"
                Response.Redirect("Login.aspx")
            End If

            'Default properties en op de pagina aanzetten.  Alleen uitvoeren bij de eerste keer dat de pagina wordt aangeroepen. (Géén PostBack)
            If Not Page.IsPostBack Then
                ' Clearing the flag on a fresh load keeps a True value, left behind by an
                ' interrupted earlier refresh, from blocking every later RefreshMonitor call in
                ' this session.
                Session("RefreshMonitor") = False

                'Check user cookies. Er is geen profiel op server voor standaard gebruiker.
                If Request.Cookies("AutoSwitch") IsNot Nothing Then
                    ' The cookie holds the preference saved by chkAutoSwitch_CheckedChanged for
                    ' seven days, so the setting survives into a new session.
                    Session("AutoSwitch") = Request.Cookies("AutoSwitch").Value.ToString
                End If

                'Controller Autoswitch
                chkAutoSwitch.Checked = Session("AutoSwitch")
                ' The auto-switch checkbox is shown only when the session allows the process
                ' monitor view.
                chkAutoSwitch.Visible = Session("ShowMonProcessen")

                ' Main CSS
                StyleSheetTheme.Href = "styles/themes/" & ConfigurationManager.AppSettings("CSSfolder") & "/style_main.css"
                StyleSheetIcons.Href = "styles/themes/" & ConfigurationManager.AppSettings("CSSfolder") & "/icons.css"
                ' The configured refresh value is in seconds and the timer interval is in
                ' milliseconds; a setting of 30 gives 30000.
                tmrRefresh.Interval = CInt(ConfigurationManager.AppSettings("ProcessKiosk_Refresh")) * 1000

                'Set buttons and properties
                If Session("ShowMonProcessen") = 1 Then
                    ' The monitor button and its literal appear only when ShowMonProcessen is 1;
                    ' otherwise they keep their markup default.
                    cmdMonitor.Visible = 1
                    litMonitor.Visible = 1
                End If

                'Default Monitor Header
                lblHeader.Text = "Makelaarsjaarverslag"

                'Get configuration variables
                Startup()
            End If

            ' The grid is rebuilt on every request, postbacks included, because the controls
            ' RefreshMonitor creates are dynamic and are not recreated from view state. A group
            ' link adds Groep and GroepOmschrijving to the URL.
            If Request.QueryString("Groep") = "" Then
                RefreshMonitor()
            Else
                RefreshMonitor(Request.QueryString("Groep"), Request.QueryString("GroepOmschrijving"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the shared message popup and opens it. A blank message shows nothing. Any exception
    ''' here, including a Nothing message failing on Trim, is swallowed, so showing an error never
    ''' raises a second one.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)
        Try
            'Interrupt method if message is empty
            If strMessage.Trim = "" Then
                Exit Sub
            End If

            ' bError picks the icon only: cancel for errors, accept otherwise. The caption and
            ' text are used as given.
            If bError = True Then
                imgMessage.ImageUrl = "icons/16x16/action/action_cancel.ico"
            Else
                imgMessage.ImageUrl = "icons/16x16/action/action_accept.ico"
            End If

            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()
        Catch ex As Exception
        End Try

    End Sub
    Protected Sub cmdBack_Click(sender As Object, e As EventArgs) Handles cmdBack.Click
        Response.Redirect("ProcessKiosk.aspx")
    End Sub
    ''' <summary>
    ''' Reads the first row of Configuratie into session: icon width, items per grid row, heartbeat
    ''' timeout in minutes and the hide flag. RefreshMonitor and GetGroupStatus read these values,
    ''' so Startup must run before the first refresh.
    ''' </summary>
    Private Sub Startup()
        Dim sconProcesmonitor As SqlConnection = Nothing
        Dim dtrProcesmonitor As SqlDataReader = Nothing
        Dim scmdProcesMonitor As New SqlCommand
        Try

            sconProcesmonitor = New SqlConnection(ConfigurationManager.ConnectionStrings("connstrProcesMonitor").ConnectionString)
            sconProcesmonitor.Open()

            scmdProcesMonitor = New SqlCommand("SELECT * FROM Configuratie", sconProcesmonitor)

            dtrProcesmonitor = scmdProcesMonitor.ExecuteReader
            ' Only the first row is used; an empty table leaves the session values as they already
            ' were.
            If dtrProcesmonitor.Read Then
                Session("CiIconSize") = dtrProcesmonitor.Item("Cf_IconSize")
                Session("CiItemCount") = dtrProcesmonitor.Item("Cf_ItemCount")
                Session("CiHeartBeat") = dtrProcesmonitor.Item("Cf_HeartBeatTimeout")
                Session("CiHideProcess") = dtrProcesmonitor.Item("Cf_HideProcess")
            End If
            ' When the stored hide flag is 0, the icon size, item count and hide flag are replaced
            ' by the Sys* session values. The heartbeat keeps the database value.
            If Session("CiHideProcess") = 0 Then
                Session("CiIconSize") = Session("SysIconSize")
                Session("CiItemCount") = Session("SysItemCount")
                Session("CiHideProcess") = Session("SysHideProcess")
            End If

        Catch ex As Exception

            ' A database failure is shown in the popup, and page loading carries on with whatever
            ' configuration the session already holds.
            ShowMessage(ex.Message, "ErrorStartupStub", 1)

        Finally
            'close connection

            If Not dtrProcesmonitor Is Nothing Then
                ' The reader is closed before its connection, and both checks allow for a failure
                ' before the object was created.
                dtrProcesmonitor.Close()
            End If

            If Not sconProcesmonitor Is Nothing Then
                sconProcesmonitor.Close()
                sconProcesmonitor.Dispose()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Top-level mode makes two passes: processes that belong to no group (Bd_Groups NULL or
    ''' empty), then group rows, whose colour comes from GetGroupStatus and whose ID links to that
    ''' group's page. Group mode builds a header panel with a back button, reads the group's member
    ''' list and shows only the Board rows matching those members.
    ''' </summary>
    Private Sub RefreshMonitor(Optional ByVal strGroup As String = "", Optional ByVal strGroupDescription As String = "")
        Dim sconProcesmonitor As SqlConnection = Nothing
        Dim dtrProcesmonitor As SqlDataReader = Nothing
        Dim scmdProcesMonitor As New SqlCommand
        Try
            'Interrupt refresh if running
            If Session("RefreshMonitor") Then
                Exit Sub
            Else
                'Disable refresh
                Session("RefreshMonitor") = True
            End If

            'initialize
            sconProcesmonitor = New SqlConnection(ConfigurationManager.ConnectionStrings("connstrProcesMonitor").ConnectionString)
            sconProcesmonitor.Open()

            Dim MonitorTable As New HtmlTable, MainTable As New HtmlTable, MonitorRows As New HtmlTableRow, TblDescriptionRows As New HtmlTableRow, MonitorCell As New HtmlTableCell, TblDescriptionCell As New HtmlTableCell
            Dim MonitorLiteral As New Literal
            Dim MonitorLabel As New Label
            Dim MonitorImage As New Image
            Dim DescriptionPanel As New Panel
            Dim GroupPanel As New Panel
            Dim ProcessPanel As New Panel

            ' Running counters give every dynamic image, panel and popup an ID unique within the
            ' placeholder, which the client-side $find calls depend on.
            Dim Cnt_Image As Integer = 1
            Dim Cnt_Panel As Integer = 1
            Dim Cnt_GroupPanel As Integer = 1
            Dim Cnt_Popup As Integer = 1
            ' TableHeader stays True while the grouped second pass is still pending. TableRow
            ' becomes True during that pass and switches cells to group status and group links.
            Dim TableHeader As Boolean = True
            Dim TableRow As Boolean = False
            Dim GroupHeader As Boolean = False
            Dim ButtonBack As New Button
            Dim DiagramPopupExtender As New ModalPopupExtender

            'Table Manipulate
            MonitorTable.Width = "100%"
            MonitorTable.CellPadding = 10
            MonitorTable.CellSpacing = 0
            MonitorTable.Border = 0
            MonitorTable.Attributes.Add("align", "left")

            'Create SQL Monitor statements
            Dim idx As Integer = 0
            ' TR notes whether the last cell closed a full row that was already added, so the
            ' trailing row is not added a second time.
            Dim TR As Boolean = False

            ' Controls from the previous build are removed first; otherwise a timer postback would
            ' stack a second grid under the first.
            phPMcontrols.Controls.Clear()

            Dim strSql As String = ""
            Dim strSqlGroup As String = ""
            Dim lstGroupNames As New List(Of String)

            ' Each unchecked status box adds an exclusion to both queries, compared in lowercase.
            ' With only chkError checked, both queries gain the 'ok' and 'warning' exclusions and
            ' show only error rows.
            If strGroup = "" Then
                strSql = "SELECT Bd_ID, Bd_GX, Bd_GY, Bd_Description, Bd_Status, Bd_DateTime, Bd_InfoText FROM Board WHERE (Bd_Groups IS NULL OR Bd_Groups = '')"
                strSqlGroup = "SELECT Bd_ID, Bd_GX, Bd_GY, Bd_Description, Bd_Status, Bd_DateTime, Bd_InfoText FROM Board WHERE (Bd_Groups <> '')"    'Flag for alternative SQL query
                If chkOk.Checked = False Then               'Checkbox Ok is not Checked.
                    strSql &= " And (Lower(Bd_Status) <> 'ok')"
                    strSqlGroup &= " And (Lower(Bd_Status) <> 'ok')"
                End If

                If chkWarning.Checked = False Then          'Checkbox Warning is not checked
                    strSql &= " And (Lower(Bd_Status) <> 'warning')"
                    strSqlGroup &= " And (Lower(Bd_Status) <> 'warning')"
                End If

                If chkError.Checked = False Then            'Checkbox Error is not checked
                    strSql &= " And (Lower(Bd_Status) <> 'error')"
                    strSqlGroup &= " And (Lower(Bd_Status) <> 'error')"
                End If

                ' Both branches sort the same way, since ASC is the SQL default.
                If Session("CiHideProcess") = 1 Then
                    strSql &= " ORDER BY Bd_Sort,Bd_Description"
                    strSqlGroup &= " ORDER BY Bd_Sort,Bd_Description"
                Else
                    strSql &= " ORDER BY Bd_Sort ASC, Bd_Description ASC"
                    strSqlGroup &= " ORDER BY Bd_Sort ASC, Bd_Description ASC"
                End If


            Else
                'Only refresh page if processgroup (Bd_ID LIKE strGroup) is within user profile
                If Not (Session("Processgroups").ToString.Contains("~" & strGroup & "~")) And Session("IsAdministrator") <> "1" Then
                    'Refresh page and return without any action
                    Response.Redirect("ProcessKiosk.aspx")
                    ' Users whose ~-delimited Processgroups string lacks the group, and who are
                    ' not administrators, are sent back before any query runs.
                    Return
                End If

                'Only add Group to GroupMonitoring
                GroupPanel = New Panel
                ' The group view is wrapped in a grey bordered panel that holds the header table
                ' and, later, the member grid.
                GroupPanel.ID = "GroupPanel" & Cnt_GroupPanel.ToString
                Cnt_GroupPanel += 1
                GroupPanel.BorderWidth = 2
                GroupPanel.BorderColor = System.Drawing.Color.Gray   'Panel Border Color
                GroupPanel.BorderStyle = BorderStyle.Solid      'Panel Border style

                MainTable.CellPadding = 0
                MainTable.CellSpacing = 0
                MainTable.Border = 0
                MainTable.Attributes.Add("align", "left")

                MonitorCell = New HtmlTableCell
                MonitorCell.Attributes.Add("width", "79%")
                MonitorLiteral = New Literal
                ' Query-string values are HTML-encoded before going into the literal, because they
                ' come straight from the URL.
                MonitorLiteral.Text = "<b>" & HttpUtility.HtmlEncode(strGroup) & "&nbsp;</b><br>" & HttpUtility.HtmlEncode(strGroupDescription)
                MonitorCell.Controls.Add(MonitorLiteral)
                MonitorRows.Cells.Add(MonitorCell)

                MonitorCell = New HtmlTableCell
                MonitorCell.Attributes.Add("width", "21%")
                ButtonBack = New Button
                ButtonBack.Text = "Vorige"
                ButtonBack.CssClass = "button"
                ' The back button navigates on the client, and return false stops the postback.
                ButtonBack.OnClientClick = "location.href='ProcessKiosk.aspx';return false;"
                MonitorCell.Controls.Add(ButtonBack)
                MonitorRows.Cells.Add(MonitorCell)

                MainTable.Rows.Add(MonitorRows)
                GroupPanel.Controls.Add(MainTable)

                MainTable = New HtmlTable

                'ProcessGroup has been added to monitor
                TableHeader = False

                ' Reads the member list of the requested group; a group row with a NULL or empty
                ' list returns no row.
                strSql = "SELECT Bd_Groups FROM Board WHERE (Bd_ID = @Group) AND Bd_Groups IS NOT NULL AND Bd_Groups <> ''"
                strSqlGroup = ""

                scmdProcesMonitor = New SqlCommand(strSql, sconProcesmonitor)
                scmdProcesMonitor.Parameters.AddWithValue("@Group", strGroup)
                dtrProcesmonitor = scmdProcesMonitor.ExecuteReader
                If dtrProcesmonitor.Read Then
                    ' Concatenating with "" turns a DBNull column into an empty string before the
                    ' comparison.
                    If dtrProcesmonitor.Item("Bd_Groups") & "" <> "" Then
                        strSql = "SELECT Bd_ID, Bd_GX, Bd_GY, Bd_Description, Bd_Status, Bd_DateTime, Bd_InfoText FROM Board WHERE ("

                        ' Bd_Groups is pipe-separated, and each non-empty name gets its own
                        ' numbered LIKE parameter. For "A|B%" the text grows to "(Bd_ID LIKE
                        ' @Group0) OR(Bd_ID LIKE @Group1) OR", with "A" and "B%" queued in
                        ' lstGroupNames.
                        For Each strGroupName As String In (dtrProcesmonitor.Item("Bd_Groups") & "").ToString.Split("|")
                            If strGroupName <> "" Then
                                strSql = strSql & "(Bd_ID LIKE @Group" & lstGroupNames.Count.ToString & ") OR"   ' Bd_ID like strGroupName
                                lstGroupNames.Add(strGroupName)
                            End If
                        Next

                        ' Cuts the trailing " OR" (three characters) and closes the WHERE
                        ' parenthesis.
                        strSql = strSql.Substring(0, strSql.Length - 3) & ")"

                        If Session("CiHideProcess") = 1 Then
                            strSql &= " ORDER BY Bd_Sort,Bd_Description"
                        Else
                            strSql &= " ORDER BY Bd_Sort ASC, Bd_Description ASC"
                        End If

                    End If
                Else
                    'No refresh monitor executed
                    strSql = "SELECT Bd_ID, Bd_GX, Bd_GY, Bd_Description, Lower(Bd_Status) AS Bd_Status FROM Board WHERE 0=1"
                End If

                ' The reader must be closed before the same connection can run the member query.
                dtrProcesmonitor.Close()

                'Next SQL statement -> HeaderIcon
                GroupHeader = True

            End If


            ' The parameters are bound in the same order the names were numbered above; in
            ' top-level mode the list is empty and no parameters are added.
            scmdProcesMonitor = New SqlCommand(strSql, sconProcesmonitor)
            For intGroup As Integer = 0 To lstGroupNames.Count - 1
                scmdProcesMonitor.Parameters.AddWithValue("@Group" & intGroup.ToString, lstGroupNames(intGroup))
            Next
            dtrProcesmonitor = scmdProcesMonitor.ExecuteReader
            MonitorRows = New HtmlTableRow

            ' The outer loop runs one reader pass for strSql and, in top-level mode, a second pass
            ' for strSqlGroup. In group mode TableHeader is already False and strSqlGroup is
            ' empty, so it exits after one pass.
            Do
                Do While dtrProcesmonitor.Read

                    'Filtertje: Check voor normaal proces.
                    If Session("IsAdministrator") = "1" Or (Session("Processgroups").ToString.Contains("~" & dtrProcesmonitor.Item("Bd_ID") & "~")) Or Session("Processgroups").ToString.Contains("~" & strGroup & "~") Then
                        Dim imgStatus As String = ""

                        'Check GroupStatus
                        If TableRow Then
                            ' In the grouped pass a row takes the combined status of its members
                            ' rather than its own stored status.
                            imgStatus = GetGroupStatus(dtrProcesmonitor.Item("Bd_Id") & "")
                            'Check Status Normal
                        Else
                            imgStatus = dtrProcesmonitor.Item("Bd_Status").ToString.ToLower
                            ' Heartbeat rule: if the last update is older than CiHeartBeat
                            ' minutes, the cell shows as warning whatever status is stored. With a
                            ' timeout of 10 and an update 15 minutes ago, the status becomes
                            ' warning.
                            If DateDiff(DateInterval.Minute, dtrProcesmonitor.Item("Bd_DateTime"), Date.Now) > Session("CiHeartBeat") Then imgStatus = "warning"
                        End If

                        MonitorCell = New HtmlTableCell
                        ' The status word picks the CSS class, for example ProcessKiosk_error.
                        MonitorCell.Attributes.Add("class", "ProcessKiosk_" & imgStatus)

                        MonitorImage = New Image
                        MonitorImage.ID = "img" & Cnt_Image.ToString
                        MonitorImage.Attributes.Add("align", "left")
                        Cnt_Image += 1
                        ' The icon file is named after the process ID, and its width is CiIconSize
                        ' pixels.
                        MonitorImage.ImageUrl = "icons/" & dtrProcesmonitor.Item("Bd_ID") & ".ico"
                        MonitorImage.Width = New Unit(CDbl(Session("CiIconSize")), UnitType.Pixel)
                        MonitorImage.ToolTip = dtrProcesmonitor.Item("Bd_GX") & ", " & ", " & " : "

                        MonitorLiteral = New Literal

                        ' Group rows link to the kiosk page with the group ID and Bd_GX as its
                        ' description, and both are URL-encoded.
                        If TableRow Then

                            'Make Group-page
                            MonitorLiteral.Text = "<a href=""ProcessKiosk.aspx?Groep=" & HttpUtility.UrlEncode(dtrProcesmonitor.Item("Bd_Id").ToString) & "&GroepOmschrijving=" & HttpUtility.UrlEncode(dtrProcesmonitor.Item("Bd_GX").ToString) & """ Style=""text-decoration: none"">" & dtrProcesmonitor.Item("Bd_Id") & "</a>"

                        Else
                            MonitorLiteral.Text = "<font color='blue'>" & dtrProcesmonitor.Item("Bd_Id") & "</font>"
                        End If

                        ' Each cell's details sit in a panel hidden with display:none; only its
                        ' ModalPopupExtender makes it visible.
                        DescriptionPanel = New Panel
                        DescriptionPanel.ID = "DescriptionPanel" & Cnt_Panel.ToString
                        Cnt_Panel += 1
                        DescriptionPanel.CssClass = "ProcessKiosk_Description"
                        DescriptionPanel.Style.Add("display", "none")

                        MainTable = New HtmlTable

                        MainTable.Attributes.Add("cellspacing", "0")
                        MainTable.Attributes.Add("cellpadding", "0")
                        MainTable.Attributes.Add("width", "100%")
                        MainTable.Attributes.Add("border", "0")

                        TblDescriptionRows = New HtmlTableRow
                        TblDescriptionCell = New HtmlTableCell

                        TblDescriptionCell.Attributes.Add("align", "left")
                        TblDescriptionCell.ColSpan = 2

                        MonitorLabel = New Label
                        MonitorLabel.Text = "Beschrijving: " & dtrProcesmonitor.Item("Bd_GX") & "<br>"

                        TblDescriptionCell.Controls.Add(MonitorLabel)

                        TblDescriptionRows.Controls.Add(TblDescriptionCell)
                        MainTable.Rows.Add(TblDescriptionRows)

                        'SubTable
                        TblDescriptionRows = New HtmlTableRow
                        TblDescriptionCell = New HtmlTableCell
                        TblDescriptionCell.ColSpan = 2
                        TblDescriptionCell.Attributes.Add("align", "left")

                        ProcessPanel = New Panel
                        ProcessPanel.CssClass = "Panel_ProcesMonitor"

                        MonitorLabel = New Label
                        ' The detail text for a warning (stale or stored) shows the minutes since
                        ' the last update. Otherwise it shows Bd_InfoText, or the default text
                        ' when that is empty.
                        Dim strDescriptiontext As String = "Geen informatie beschikbaar"
                        If imgStatus = "warning" Then
                            strDescriptiontext = "Geen communicatie met laatste " & DateDiff(DateInterval.Minute, dtrProcesmonitor.Item("Bd_DateTime"), Date.Now).ToString & " min"
                        ElseIf dtrProcesmonitor.Item("Bd_InfoText") & "" <> "" Then
                            strDescriptiontext = dtrProcesmonitor.Item("Bd_InfoText") & ""
                        End If

                        MonitorLabel.Text = strDescriptiontext

                        ProcessPanel.Controls.Add(MonitorLabel)
                        TblDescriptionCell.Controls.Add(ProcessPanel)
                        TblDescriptionRows.Cells.Add(TblDescriptionCell)
                        MainTable.Rows.Add(TblDescriptionRows)

                        Dim targetcontrol As Button
                        ' One extender per cell. BehaviorID equals the ID so the mouseover script
                        ' can $find it. The extender needs a TargetControlID, so a hidden button
                        ' serves as target while the icon's mouseover actually opens the popup.
                        DiagramPopupExtender = New ModalPopupExtender
                        DiagramPopupExtender.ID = "ModalPopupExtender" & Cnt_Popup.ToString
                        DiagramPopupExtender.BackgroundCssClass = "PopupBackground"
                        DiagramPopupExtender.BehaviorID = DiagramPopupExtender.ID
                        DiagramPopupExtender.PopupControlID = DescriptionPanel.ID

                        targetcontrol = New Button
                        targetcontrol.Style.Add("display", "none")
                        targetcontrol.ID = "button" & Cnt_Popup.ToString
                        DiagramPopupExtender.TargetControlID = targetcontrol.ID

                        MonitorImage.Attributes.Add("onmouseover", "$find('" & DiagramPopupExtender.BehaviorID & "').showPopup();")

                        ' The target buttons and extenders go straight into the placeholder rather
                        ' than into the cell, but still share the naming scope the popup IDs
                        ' resolve in.
                        phPMcontrols.Controls.Add(targetcontrol)
                        phPMcontrols.Controls.Add(DiagramPopupExtender)

                        Cnt_Popup += 1

                        TblDescriptionRows = New HtmlTableRow
                        TblDescriptionCell = New HtmlTableCell

                        TblDescriptionCell.Attributes.Add("align", "left")
                        MonitorLabel = New Label
                        ' The timestamp is shown day-first with a 24-hour clock, for example
                        ' 05-03-2024 14:07:09.
                        MonitorLabel.Text = "Laatste update: " & Format(dtrProcesmonitor.Item("Bd_DateTime"), "dd-MM-yyyy HH:mm:ss")
                        TblDescriptionCell.Controls.Add(MonitorLabel)

                        TblDescriptionRows.Controls.Add(TblDescriptionCell)

                        ButtonBack = New Button
                        ButtonBack.Text = "Verbergen"
                        ' Cnt_Popup has already been incremented, so the hide button of popup n is
                        ' named Hide(n+1). The names stay unique.
                        ButtonBack.ID = "Hide" & Cnt_Popup.ToString
                        ButtonBack.CssClass = "button"
                        ButtonBack.OnClientClick = "$find('" & DiagramPopupExtender.BehaviorID & "').hidePopup();"

                        TblDescriptionCell = New HtmlTableCell
                        TblDescriptionCell.Attributes.Add("align", "right")

                        TblDescriptionCell.Controls.Add(ButtonBack)
                        TblDescriptionRows.Controls.Add(TblDescriptionCell)

                        MainTable.Rows.Add(TblDescriptionRows)

                        DescriptionPanel.Controls.Add(MainTable)

                        MonitorCell.Controls.Add(MonitorImage)
                        MonitorCell.Controls.Add(MonitorLiteral)
                        MonitorCell.Controls.Add(DescriptionPanel)
                        MonitorRows.Cells.Add(MonitorCell)
                        idx += 1

                        ' After CiItemCount cells the row is closed and a new one started. With
                        ' CiItemCount 5 and 12 visible items, the rows hold 5, 5 and 2 cells.
                        If idx = Session("CiItemCount") Then
                            idx = 0
                            MonitorTable.Rows.Add(MonitorRows)
                            MonitorRows = New HtmlTableRow
                            TR = True
                        Else
                            TR = False
                        End If

                    End If

                Loop

                ' After the ungrouped pass, the same reader variable is reopened on the group
                ' query, and the flags switch the loop body to group handling.
                If TableHeader And Not strSqlGroup = "" Then
                    dtrProcesmonitor.Close()

                    scmdProcesMonitor = New SqlCommand(strSqlGroup, sconProcesmonitor)
                    dtrProcesmonitor = scmdProcesMonitor.ExecuteReader
                    TableHeader = False
                    TableRow = True
                Else
                    Exit Do
                End If
            Loop

            ' Adds the last, partly filled row. When there were no visible items at all, TR is
            ' False and one empty row is added.
            If Not TR Then
                MonitorTable.Rows.Add(MonitorRows)
            End If

            ' The group page puts the grid inside the bordered header panel; the top-level page
            ' adds it directly.
            If GroupHeader Then
                'Add GroupPanel with buttons
                GroupPanel.Controls.Add(MonitorTable)
                phPMcontrols.Controls.Add(GroupPanel)
            Else
                'No Group monitoring, only controls
                phPMcontrols.Controls.Add(MonitorTable)
            End If


            'Refresh status mag weer.
            Session("RefreshMonitor") = False

        Catch ex As Exception

            ' On failure the guard flag is reset as well, so the next timer tick can try again.
            ShowMessage(ex.Message, "Mede_delen", 1)
            Session("RefreshMonitor") = False

        Finally
            'close connection

            If Not dtrProcesmonitor Is Nothing Then
                dtrProcesmonitor.Close()
            End If

            If Not sconProcesmonitor Is Nothing Then
                sconProcesmonitor.Close()
                sconProcesmonitor.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Combines the statuses of a group's members into one word. It uses two connections because
    ''' the reader on the group row stays open while each member is queried on the second one.
    ''' </summary>
    Private Function GetGroupStatus(ByVal strGroup As String) As String

        Dim sconProcesmonitor As SqlConnection = Nothing
        Dim sconProcesmonitorGS As SqlConnection = Nothing
        Dim dtrProcesmonitor As SqlDataReader = Nothing
        Dim scmdProcesMonitor As New SqlCommand
        Dim dtrProcesmonitorGS As SqlDataReader = Nothing
        Dim scmdProcesMonitorGS As New SqlCommand
        Dim Flag_Ok As Boolean, Flag_War As Boolean, Flag_Err As Boolean, Flag_NoInfo As Boolean
        Dim mStatusGroup As String
        Try

            'initialize
            sconProcesmonitor = New SqlConnection(ConfigurationManager.ConnectionStrings("connstrProcesMonitor").ConnectionString)
            sconProcesmonitor.Open()

            sconProcesmonitorGS = New SqlConnection(ConfigurationManager.ConnectionStrings("connstrProcesMonitor").ConnectionString)
            sconProcesmonitorGS.Open()

            ' Statuses are collected as text. A stale member adds "warning", and a fresh member
            ' adds its stored status followed by a space.
            Dim iStatusGroup As String = " "

            scmdProcesMonitor = New SqlCommand("SELECT Bd_Groups FROM Board WHERE (Bd_Id = @Group) AND Bd_Groups IS NOT NULL AND Bd_Groups <> ''", sconProcesmonitor)
            scmdProcesMonitor.Parameters.AddWithValue("@Group", strGroup)

            dtrProcesmonitor = scmdProcesMonitor.ExecuteReader

            If dtrProcesmonitor.Read Then
                For Each BoardGroup As String In (dtrProcesmonitor.Item("Bd_Groups") & "").ToString.Split("|")
                    If BoardGroup <> "" Then
                        scmdProcesMonitorGS = New SqlCommand("SELECT Bd_ID, Bd_GX, Bd_GY, Bd_Description, Bd_Status, Bd_DateTime FROM Board WHERE Bd_ID = @BoardGroup ORDER BY Bd_ID", sconProcesmonitorGS)
                        scmdProcesMonitorGS.Parameters.AddWithValue("@BoardGroup", BoardGroup)

                        dtrProcesmonitorGS = scmdProcesMonitorGS.ExecuteReader
                        If dtrProcesmonitorGS.Read Then
                            If DateDiff(DateInterval.Minute, dtrProcesmonitorGS.Item("Bd_DateTime"), Date.Now) > Session("CiHeartBeat") Then
                                iStatusGroup &= "warning"
                            Else
                                ' Stored statuses are appended without lowercasing, and the
                                ' Contains checks below are case-sensitive.
                                iStatusGroup &= dtrProcesmonitorGS.Item("Bd_Status") & " "
                            End If
                        End If
                        dtrProcesmonitorGS.Close()
                    End If
                Next
            End If

            ' Each flag records whether that status word occurs anywhere in the collected text.
            Flag_Err = iStatusGroup.Contains("error")
            Flag_War = iStatusGroup.Contains("warning")
            Flag_Ok = iStatusGroup.Contains("ok")
            Flag_NoInfo = iStatusGroup.Contains("noinfo")

            ' And binds tighter than Or, so this branch fires when any two different statuses
            ' occur together. Ok plus error gives warning. Error alone gives error, warning alone
            ' gives warning, and ok alone gives ok. No member status, or none of the four words,
            ' falls through to warning.
            If Flag_Err And Flag_War And Flag_Ok And Flag_NoInfo Or
                Flag_Err And Flag_War Or
                 Flag_Err And Flag_Ok Or
                 Flag_Err And Flag_NoInfo Or
                 Flag_War And Flag_Ok Or
                 Flag_War And Flag_NoInfo Or
                 Flag_Ok And Flag_NoInfo Then

                mStatusGroup = "warning"

            ElseIf Flag_Err Then

                mStatusGroup = "error"

            ElseIf Flag_War Then

                mStatusGroup = "warning"

            ElseIf Flag_Ok Then

                mStatusGroup = "ok"

            Else

                mStatusGroup = "warning"

            End If

        Catch ex As Exception

            ' A database failure is reported and the group shows as warning.
            ShowMessage(ex.Message, "Group_status", 1)
            mStatusGroup = "warning"

        Finally
            'close connection

            If Not dtrProcesmonitor Is Nothing Then
                dtrProcesmonitor.Close()
            End If
            If Not dtrProcesmonitorGS Is Nothing Then
                dtrProcesmonitorGS.Close()
            End If

            If Not sconProcesmonitor Is Nothing Then
                sconProcesmonitor.Close()
                sconProcesmonitor.Dispose()
            End If

            If Not sconProcesmonitorGS Is Nothing Then
                sconProcesmonitorGS.Close()
                sconProcesmonitorGS.Dispose()
            End If

        End Try

        Return mStatusGroup

    End Function

    ''' <summary>
    ''' With auto-switch on, each tick leaves for ProcessKiosk.aspx. Otherwise the current view (top
    ''' level or group from the query string) is rebuilt, subject to the RefreshMonitor guard.
    ''' </summary>
    Protected Sub tmrRefresh_Tick(sender As Object, e As EventArgs) Handles tmrRefresh.Tick

        'Check if AutoSwitch is active
        If Session("AutoSwitch") = 1 Then
            Response.Redirect("ProcessKiosk.aspx")
        ElseIf Request.QueryString("Groep") = "" Then
            RefreshMonitor()
        Else
            RefreshMonitor(Request.QueryString("Groep"), Request.QueryString("GroepOmschrijving"))
        End If

    End Sub

    Protected Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Response.Redirect("ProcessKiosk.aspx")
    End Sub

    Protected Sub cmdMonitor_Click(sender As Object, e As EventArgs) Handles cmdMonitor.Click
        Response.Redirect("ProcessKiosk.aspx")
    End Sub
    ''' <summary>
    ''' Sets the registry path parts and tries two seeds in turn; the first that validates wins. Any
    ''' exception gives False.
    ''' </summary>
    Private Function CheckDaemonLicense() As Boolean
        'Check Licence
        Try
            Company = "Minoza"
            LicenseHive = "Processkiosk"

            ApplicationDATA = "ProvephasE2006x88"

            If CheckLicense() Then
                Return True
            Else
                ApplicationDATA = "DarthRetrovirusX"
                Return CheckLicense()
            End If

        Catch ex As Exception

            'Do Nothing -> Return False
        End Try
        Return False

    End Function
    ''' <summary>
    ''' Reads ActivationKey through ActivationKey4 and decrypts each with the seed plus the machine
    ''' name, so the values only validate on the machine they were issued for. The first, second and
    ''' fourth values are required, and the third is an optional expiry date. The license is valid
    ''' when re-encrypting "host%name%u1%u2" reproduces the fourth value.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Try
            ' Purpose/Content:  The purpose of this is to check
            ' the validity of user access

            'Componenten voor de licentie worden hier opgehaald
            'en gedecrypt

            'get machine name
            Dim strHost As String = System.Windows.Forms.SystemInformation.ComputerName
            Dim strName As String
            Dim u1 As String
            Dim u2 As String
            Dim sName As String

            ' A missing registry value comes back as the "" default, which the next check reports
            ' as unlicensed.
            strName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "ActivationKey", ""), ApplicationDATA & strHost)
            u1 = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "ActivationKey2", ""), ApplicationDATA & strHost)
            u2 = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "ActivationKey3", ""), ApplicationDATA & strHost)
            sName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "ActivationKey4", ""), ApplicationDATA & strHost)

            If strName = "" Or u1 = "" Or sName = "" Then

                Return False

            Else
                'Proces uitvoeren wanneer er een licentie is
                If Calculate(strHost & "%" & strName & "%" & u1 & "%" & u2, sName, ApplicationDATA & strHost) Then
                    If u2 = "" Then
                        ' 1 converts to True for the Boolean return.
                        Return 1
                    Else
                        Dim rd As Long

                        ' Days from today to the expiry date, which must parse as "yyyy MM dd".
                        ' The license holds only for 0 to 65 days ahead: 30 days passes, while 70
                        ' days or yesterday (-1) fails. A date that does not parse throws and ends
                        ' in the Catch, which returns False.
                        rd = DateDiff(DateInterval.Day, Date.Now, DateTime.ParseExact(u2, "yyyy MM dd", DateTimeFormatInfo.InvariantInfo))

                        If rd > 65 Or rd < 0 Then
                            Return False
                        Else
                            Return True
                        End If
                    End If
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            'Return false
        End Try
        Return False

    End Function

    ''' <summary>
    ''' True only when encrypting strData with strKey gives exactly strReg; any exception counts as
    ''' a mismatch.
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
    ''' TripleDES encryption. The key is the 16-byte MD5 hash of the ASCII key string, and the IV is
    ''' the 8-byte lbtVector field (the TripleDES block size). The default CBC mode and PKCS7
    ''' padding apply, and the result is Base64. On any failure it returns "".
    ''' </summary>
    Public Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim MD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim inputByteArray() As Byte
        Try

            inputByteArray = System.Text.Encoding.ASCII.GetBytes(sInputVal)
            DES.Key = MD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(lscryptoKey))
            DES.IV = lbtVector

            sInputVal = Convert.ToBase64String(DES.CreateEncryptor.TransformFinalBlock(inputByteArray, 0, inputByteArray.Length))
            Return sInputVal

        Catch ex As Exception
        Finally
            ' Clear releases the key material whether or not encryption succeeded.
            DES.Clear()
            MD5.Clear()
            DES = Nothing
            MD5 = Nothing
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Forwards to DecryptString128Bit; Data is passed ByRef but not changed.
    ''' </summary>
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        DoDecrypt = DecryptString128Bit(Data, strKey)
    End Function


    ''' <summary>
    ''' Rijndael decryption with the default 128-bit block and a fixed 16-byte IV. The key string is
    ''' cut or padded to 32 characters, which gives a 256-bit key when each character encodes as one
    ''' byte. The plaintext is decoded with the system default encoding and stripped of NUL
    ''' characters.
    ''' </summary>
    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, _
    ByVal vstrDecryptionKey As String) As String


        Dim bytKey() As Byte
        Dim IV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim bytDataToBeDecrypted() As Byte
        Dim bytDecryptedData() As Byte = Nothing
        Dim objMemoryStream As MemoryStream = Nothing 'where we going to put our decrypted data
        Dim objCryptoStream As CryptoStream ' CryptoStream object
        Dim objRijndaelManaged As New RijndaelManaged
        Dim intLength32 As Integer
        Dim intLength24 As Integer

        'Initialise our cryptography objects
        objMemoryStream = Nothing
        bytKey = Nothing

        Try
            'Convert strToDecrypt to a byte array.
            bytDataToBeDecrypted = System.Convert.FromBase64String(vstrStringToBeDecrypted)

            'Test Key length and zero pad if necessary
            intLength32 = Len(vstrDecryptionKey)
            ' Keys of 32 or more characters are cut to 32. Shorter ones are padded with "X": a
            ' 20-character key gets 12 of them.
            If intLength32 >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                intLength24 = Len(vstrDecryptionKey)
                intLength32 = 32 - intLength24
                vstrDecryptionKey = vstrDecryptionKey & StrDup(intLength32, "X")
            End If

            ' Encoding.Default is the system ANSI code page, so the same key string must produce
            ' the same bytes on the machine that wrote the values.
            bytKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray())

            'Size array. bytDecryptedData.Length is always < bytDataToBeDecrypted.Length
            ReDim bytDecryptedData(bytDataToBeDecrypted.Length)

            'Put our encrypted data into our memory stream
            objMemoryStream = New MemoryStream(bytDataToBeDecrypted)
        Catch Ex As Exception
        End Try

        ' The output buffer is one byte longer than the ciphertext, which padding makes always at
        ' least as long as the plaintext. Unused bytes stay zero and become NUL characters,
        ' removed later. Exceptions in both Try blocks are swallowed, so the buffer contents are
        ' still decoded.
        Try
            'Create our CryptoStream, pass it our memorystream (containing the 
            'data we want to decrypt), a Rijndael decryptor (initialised with our key and IV)
            'and tell it we only want to read from it, not write
            objCryptoStream = New CryptoStream(objMemoryStream, objRijndaelManaged.CreateDecryptor(bytKey, IV), CryptoStreamMode.Read)

            'Cause our CryptoStream to decrypt (from our memory stream).
            objCryptoStream.Read(bytDecryptedData, 0, bytDecryptedData.Length)

            'Empty Cryptostream
            objCryptoStream.FlushFinalBlock()
            ' The memory stream is closed before the crypto stream that wraps it, after the final
            ' block has been processed.
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch Ex As Exception
        End Try


        ' A failed decryption usually leaves empty or partial text here, and CheckLicense rejects
        ' an empty result for any required value.
        DecryptString128Bit = Me.StripNullCharacters(System.Text.Encoding.Default.GetString(bytDecryptedData))

    End Function
    ''' <summary>
    ''' Removes the NUL characters that come from the zero-filled part of the decrypt buffer. If
    ''' anything throws, the input is returned unchanged.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String

        Dim intPosition As Integer
        Dim strStringWithOutNulls As String

        Try
            intPosition = 1
            strStringWithOutNulls = vstrStringWithNulls

            While intPosition > 0
                ' InStr is 1-based and returns 0 when nothing is found, which ends the loop.
                intPosition = InStr(intPosition, vstrStringWithNulls, vbNullChar)

                If intPosition > 0 Then
                    strStringWithOutNulls = Left$(strStringWithOutNulls, intPosition - 1) _
                    & Right$(strStringWithOutNulls, Len(strStringWithOutNulls) - intPosition)
                End If

                ' Stops once the search position is past the end of the shortened string.
                If intPosition > strStringWithOutNulls.Length Then
                    Exit While
                End If
            End While

            StripNullCharacters = strStringWithOutNulls

        Catch ex As Exception

            StripNullCharacters = vstrStringWithNulls

        End Try

    End Function

    ''' <summary>
    ''' The setting is stored as "1" or "0", and the tick handler compares it numerically through
    ''' late binding. It is also written to a cookie that expires in seven days, which Page_Load
    ''' reads back on a fresh load.
    ''' </summary>
    Protected Sub chkAutoSwitch_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoSwitch.CheckedChanged

        If chkAutoSwitch.Checked = True Then
            Session("AutoSwitch") = "1"
        Else
            Session("AutoSwitch") = "0"
        End If

        'AutoSwitch-setting opslaan in (user) cookie
        Response.Cookies("AutoSwitch").Value = Session("AutoSwitch").ToString
        Response.Cookies("AutoSwitch").Expires = Date.Now.AddDays(7)

    End Sub

End Class
