Imports System.ServiceProcess
Imports AjaxControlToolkit
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Xml
Imports System.Threading
Imports System.Web.HttpUtility
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Globalization
Imports System.Text
Imports ComponentArt.Web.UI
Imports System.Security.Cryptography

Partial Public Class Services

    Inherits System.Web.UI.Page

    'DIMENSIONS
    Private gReadLogsize As Long = 40960

    'License Service related
    Private lbtVector() As Byte = {&HF0, &H3, &H2D, &H1D, 0, &H4C, &HAD, &H3B}
    ''' <summary>
    ''' Final segment of the registry key that CheckLicense reads the license values from. psEncrypt
    ''' uses the lbtVector bytes above as its fixed initialization vector.
    ''' </summary>
    Private ApplicationID As String = "aH9qbskD"
    'License Service related
    Private ApplicationDATA As String
    ''' <summary>
    ''' First key under HKEY_LOCAL_MACHINE in the license path. CheckDaemonLicense sets this field,
    ''' LicenseHive and ApplicationDATA before it calls CheckLicense, because CheckLicense reads
    ''' these fields instead of taking parameters.
    ''' </summary>
    Private Company As String
    ''' <summary>
    ''' Second segment of the license registry path, between Company and ApplicationID.
    ''' </summary>
    Private LicenseHive As String

    ''' <summary>
    ''' Runs on every request. It checks the license once per session, then requires an
    ''' authenticated user whose Role is 1. On the first load it sets up the refresh timer and the
    ''' client script. It ends by calling RefreshServices, so the grids are rebuilt on both first
    ''' loads and postbacks, before any click handler runs.
    ''' </summary>
    Protected Sub Page_Load( _
                        ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                                Handles Me.Load

        'Check license
        If Not Session("CheckLicense") Then
            'Not yet checked for license
            'So,lets check it
            Session("CheckLicense") = CheckDaemonLicense()
            ' A failed result is stored as False, so the outer test passes again on the next
            ' request and the license is rechecked until it succeeds. Only a True result is cached
            ' for the session.
            If Not Session("CheckLicense") Then
                Session("ErrorMessage") = "The service does not appear to be licensed. Please contact technical support."
                ' Response.Redirect with one argument ends the response, so nothing after it in
                ' this handler runs for an unlicensed session.
                Response.Redirect("Error.aspx")
            End If
        End If

        ' The authentication check comes after the license check, so an unlicensed install reports
        ' the license error even to users who are not logged in.
        If Not User.Identity.IsAuthenticated Then
            'Unauthorized
            Session("ErrorMessage") = "You are not currently authenticated. Please log in."
            Response.Redirect("Error.aspx")
        Else
            'Check if we are authorized
            If Session("Role") <> 1 Then
                ' Only sessions whose Role equals 1 may use the page; all others are sent to the
                ' error page with this message.
                Session("ErrorMessage") = "You are not authorized to see this page."
                Response.Redirect("Error.aspx")
            End If
            ' Work done only on the first load of the page, not on timer or button postbacks.
            If Not Page.IsPostBack Then
                'Register on load script to handle browser back navigation
                ClientScript.RegisterStartupScript(Page.GetType(), "SetNoGoBack", "SetNoGoBack();", True)
                ' Clears the session lock that RefreshServices uses. This stops a True value left
                ' from an earlier page visit from making every refresh skip.
                Session("Refreshing") = False
                ' The Refresh app setting is in seconds and the timer wants milliseconds, so a
                ' setting of 30 becomes 30000.
                tmrRefresh.Interval = CInt(ConfigurationManager.AppSettings("Refresh")) * 1000
                ' Without Create permission, column 5 of the first grid is hidden; the code here
                ' does not change the columns of the other two grids.
                If Session("Create") <> 1 Then
                    'Hide command button stack
                    gridServices.Levels(0).Columns(5).Visible = False
                End If
            Else
                'Register script on each post back to handle browser back navigation
                System.Web.UI.ScriptManager.RegisterStartupScript(Me, Page.GetType, Guid.NewGuid().ToString(), "SetNoGoBack();", True)
            End If
            'Refresh the lists
            RefreshServices()
        End If

    End Sub

    ''' <summary>
    ''' Fills the modal message panel and shows it. The icon is chosen by bError, and every theme
    ''' value falls to Case Else, so the theme does not change the image. Errors are swallowed, so a
    ''' failure to show a message never escapes to the caller, which is often already inside a Catch
    ''' block.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)

        Try
            If bError Then
                Select Case Session("Theme")
                    Case Else
                        imgMessage.ImageUrl = "images/StatusAnnotations_Critical_32_contrast-white.png"
                End Select
            Else
                Select Case Session("Theme")
                    Case Else
                        imgMessage.ImageUrl = "images/StatusAnnotations_Complete_and_ok_32_contrast-white.png"
                End Select
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()
        Catch exp As Exception
            'do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Starts, stops or restarts one local Windows service and blocks until it reaches the target
    ''' state. It does this only when the session is a super admin or lists the service's number in
    ''' AllowableServices. Any exception is swallowed, and the Finally block always rebuilds the
    ''' grids, so the page shows the new status whether or not the command worked.
    ''' </summary>
    Private Sub ControlService(ByVal strServiceName As String, ByVal strCommand As String)

        'Create new service controller object
        Dim objService As New ServiceController
        Try
            Dim strIndex As String
            strIndex = ""
            ' The service number is taken from the seventh character onward and passed through
            ' CInt, so a name ending in 07 yields "7" and one ending in 12 yields "12". A name
            ' shorter than six characters, or one with a non-numeric tail, throws here and the
            ' command is skipped.
            strIndex = CInt(strServiceName.Substring(6, strServiceName.Length - 6)).ToString
            ' Underscores bracket the number so that "_1_" does not match inside "_11_".
            ' AllowableServices must therefore start and end with an underscore, for example
            ' "_3_11_". Or evaluates both sides, so AllowableServices must exist in session even
            ' for super admins, or this line throws.
            If Session("Super Admin") = "1" Or _
                Session("AllowableServices").ToString.Contains("_" & strIndex & "_") Then
                ' The machine name "." targets the local computer, whatever the theme.
                Select Case Session("Theme")
                    Case Else
                        'Set the machine name
                        objService.MachineName = "."
                        'Set the service name
                        objService.ServiceName = strServiceName
                End Select
                Select Case strCommand
                    ' The controller is disposed right after the command is issued. The wait loop
                    ' below polls through ServiceStatus, which opens a fresh controller on each
                    ' call.
                    Case "Start"
                        'Start the service
                        objService.Start()
                        objService.Dispose()
                        ' The loop ends only when ServiceStatus reports Running, checking about
                        ' ten times a second. The request thread stays here until the service gets
                        ' there.
                        While Not ServiceStatus(strServiceName) = "Running"
                            Thread.Sleep(100)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                    Case "Stop"
                        'Stop the service
                        objService.Stop()
                        objService.Dispose()
                        ' The loop waits the same way for Stopped before the grids are rebuilt, so
                        ' the new row shows the settled state instead of a pending one.
                        While Not ServiceStatus(strServiceName) = "Stopped"
                            Thread.Sleep(100)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                    ' For a restart, Start is sent only after the service reports Stopped; calling
                    ' Start while it is still stopping would throw.
                    Case "Restart"
                        'Restart the service
                        objService.Stop()
                        'Wait for stop to complete
                        While Not ServiceStatus(strServiceName) = "Stopped"
                            Thread.Sleep(100)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        objService.Start()
                        objService.Dispose()
                        While Not ServiceStatus(strServiceName) = "Running"
                            Thread.Sleep(100)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                End Select
            End If
        Catch ex As Exception
            'do nothing
        Finally
            'Refresh the lists
            RefreshServices()
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the three service grids from scratch. It probes up to 30 numbered services and
    ''' sorts each visible one into a table by number range: 1 to 10, 11 to 20 and 21 to 30.
    ''' Session("Refreshing") is a per-session guard, so overlapping refreshes skip instead of
    ''' binding twice. The log panel is also refreshed when it is open.
    ''' </summary>
    Private Sub RefreshServices()

        'Check if refresh already in progress
        Try
            ' The lock is released at the end of the Try block and in the Catch block, so one
            ' failed refresh does not block all later ones.
            If Session("Refreshing") Then
                'A refresh is in progress so skip this cycle
                Exit Sub
            Else
                Session("Refreshing") = True
            End If

            'Refresh the services
            Dim dsAccess As New DataSet
            Dim dtAccess As DataTable

            'Create datatable to hold current table data
            dtAccess = New DataTable
            ' The four columns feed the grid templates: KeyField is the row label, Status and
            ' Description are shown, and ServiceName becomes each button's CommandArgument and the
            ' source of the log index.
            dtAccess.Columns.Add(New DataColumn("KeyField", Type.GetType("System.String")))
            dtAccess.Columns.Add(New DataColumn("Status", Type.GetType("System.String")))
            dtAccess.Columns.Add(New DataColumn("Description", Type.GetType("System.String")))
            dtAccess.Columns.Add(New DataColumn("ServiceName", Type.GetType("System.String")))
            Dim dsAccess2 As New DataSet
            Dim dtAccess2 As DataTable

            'Create datatable to hold current table data
            dtAccess2 = New DataTable
            dtAccess2.Columns.Add(New DataColumn("KeyField", Type.GetType("System.String")))
            dtAccess2.Columns.Add(New DataColumn("Status", Type.GetType("System.String")))
            dtAccess2.Columns.Add(New DataColumn("Description", Type.GetType("System.String")))
            dtAccess2.Columns.Add(New DataColumn("ServiceName", Type.GetType("System.String")))
            Dim dsAccess3 As New DataSet
            Dim dtAccess3 As DataTable

            'Create datatable to hold current table data
            dtAccess3 = New DataTable
            dtAccess3.Columns.Add(New DataColumn("KeyField", Type.GetType("System.String")))
            dtAccess3.Columns.Add(New DataColumn("Status", Type.GetType("System.String")))
            dtAccess3.Columns.Add(New DataColumn("Description", Type.GetType("System.String")))
            dtAccess3.Columns.Add(New DataColumn("ServiceName", Type.GetType("System.String")))

            'Loop for number of possible services
            panelMainDaemons2.Visible = False
            panelMainDaemons3.Visible = False
            ' The range is fixed at 1 to 30. Service names are the prefix plus the number with no
            ' padding, so service 5 is named with "5", not "05".
            For i As Integer = 1 To 30

                'Does Service exist
                If ServiceInstalled("ICTMon" & i.ToString) Then
                    If i >= 11 And Not panelMainDaemons2.Visible Then
                        panelMainDaemons2.Visible = True
                    End If
                    If i >= 21 And Not panelMainDaemons3.Visible Then
                        panelMainDaemons3.Visible = True
                    End If
                    ' This is the same permission rule as in ControlService: a service is listed
                    ' only when it is installed and this user may see it.
                    If Session("Super Admin") = "1" Or _
                        Session("AllowableServices").ToString.Contains("_" & i.ToString & "_") Then
                        Dim toAddRow As DataRow
                        ' A row is created in the table for its range; for example, service 15
                        ' goes to dtAccess2 and service 23 to dtAccess3.
                        If i <= 10 Then
                            toAddRow = dtAccess.NewRow
                        ElseIf i > 10 And i <= 20 Then
                            toAddRow = dtAccess2.NewRow
                        Else
                            toAddRow = dtAccess3.NewRow
                        End If
                        ' The label is padded to two digits, so 7 becomes "Service 07". This label
                        ' is also passed to the client confirm script.
                        toAddRow("KeyField") = "Service " & i.ToString.PadLeft(2, "0"c)
                        ' Each row costs a registry read and a service query here.
                        ' ItemContentCreated makes another status query when the row is bound.
                        toAddRow("Status") = ServiceStatus("ICTMon" & i.ToString)
                        toAddRow("Description") = GetServiceDescription("ICTMon" & i.ToString)
                        toAddRow("ServiceName") = "ICTMon" & i.ToString
                        If i <= 10 Then
                            dtAccess.Rows.Add(toAddRow)
                        ElseIf i > 10 And i <= 20 Then
                            dtAccess2.Rows.Add(toAddRow)
                        Else
                            dtAccess3.Rows.Add(toAddRow)
                        End If
                    End If
                End If
            Next

            'Select
            dsAccess.Tables.Add(dtAccess)

            'Bind the data to the datagrid
            gridServices.DataSource = dsAccess
            ' DataBind raises ItemContentCreated for each row, and that is where the Start, Stop
            ' and Restart buttons are enabled and given click handlers.
            gridServices.DataBind()

            'Hide if no records
            panelMainDaemons1.Visible = gridServices.Items.Count > 0

            'Select
            dsAccess2.Tables.Add(dtAccess2)

            'Bind the data to the datagrid
            gridServices2.DataSource = dsAccess2
            gridServices2.DataBind()

            'Hide if no records
            panelMainDaemons2.Visible = gridServices2.Items.Count > 0

            'Select
            dsAccess3.Tables.Add(dtAccess3)

            'Bind the data to the datagrid
            gridServices3.DataSource = dsAccess3
            gridServices3.DataBind()

            'Hide if no records
            panelMainDaemons3.Visible = gridServices3.Items.Count > 0

            ' Session("DaemonIndex") is set by the SelectCommand handlers, so an open log keeps
            ' following the service last selected on each timer refresh.
            If panelLogging.Visible Then
                'update it
                lblDaemonLog.Text = GetLogging(Session("DaemonIndex"))
            End If

            'Release lock
            Session("Refreshing") = False

        Catch ex As Exception
            ' Any failure in the refresh is shown in the modal popup instead of propagating, and
            ' the lock is released so the next cycle can run.
            ShowMessage(ex.Message, "Failed to control the selected Service", True)
            'Release lock
            Session("Refreshing") = False
        End Try

    End Sub

    ''' <summary>
    ''' Uses reading Status as an existence probe: ServiceController throws when the named service
    ''' cannot be opened, so any exception, including a denied query, counts as not installed.
    ''' </summary>
    Private Function ServiceInstalled(ByVal strServiceName As String) As Boolean


        Dim objService As New ServiceController
        objService.MachineName = "."
        objService.ServiceName = strServiceName
        Try
            Dim strStatus As String = objService.Status.ToString
            objService.Dispose()
            Return True
        Catch ex As Exception
            objService.Dispose()
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns "System disabled" when the service is disabled in the registry. Otherwise it returns
    ''' the ServiceControllerStatus name, such as Running, Stopped, Paused or StartPending, or
    ''' "Insufficient Access" on any error. The ItemContentCreated handlers match on these exact
    ''' strings.
    ''' </summary>
    Private Function ServiceStatus(ByVal strServiceName As String) As String

        If ServiceDisabled(strServiceName) Then
            Return "System disabled"
        End If

        Dim objService As New ServiceController
        objService.MachineName = "."
        objService.ServiceName = strServiceName
        Try
            Dim strStatus As String = objService.Status.ToString
            objService.Dispose()
            Return strStatus
        Catch ex As Exception
            objService.Dispose()
            ' Every query failure maps to this one text, whatever the cause, and the grid handlers
            ' disable all buttons for it.
            Return "Insufficient Access"
        End Try

    End Function

    ''' <summary>
    ''' Reads the service's Start value from its registry key. A value of 4 is the Windows setting
    ''' for a disabled service.
    ''' </summary>
    Private Function ServiceDisabled(ByVal strServiceName As String) As Boolean

        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & _
                                        strServiceName, "Start", "") = 4 Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Builds an HTML fragment from the end of a service's log file for lblDaemonLog. It reads at
    ''' most the last gReadLogsize bytes, filters each line by the cmbFilter choice, and writes
    ''' table rows with style classes chosen from the line's type. Errors come back as text instead
    ''' of exceptions, so the refresh that calls it keeps going.
    ''' </summary>
    Friend Function GetLogging(ByVal strDaemonIndex As String) As String

        Dim blnCapturing As Boolean
        Dim blnFirstRowIncomplete As Boolean
        Dim blnRowOpen As Boolean
        Dim blnHeaderWritten As Boolean

        Try
            ' The log folder is the text content of the file %SystemRoot%\log\ICTMon. The file
            ' name pads the index to two digits, so index "7" gives "\ICTMon07_Logging.txt".
            Dim strLogging As String = System.IO.File.ReadAllText(Environment.GetEnvironmentVariable("SystemRoot") & "\log\ICTMon") & _
                        "\ICTMon" & strDaemonIndex.PadLeft(2, "0"c) & "_Logging.txt"

            If Not strLogging.Contains("Logging.txt") Then
                Select Case Session("Theme")
                    Case Else
                        If System.IO.File.Exists(strLogging) Then
                            ' Encoding.Default reads the log with the system's ANSI code page.
                            Dim logFil As New StreamReader(strLogging, System.Text.Encoding.Default)
                            Dim logSeek As Long
                            ' Only the tail is read. A 10000-byte file is read from its start, at
                            ' offset -10000. A 100000-byte file seeks to 40960 bytes before the
                            ' end, byte 59040, and that start probably falls mid-line, so it is
                            ' marked incomplete.
                            If logFil.BaseStream.Length < gReadLogsize Then
                                logSeek = -logFil.BaseStream.Length
                            Else
                                logSeek = -gReadLogsize
                                blnFirstRowIncomplete = True
                            End If
                            logFil.BaseStream.Seek(logSeek, SeekOrigin.End)
                            ' The partial first line after a mid-file seek is read and discarded,
                            ' so the output starts on a whole line.
                            If blnFirstRowIncomplete Then
                                Dim strTemp As String = logFil.ReadLine
                            End If

                            ' strType is declared outside the loop, so a line that matches no case
                            ' below keeps the type of the previous line that did.
                            Dim strType As String
                            strType = ""
                            Dim strStyle As String
                            strStyle = ""
                            Dim strMessage As String
                            strMessage = ""
                            Dim strColour As String
                            strColour = "#036"
                            Dim strHTMLCapture As String
                            strHTMLCapture = ""
                            Dim strTextCapture As String
                            strTextCapture = ""
                            Dim blnShow As Boolean

                            'Start building log file content
                            Dim outDoc As New System.Text.StringBuilder
                            outDoc.Append("<br/>")

                            While Not logFil.EndOfStream
                                Dim line As String = logFil.ReadLine
                                ' Each line starts as visible; only the cases below can hide it,
                                ' so lines of no known type show under any filter.
                                blnShow = True

                                'Select case for Table type
                                Select Case Regex.Replace(line, "<[^>]*>", "")
                                    Case "</Table>"
                                        strType = "Table"
                                        If Regex.IsMatch(line, "Header") Then
                                            strType = "Header"
                                            If Not (cmbFilter.Text = "Detail") Then
                                                blnShow = False
                                            End If
                                        Else
                                            If Not (cmbFilter.Text = "Table") Then
                                                blnShow = False
                                            End If
                                        End If
                                    Case "</TR>"
                                        strType = "Row"
                                        If Regex.IsMatch(line, "Header") Then
                                            strType = "Header"
                                            If Not (cmbFilter.Text = "Detail") And Not (cmbFilter.Text = "Row") Then
                                                blnShow = False
                                            End If
                                        Else
                                            If Not (cmbFilter.Text = "Row") Then
                                                blnShow = False
                                            End If
                                        End If
                                    Case "</TD>"
                                        strType = "Item"
                                        If Regex.IsMatch(line, "Header") Then
                                            strType = "Header"
                                            If Not (cmbFilter.Text = "Detail") And Not (cmbFilter.Text = "Item") Then
                                                blnShow = False
                                            End If
                                        Else
                                            If Not (cmbFilter.Text = "Item") Then
                                                blnShow = False
                                            End If
                                        End If
                                End Select

                                ' The All filter overrides blnShow and shows every line.
                                If cmbFilter.Text = "All" Or blnShow Then
                                    'Extract page style classes
                                    strStyle = "Style" & strType
                                    strColour = "PageBreak" & strType

                                    'Extract page text
                                    Dim strClean As String = Regex.Replace(line, "<Font.*?>", "")

                                    ' A line whose style does not start with StyleNone becomes a
                                    ' two-cell row, built by the tag branches below. The ElseIf
                                    ' after them handles StyleNone lines. Any line taking this
                                    ' branch clears blnHeaderWritten, so the next StyleNone run
                                    ' gets its own separator.
                                    If Not strStyle.StartsWith("StyleNone") Then
                                        blnHeaderWritten = False

                                        ' A line with a TR tag becomes its own finished row, with
                                        ' the same stripped text in both cells, and it ends any
                                        ' capture in progress.
                                        If Regex.IsMatch(line, "<TR>") Then
                                            'Start of a row
                                            strHTMLCapture = Regex.Replace(line, "<TR>|</TD>", "")
                                            strTextCapture = Regex.Replace(line, "<TR>|</TD>", "")

                                            'Start building log file content
                                            outDoc.Append("<TR>")
                                            outDoc.Append("<TD><pre>" & strTextCapture & "</pre></TD><TD><pre>" & strHTMLCapture & "</pre></TD></TR>")

                                            blnCapturing = False

                                        ElseIf Regex.IsMatch(line, "<TBODY>") Then
                                            strMessage = ""
                                            If Not blnRowOpen Then
                                                outDoc.Append("<TR>")
                                                blnRowOpen = True
                                            End If
                                            blnCapturing = Not blnCapturing
                                        ElseIf Regex.IsMatch(line, "<TABLE.*?>") Then
                                            strMessage = Regex.Replace(line, "<TABLE.*?>|<Font.*?>|<I>|</I>|</Font>", "")
                                            If Not blnRowOpen Then
                                                outDoc.Append("<TR>")
                                                blnRowOpen = True
                                                blnCapturing = Not blnCapturing
                                            End If
                                        ElseIf Regex.IsMatch(line, "</TBODY>") Then
                                            strMessage = Regex.Replace(line, "</TBODY>", "")
                                            If Not blnRowOpen Then
                                                outDoc.Append("<TR>")
                                                blnRowOpen = True
                                                blnCapturing = Not blnCapturing
                                            End If
                                        ElseIf Regex.IsMatch(line, "</TD>|</TH>") Then
                                            If Not blnRowOpen Then
                                                outDoc.Append("<TR>")
                                                blnRowOpen = True
                                                blnCapturing = Not blnCapturing
                                            End If
                                        ElseIf Regex.IsMatch(line, "</TR>|</THEAD>|</TABLE>") Then
                                            If Not blnCapturing Then
                                                strStyle = strStyle & "</TD>"
                                            End If
                                            outDoc.Append("<TD class='" & strColour & "'>" & strMessage & "</TD><TD class='" & strStyle & "'>" & strClean & "<pre>" & HtmlEncode(Regex.Replace(line, "<Column \d*?>|</Column>|<GoodForm>|</GoodForm>|<BadForm>|</BadForm>", "")) & "</pre></TD></TR>")
                                            strMessage = ""
                                            blnRowOpen = False
                                        End If
                                    ElseIf Regex.IsMatch(line, "</TR>|</THEAD>|</TABLE>") Then
                                        If Not blnHeaderWritten Then
                                            outDoc.Append("<TR>")
                                            outDoc.Append("<TD colspan='2'><hr/></TD></TR>")
                                            outDoc.Append("<TR>")
                                            outDoc.Append("<TD></TD><TD class='" & strStyle & "'>" & strClean & "<pre>" & HtmlEncode(Regex.Replace(line, "<Column \d*?>|</Column>|<GoodForm>|</GoodForm>|<BadForm>|</BadForm>", "")) & "</pre></TD></TR>")
                                            blnHeaderWritten = True
                                        Else
                                            outDoc.Append("<TR><TD></TD><TD class='" & strStyle & "'>" & strClean & "<pre>" & HtmlEncode(Regex.Replace(line, "<Column \d*?>|</Column>|<GoodForm>|</GoodForm>|<BadForm>|</BadForm>", "")) & "</pre></TD></TR>")
                                        End If
                                    End If
                                End If
                            End While

                            ' The reader is closed only on this normal path.
                            logFil.Close()

                            'End building log file content
                            outDoc.Append("</Table>")
                            Return outDoc.ToString

                        Else
                            Return "The log file does not exist"
                        End If
                End Select

            End If
            Return "The log file does not exist"

        Catch exp As Exception
            ' The exception text is returned inside the fragment, so the caller shows it in the
            ' log label instead of the modal popup.
            Return "Unable to read the log file: " & exp.Message & "<br/>"
        End Try

    End Function


    ''' <summary>
    ''' These three handlers are identical. Each passes the clicked button's CommandName and
    ''' CommandArgument through late binding, so the action taken depends on those values, not on
    ''' which handler was attached.
    ''' </summary>
    Protected Sub ControlServiceStart(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs)
        ControlService(sender.CommandName, sender.CommandArgument)
    End Sub

    Protected Sub ControlServiceStop(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs)
        ControlService(sender.CommandName, sender.CommandArgument)
    End Sub

    Protected Sub ControlServiceRestart(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs)
        ControlService(sender.CommandName, sender.CommandArgument)
    End Sub

    ''' <summary>
    ''' Runs for each row as the first grid binds. It copies the service name into the three buttons
    ''' and queries the live status. It enables only the commands that fit that status and attaches
    ''' their click handlers and confirm scripts, so a button gets a handler only when its row
    ''' allowed that command at bind time.
    ''' </summary>
    Protected Sub gridServices_ItemContentCreated( _
                                ByVal sender As Object, _
                                ByVal e As GridItemContentCreatedEventArgs) _
                                Handles gridServices.ItemContentCreated

        Dim btnStart As LinkButton = CType(e.Content.FindControl("btnStart"), LinkButton)
        btnStart.CommandArgument = e.Item("ServiceName").ToString
        Dim btnStop As LinkButton = CType(e.Content.FindControl("btnStop"), LinkButton)
        btnStop.CommandArgument = e.Item("ServiceName").ToString
        Dim btnRestart As LinkButton = CType(e.Content.FindControl("btnRestart"), LinkButton)
        btnRestart.CommandArgument = e.Item("ServiceName").ToString
        Dim strCurrentStatus As String = ServiceStatus(e.Item("ServiceName").ToString)

        'Figure out and show which command buttons are
        'active based on the status
        'to prevent user from presing 1 more time
        ' after the context has changed
        'Values: Running, Stopped, Paused, Insufficient Access, Disabled
        Select Case strCurrentStatus
            Case "Insufficient Access", "System disabled"
                'Disable all
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnRestart.Enabled = False
            Case "Stopped"
                btnStart.Enabled = True
                btnStop.Enabled = False
                btnRestart.Enabled = False
                AddHandler btnStart.Click, AddressOf ControlServiceStart
                ' The onclick returns the result of the client confirm function. A false return
                ' cancels the LinkButton's postback, so the command runs only after the user
                ' confirms.
                btnStart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnStart.UniqueID & "');")
                AddHandler btnRestart.Click, AddressOf ControlServiceRestart
                btnRestart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnRestart.UniqueID & "');")
            Case "Running"
                btnStart.Enabled = False
                btnStop.Enabled = True
                btnRestart.Enabled = True
                AddHandler btnStop.Click, AddressOf ControlServiceStop
                btnStop.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnStop.UniqueID & "');")
                AddHandler btnRestart.Click, AddressOf ControlServiceRestart
                btnRestart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnRestart.UniqueID & "');")
            ' Paused and pending states, such as StartPending or StopPending, fall here, so no
            ' command can be sent while a service is between states.
            Case Else
                'Disable all
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnRestart.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Select Logging
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gridServices_SelectCommand(ByVal sender As Object, ByVal e As GridItemEventArgs) Handles gridServices.SelectCommand

        ' Opens the log panel for the selected service in the first grid. The index saved in
        ' session is the service name from the seventh character on, so a name ending in 12 saves
        ' "12". RefreshServices reuses that index to keep the open log current.
        Try
            'Set session var for refresh
            Session("DaemonIndex") = (e.Item("ServiceName").ToString.Substring(6, e.Item("ServiceName").ToString.Length - 6))

            'Get service
            Select Case ServiceStatus(e.Item("ServiceName").ToString)
                ' The log is shown only for Stopped or Running services. Disabled, inaccessible
                ' and pending services hide the panel, which also stops RefreshServices from
                ' updating it.
                Case "Stopped", "Running"
                    'Populate the logging
                    lblDaemonLog.Text = GetLogging(Session("DaemonIndex"))
                    lblDaemon.Text = e.Item("KeyField").ToString & ": " & e.Item("Description").ToString
                    panelLogging.Visible = True

                Case Else

                    'Commands not enabled
                    lblDaemonLog.Text = ""
                    lblDaemon.Text = ""
                    panelLogging.Visible = False

            End Select

        Catch exp As Exception
            ShowMessage(exp.Message, "", True)
        End Try

    End Sub


    ''' <summary>
    ''' Sets the registry path fields and ApplicationDATA, which is part of the decryption key, then
    ''' calls CheckLicense. If that fails, it sets ApplicationDATA again and tries once more. The
    ''' first success wins, and any exception counts as unlicensed.
    ''' </summary>
    Friend Function CheckDaemonLicense() As Boolean

        Try
            Company = "ExampleVendor"

            'First check with the primary application data
            LicenseHive = "SOFTWARE"
            ApplicationDATA = "NorthwindTraders"
            If CheckLicense() Then
                Return True
            End If

            'Since this fails check with the alternative application data
            ApplicationDATA = "NorthwindTraders"
            Return CheckLicense()

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads four encrypted values, RS1 to RS4, from HKLM\Company\LicenseHive\ApplicationID and
    ''' decrypts each with ApplicationDATA plus the computer name. The license passes when psEncrypt
    ''' of "computer_RS3_RS1_RS2" under that same key equals the decrypted RS4 and any date in RS2
    ''' is in range. Because the computer name is in the key, values copied from another machine do
    ''' not match.
    ''' </summary>
    Friend Function CheckLicense() As Boolean

        'Check the Reg for the License Data
        Try
            Dim strCn As String = System.Windows.Forms.SystemInformation.ComputerName
            Dim strUn As String = DoDecrypt(CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & Company & _
                                    "\" & LicenseHive & "\" & ApplicationID, _
                                    "RS3", "")), ApplicationDATA & strCn)
            Dim strUk As String = DoDecrypt(CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & Company & _
                                    "\" & LicenseHive & "\" & ApplicationID, _
                                    "RS1", "")), ApplicationDATA & strCn)
            Dim strDF As String = DoDecrypt(CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & Company & _
                                    "\" & LicenseHive & "\" & ApplicationID, _
                                    "RS2", "")), ApplicationDATA & strCn)
            Dim strAK As String = DoDecrypt(CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & Company & _
                                    "\" & LicenseHive & "\" & ApplicationID, _
                                    "RS4", "")), ApplicationDATA & strCn)

            ' RS3, RS1 and RS4 are required. RS2 may be empty, which means there is no date limit.
            If strUn = "" Or strUk = "" Or strAK = "" Then
                Return False
            End If

            ' For example, computer HOST1 with decrypted values u, k and d is checked as the
            ' string "HOST1_u_k_d".
            If Calculate(strCn & "_" & strUn & "_" & strUk & "_" & strDF, strAK, ApplicationDATA & strCn) Then
                'Check date
                If strDF = "" Then
                    'No Date applied
                    Return True
                End If
                ' RS2 is a yyMMdd date, and DateDiff counts whole days from now until it. A date
                ' 30 days ahead gives 30 and passes. A past date gives a negative count, and one
                ' more than 65 days ahead gives a count over 65; both fail.
                Dim lngDays As Long = DateDiff(DateInterval.Day, Date.Now, Date.ParseExact(strDF, "yyMMdd", DateTimeFormatInfo.InvariantInfo))
                If lngDays > 65 Or lngDays < 0 Then
                    'Key is expired
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch exp As Exception
            Return False
        End Try

    End Function

    'Used to check the license validation
    Private Function Calculate(ByVal strData As String, _
                                ByVal strReg As String, _
                                ByVal strKey As String) As Boolean

        Try
            ' The check compares Base64 ciphertexts, which works because psEncrypt uses a fixed
            ' key per input and a fixed IV, so the same input always gives the same output. An
            ' empty result from a failed encryption only matches an empty strReg, and CheckLicense
            ' has already rejected an empty one.
            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False
            End If
        Catch exp As Exception
            Return False
        End Try

    End Function

    'Encryption Code
    Public Function psEncrypt(ByVal sInputVal As String, _
                              ByVal lscryptoKey As String) As String

        ' The TripleDES key is the 16-byte MD5 hash of the ASCII key string, and the IV is the
        ' 8-byte lbtVector, which matches the DES block size. The default CBC mode and PKCS7
        ' padding apply. Any failure falls through to the final Return "", and the Finally block
        ' clears both providers either way.
        Dim DESProvider As New TripleDESCryptoServiceProvider
        Dim hashProvider As New MD5CryptoServiceProvider

        Try

            Dim bytesBuff() As Byte
            ' ASCII encoding turns any non-ASCII character into '?', so inputs that differ only in
            ' such characters encrypt the same way.
            bytesBuff = Encoding.ASCII.GetBytes(sInputVal)
            DESProvider.Key = hashProvider.ComputeHash(Encoding.ASCII.GetBytes(lscryptoKey))
            DESProvider.IV = lbtVector
            sInputVal = Convert.ToBase64String(DESProvider.CreateEncryptor().TransformFinalBlock(bytesBuff, 0, bytesBuff.Length))

            Return sInputVal
        Catch ex As Exception

        Finally

            DESProvider.Clear()
            hashProvider.Clear()
            DESProvider = Nothing
            hashProvider = Nothing

        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Passes straight through to DecryptString128Bit; Data is ByRef but is not changed.
    ''' </summary>
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String

        Return DecryptString128Bit(Data, strKey)

    End Function

    ''' <summary>
    ''' Decrypts a Base64 string with Rijndael's default 128-bit block, using a fixed 16-byte IV and
    ''' a 32-character key that becomes a 256-bit key. Errors in both stages are swallowed, and the
    ''' result is decoded with Encoding.Default and stripped of null characters.
    ''' </summary>
    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

        Dim bytDataToBeDecrypted As Byte()
        Dim bytTemp As Byte() = Nothing
        Dim bytIV As Byte() = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim mRijndael As New System.Security.Cryptography.RijndaelManaged
        Dim ms As System.IO.MemoryStream = Nothing
        Dim bytDecryptionKey As Byte() = Nothing

        Try

            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)
            '256-AES key
            Dim intLength As Integer
            intLength = Len(vstrDecryptionKey)

            ' The key is fitted to exactly 32 characters. A longer key is cut to its first 32
            ' characters, and a 20-character key gets 12 asterisks appended.
            If intLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                intLength = Len(vstrDecryptionKey)
                Dim intTemp As Integer
                intTemp = 32 - intLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(intTemp, "*")
            End If

            bytDecryptionKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray())
            ' ReDim with an upper bound of the ciphertext length gives one more byte than the
            ' ciphertext, which is always enough for the plaintext. A 32-byte ciphertext gets a
            ' 33-byte buffer, and when the plaintext is 10 bytes the other 23 stay zero and later
            ' decode as null characters.
            ReDim bytTemp(bytDataToBeDecrypted.Length)
            ms = New System.IO.MemoryStream(bytDataToBeDecrypted)

        Catch exp As Exception
        End Try

        Try

            Dim cs As New System.Security.Cryptography.CryptoStream(ms, mRijndael.CreateDecryptor(bytDecryptionKey, bytIV), System.Security.Cryptography.CryptoStreamMode.Read)
            ' A single Read is made. intRead is not used, so the whole buffer, including its zero
            ' tail, is decoded below.
            Dim intRead As Integer = cs.Read(bytTemp, 0, bytTemp.Length)
            cs.FlushFinalBlock()
            ms.Close()
            cs.Close()

        Catch exp As Exception
        End Try

        ' The null characters from the unused part of the buffer are removed here, so callers get
        ' only the plaintext.
        Return StripNullCharacters(System.Text.Encoding.Default.GetString(bytTemp))

    End Function

    ' this removes the unicode 0's that, for some reason,
    ' get introduced into the decryption stream

    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String

        ' InStr is 1-based and returns 0 when nothing is found, which ends the loop. Each null
        ' found is cut out of the working copy by joining the text before and after it. On any
        ' error the input is returned unchanged.
        Try

            Dim intPosition As Integer
            intPosition = 1
            Dim strStringWithNulls As String
            strStringWithNulls = vstrStringWithNulls

            Do While intPosition > 0
                intPosition = InStr(intPosition, vstrStringWithNulls, vbNullChar)

                If intPosition > 0 Then
                    strStringWithNulls = Left$(strStringWithNulls, intPosition - 1) & Right$(strStringWithNulls, Len(strStringWithNulls) - intPosition)
                End If

                If intPosition > strStringWithNulls.Length Then
                    Exit Do
                End If
            Loop
            Return strStringWithNulls
        Catch ex As Exception
            Return vstrStringWithNulls
        End Try

    End Function

    ''' <summary>
    ''' Does the same as the first grid's ItemContentCreated handler, for services 11 to 20; a
    ''' change to the button rules must be made in all three handlers.
    ''' </summary>
    Private Sub gridServices2_ItemContentCreated(ByVal sender As Object, ByVal e As GridItemContentCreatedEventArgs) _
                                Handles gridServices2.ItemContentCreated
        Dim btnStart As LinkButton = CType(e.Content.FindControl("btnStart"), LinkButton)
        btnStart.CommandArgument = e.Item("ServiceName").ToString
        Dim btnStop As LinkButton = CType(e.Content.FindControl("btnStop"), LinkButton)
        btnStop.CommandArgument = e.Item("ServiceName").ToString
        Dim btnRestart As LinkButton = CType(e.Content.FindControl("btnRestart"), LinkButton)
        btnRestart.CommandArgument = e.Item("ServiceName").ToString
        Dim strCurrentStatus As String = ServiceStatus(e.Item("ServiceName").ToString)

        'Figure out and show which command buttons are
        'active based on the status
        'to prevent user from presing 1 more time
        ' after the context has changed
        'Values: Running, Stopped, Paused, Insufficient Access, Disabled
        Select Case strCurrentStatus
            Case "Insufficient Access", "System disabled"
                'Disable all
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnRestart.Enabled = False
            Case "Stopped"
                btnStart.Enabled = True
                btnStop.Enabled = False
                btnRestart.Enabled = False
                AddHandler btnStart.Click, AddressOf ControlServiceStart
                btnStart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnStart.UniqueID & "');")
                AddHandler btnRestart.Click, AddressOf ControlServiceRestart
                btnRestart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnRestart.UniqueID & "');")
            Case "Running"
                btnStart.Enabled = False
                btnStop.Enabled = True
                btnRestart.Enabled = True
                AddHandler btnStop.Click, AddressOf ControlServiceStop
                btnStop.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnStop.UniqueID & "');")
                AddHandler btnRestart.Click, AddressOf ControlServiceRestart
                btnRestart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnRestart.UniqueID & "');")
            Case Else
                'Disable all
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnRestart.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Does the same as the first grid's ItemContentCreated handler, for services 21 to 30.
    ''' </summary>
    Private Sub gridServices3_ItemContentCreated(ByVal sender As Object, ByVal e As GridItemContentCreatedEventArgs) _
                                Handles gridServices3.ItemContentCreated
        Dim btnStart As LinkButton = CType(e.Content.FindControl("btnStart"), LinkButton)
        btnStart.CommandArgument = e.Item("ServiceName").ToString
        Dim btnStop As LinkButton = CType(e.Content.FindControl("btnStop"), LinkButton)
        btnStop.CommandArgument = e.Item("ServiceName").ToString
        Dim btnRestart As LinkButton = CType(e.Content.FindControl("btnRestart"), LinkButton)
        btnRestart.CommandArgument = e.Item("ServiceName").ToString
        Dim strCurrentStatus As String = ServiceStatus(e.Item("ServiceName").ToString)

        'Figure out and show which command buttons are
        'active based on the status
        'to prevent user from presing 1 more time
        ' after the context has changed
        'Values: Running, Stopped, Paused, Insufficient Access, Disabled
        Select Case strCurrentStatus
            Case "Insufficient Access", "System disabled"
                'Disable all
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnRestart.Enabled = False
            Case "Stopped"
                btnStart.Enabled = True
                btnStop.Enabled = False
                btnRestart.Enabled = False
                AddHandler btnStart.Click, AddressOf ControlServiceStart
                btnStart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnStart.UniqueID & "');")
                AddHandler btnRestart.Click, AddressOf ControlServiceRestart
                btnRestart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnRestart.UniqueID & "');")
            Case "Running"
                btnStart.Enabled = False
                btnStop.Enabled = True
                btnRestart.Enabled = True
                AddHandler btnStop.Click, AddressOf ControlServiceStop
                btnStop.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnStop.UniqueID & "');")
                AddHandler btnRestart.Click, AddressOf ControlServiceRestart
                btnRestart.Attributes.Add("onclick", "return confirm_command_execution('" & e.Item("KeyField").ToString & "','" & btnRestart.UniqueID & "');")
            Case Else
                'Disable all
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnRestart.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Does the same as the first grid's SelectCommand handler for the second grid: it saves the
    ''' index and shows the log only for Stopped or Running services.
    ''' </summary>
    Private Sub gridServices2_SelectCommand(ByVal sender As Object, ByVal e As GridItemEventArgs) Handles gridServices2.SelectCommand
        Try
            Session("DaemonIndex") = (e.Item("ServiceName").ToString.Substring(6, e.Item("ServiceName").ToString.Length - 6))
            Select Case ServiceStatus(e.Item("ServiceName").ToString)
                Case "Stopped", "Running"
                    lblDaemonLog.Text = GetLogging(Session("DaemonIndex"))
                    lblDaemon.Text = e.Item("KeyField").ToString & ": " & e.Item("Description").ToString
                    panelLogging.Visible = True

                Case Else

                    'Commands not enabled
                    lblDaemonLog.Text = ""
                    lblDaemon.Text = ""
                    panelLogging.Visible = False

            End Select

        Catch exp As Exception
            ShowMessage(exp.Message, "", True)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the first grid's SelectCommand handler for the third grid. Every grid
    ''' writes the same Session("DaemonIndex"), so the log shown is always for the last service
    ''' selected in any grid.
    ''' </summary>
    Private Sub gridServices3_SelectCommand(ByVal sender As Object, ByVal e As GridItemEventArgs) Handles gridServices3.SelectCommand
        Try
            Session("DaemonIndex") = (e.Item("ServiceName").ToString.Substring(6, e.Item("ServiceName").ToString.Length - 6))
            Select Case ServiceStatus(e.Item("ServiceName").ToString)
                Case "Stopped", "Running"
                    lblDaemonLog.Text = GetLogging(Session("DaemonIndex"))
                    lblDaemon.Text = e.Item("KeyField").ToString & ": " & e.Item("Description").ToString
                    panelLogging.Visible = True

                Case Else

                    'Commands not enabled
                    lblDaemonLog.Text = ""
                    lblDaemon.Text = ""
                    panelLogging.Visible = False

            End Select

        Catch exp As Exception
            ShowMessage(exp.Message, "", True)
        End Try
    End Sub
End Class
