' Serves a ticket page. Each request first passes a license check, an authentication check and a
' session flag check, and any failure redirects to one target. On the first non-upload load it
' fills in defaults for empty settings and applies configured texts and styles to the controls. It
' then fills the ticket list from SQL Server, filtered by the ticket ids granted to the user and,
' in Dynamic mode, by ids granted to directory entries found through LDAP. A ticket named in the
' query string is loaded into Session and ViewState under the html403 key, and later postbacks
' copy it back before calling UpdateFormData.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.DirectoryServices
Imports System.Text.RegularExpressions
Imports System.Web.UI.WebControls


Partial Public Class Tickets
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles every request in a fixed order. Each failing check stores a value under the
    ''' A.R.B(24) session key before redirecting. The one-argument Response.Redirect ends the
    ''' response, so nothing after a failed check runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The license result is cached in Session, so CheckDaemonLicense runs again only while the
        ' cached value is false or missing.
        If Not Session(A.R.B(1)) Then
            Session(A.R.B(1)) = CheckDaemonLicense()
            If Not Session(A.R.B(1)) Then
                Session(A.R.B(24)) = A.R.B(49)
                Response.Redirect(A.R.B(100))
            End If
        End If

        If Not User.Identity.IsAuthenticated Then
            Session(A.R.B(24)) = A.R.B(121)
            Response.Redirect(A.R.B(100))
        Else
            ' Being authenticated is not enough: the session entry at A.R.B(188) must also equal
            ' 1.
            If Session(A.R.B(188)) <> 1 Then
                Session(A.R.B(24)) = A.R.B(219)
                Response.Redirect(A.R.B(100))
            End If
            Me.Page.Form.Enctype = A.R.B(304)

            ' When the upload flag in Session is "1", the request only calls UploadFile with two
            ' Session values and skips all page setup below.
            If Session(A.R.B(343)) = "1" Then
                UploadFile(Session(A.R.B(363)), Session(A.R.B(380)))
            Else
                ' Setup runs only on the first load of the page. Postbacks keep control state
                ' through ViewState and go straight to the html403 restore below.
                If Not Me.Page.IsPostBack Then
                    Session(A.R.B(397)) = A.R.B(418)
                    ' Overwrites any upload flag left by an earlier visit in the same session.
                    Session(A.R.B(343)) = A.R.B(418)
                    cmdSubmit.OnClientClick = String.Format(A.R.B(421))
                    ' Clears stored form data, so a fresh visit shows none until a ticket is
                    ' loaded.
                    Session("html403") = ""

                    ' Empty settings get a default here, which later code reads back. The runtime settings
                    ' are read-only, so they are made writable first.
                    GetType(System.Collections.Specialized.NameObjectCollectionBase).GetProperty("IsReadOnly", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(ConfigurationManager.AppSettings, False, Nothing)
                    ' These three settings get a value only when empty. Because AppSettings is
                    ' shared, later reads anywhere in the application see the default.
                    If ConfigurationManager.AppSettings(A.R.B(491)) = "" Then
                        ConfigurationManager.AppSettings(A.R.B(491)) = A.R.B(520)
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(537)) = "" Then
                        ConfigurationManager.AppSettings(A.R.B(537)) = A.R.B(558)
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(623)) = "" Then
                        ConfigurationManager.AppSettings(A.R.B(623)) = A.R.B(650)
                    End If
                    ' From here, each non-empty setting replaces the markup text of one control,
                    ' and a setting of "1" hides a panel or label. Missing settings leave the
                    ' markup values in place.
                    If ConfigurationManager.AppSettings(A.R.B(681)) <> "" Then
                        lblSelectTicket.Text = ConfigurationManager.AppSettings(A.R.B(681))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(726)) <> "" Then
                        lblHeaderFiles.Text = ConfigurationManager.AppSettings(A.R.B(726))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(769)) <> "" Then
                        cmdSubmit.Text = ConfigurationManager.AppSettings(A.R.B(769))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(802)) = "1" Then
                        panelFeedbackButtons.Visible = False
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(841)) <> "" Then
                        lblJobTicketsHeader1.Text = ConfigurationManager.AppSettings(A.R.B(841))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(876)) <> "" Then
                        ' Column indexes 0 and 1 require the first grid level to have at least two
                        ' columns.
                        gridFiles.Levels(0).Columns(0).HeadingText = ConfigurationManager.AppSettings(A.R.B(876))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(927)) <> "" Then
                        gridFiles.Levels(0).Columns(1).HeadingText = ConfigurationManager.AppSettings(A.R.B(927))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(978)) <> "" Then
                        cmdAbort.Text = ConfigurationManager.AppSettings(A.R.B(978))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1013)) <> "" Then
                        cmdRefresh.Text = ConfigurationManager.AppSettings(A.R.B(1013))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1052)) <> "" Then
                        chkRefresh.Text = ConfigurationManager.AppSettings(A.R.B(1052))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1087)) <> "" Then
                        ' The configured text is placed between two fixed fragments to build the
                        ' abort button's client script. Without the setting, a fixed script is
                        ' used instead.
                        cmdAbort.OnClientClick = A.R.B(1118) & ConfigurationManager.AppSettings(A.R.B(1087)) & A.R.B(1151)
                    Else
                        cmdAbort.OnClientClick = A.R.B(1158)
                    End If
                    ' The clear button is shown only when this setting is "1".
                    If ConfigurationManager.AppSettings(A.R.B(1277)) = "1" Then
                        cmdClear.Visible = True
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1308)) <> "" Then
                        cmdClear.Text = ConfigurationManager.AppSettings(A.R.B(1308))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1343)) <> "" Then
                        cmdShowTicket.Text = ConfigurationManager.AppSettings(A.R.B(1343))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1384)) = "1" Then
                        lblFeedbackHeader.Visible = False
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1403)) <> "" Then
                        lblMessageBusy.Text = ConfigurationManager.AppSettings(A.R.B(1403))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1438)) <> "" Then
                        ' The same attribute name, A.R.B(1477), receives a separate setting for
                        ' each of the three panels.
                        panelMain.Attributes.Add(A.R.B(1477), ConfigurationManager.AppSettings(A.R.B(1438)))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1488)) <> "" Then
                        panelTicket.Attributes.Add(A.R.B(1477), ConfigurationManager.AppSettings(A.R.B(1488)))
                    End If
                    If ConfigurationManager.AppSettings(A.R.B(1519)) <> "" Then
                        panelFeedback.Attributes.Add(A.R.B(1477), ConfigurationManager.AppSettings(A.R.B(1519)))
                    End If

                    ' The list must be filled before the query-string lookup, because that lookup
                    ' only accepts a ticket already in the list.
                    LoadTickets()

                    If Request.QueryString(A.R.B(1566)) IsNot Nothing Then
                        ' A ListItem built from text has equal text and value, and Contains
                        ' compares both. The query value must therefore equal a listed ticket
                        ' exactly: "B2" matches the item "B2" but not "b2".
                        Dim item As New ListItem(Request.QueryString(A.R.B(1566)))
                        If cmbTickets.Items.Contains(item) Then
                            cmbTickets.Text = item.Text
                            LoadTicket(item.Text)
                        Else
                            ' The query value is HTML-encoded before it goes into the message
                            ' label.
                            ShowMessage(A.R.B(1579) & Server.HtmlEncode(Request.QueryString(A.R.B(1566))) & A.R.B(1596), A.R.B(1659), True)
                        End If
                    End If
                End If

                ' Copies form data from ViewState into Session on postbacks. Any error reading it
                ' is ignored, leaving the Session value unchanged.
                Try
                    If ViewState("html403") <> "" Then
                        Session("html403") = ViewState("html403")
                    End If
                Catch ex As Exception

                End Try

                ' Runs on first load and on every postback once html403 holds data, so the form is
                ' rebuilt from the stored value each time.
                If Session("html403") <> "" Then
                    UpdateFormData()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the icon from bError, fills caption and text, then opens the modal popup. Errors are
    ''' swallowed, so reporting a failure never throws back into the caller.
    ''' </summary>
    Private Sub ShowMessage(strMessage As String, strCaption As String, bError As Boolean)
        Try
            If bError = True Then
                imgMessage.ImageUrl = A.R.B(1688)
            Else
                imgMessage.ImageUrl = A.R.B(1729)
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes only when the Debug setting is exactly "1". Each entry is appended to a local HTML
    ''' file as a div whose title holds the current time, and write errors are ignored.
    ''' </summary>
    Private Sub LogDebug(strMessage As String)
        Try
            If ConfigurationManager.AppSettings("Debug") = "1" Then
                File.AppendAllText("c:\tmp\debug.html", "<div title='" & Now.ToString() & "'>" & strMessage & "</div>")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the ticket list from scratch. The first item is the SelectTicket placeholder,
    ''' followed by active tblFiles rows with no data whose PatientId is granted to the user. Any
    ''' error is shown as a message instead of propagating.
    ''' </summary>
    Private Sub LoadTickets()
        Dim ConWork As SqlConnection = Nothing
        Dim CmdWork As SqlCommand
        Dim RdrData As SqlDataReader = Nothing

        Try
            CmdWork = New SqlCommand
            ConWork = New SqlConnection(ConfigurationManager.ConnectionStrings("Mainweb").ConnectionString)
            ConWork.Open()

            cmbTickets.Items.Clear()
            cmbTickets.Items.Add(ConfigurationManager.AppSettings("SelectTicket"))

            'Get tickets
            Dim Tickets As String = ""
            ' Outside simulation mode the granted ids come from tblTicketView. In simulation mode
            ' no filter is built and every candidate row is listed.
            If Session("Simulation") <> "yuhuy" Then
                LogDebug("Tickets visibility for" & Session("EntityIDsUser") & "|")
                CmdWork = New SqlCommand("select Tickets from tblTicketView where EntityIDsUser=@EntityIDsUser", ConWork)
                CmdWork.Parameters.AddWithValue("@EntityIDsUser", CStr(Session("EntityIDsUser") & ""))
                RdrData = CmdWork.ExecuteReader()
                ' The stored list gets a leading comma so each id can be matched as ",id,". For
                ' example, a stored "A1,B2," gives ",A1,B2,", which contains ",B2,". An id must be
                ' followed by a comma in the stored value to match. Only the first row is read.
                If RdrData.Read Then Tickets = "," & RdrData("Tickets") & ""
                If RdrData IsNot Nothing Then RdrData.Close()
                LogDebug(A.R.B(2184) & Tickets & "|")

                ' In Dynamic mode, more ids are appended from directory lookups keyed by the
                ' CompaniesIn session value.
                If ConfigurationManager.AppSettings("TicketMode") = "Dynamic" Then
                    LogDebug("Tickets search by CompaniesIn: " & Session("CompaniesIn") & "|")
                    Using dirEntry As New System.DirectoryServices.DirectoryEntry("LDAP://" & ConfigurationManager.AppSettings("LDAP_Domain"))

                    ' The filter matches a User object whose account name equals the CompaniesIn
                    ' session value. FindOne returns only the first match, or Nothing.
                    Dim strLookup As String = "(&(objectCategory=User)(samaccountname=" & Session("CompaniesIn") & "))"
                    Using dirSearch As New System.DirectoryServices.DirectorySearcher(dirEntry, strLookup)
                    If dirSearch IsNot Nothing Then
                        Dim dirResult As System.DirectoryServices.SearchResult = dirSearch.FindOne()
                        If dirResult IsNot Nothing Then
                        Using dirFound As System.DirectoryServices.DirectoryEntry = dirResult.GetDirectoryEntry()
                        ' Each adminDescription value of that account is used as another
                        ' EntityIDsUser key, and the ids it grants are appended with a leading
                        ' comma. For example, ",A1,B2," plus "C3," becomes ",A1,B2,,C3,".
                        For Each strLine As String In dirFound.Properties.Item("adminDescription")

                            'Legacy mapping uses old company codes. Fix here
                            Dim strAdminDescription As String = Regex.Replace(strLine, "bigpartners|bidcomb", "581CCA3D", RegexOptions.IgnoreCase)
                            LogDebug("Tickets by admin description: " & strAdminDescription & "|")

                            CmdWork = New SqlCommand("select Tickets from tblTicketView where EntityIDsUser=@EntityIDsUser", ConWork)
                            CmdWork.Parameters.AddWithValue("@EntityIDsUser", strAdminDescription & "")
                            RdrData = CmdWork.ExecuteReader()
                            If RdrData.Read Then
                                LogDebug("Admin query found: " & RdrData("Tickets") & "|")
                                Tickets += "," & RdrData("Tickets") & ""
                            End If
                            ' The reader is closed after each lookup because a SqlConnection
                            ' allows one open reader by default, and the next query reuses it.
                            If RdrData IsNot Nothing Then RdrData.Close()
                        Next
                        End Using
                        End If
                    End If
                    End Using
                    End Using

                End If
                LogDebug("Set Tickets list from Job as: " & Tickets & "|")
            End If

            'Query and verify against TABLE list
            CmdWork = New SqlCommand("select * from tblFiles where active=1 and data is null order by ticket", ConWork)
            RdrData = CmdWork.ExecuteReader()
            While RdrData.Read

                If Session("Simulation") = "yuhuy" Then
                    cmbTickets.Items.Add(RdrData("PatientId") & "")
                ElseIf Tickets.Contains("," & RdrData("PatientId") & ",") Then
                    If Not cmbTickets.Items.Contains(New ListItem(RdrData("PatientId") & "")) Then
                        cmbTickets.Items.Add(RdrData("PatientId") & "")
                        LogDebug("Add dynamic Ticket: " & RdrData("PatientId") & A.R.B(2906))
                    End If
                End If
            End While
        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally
            If RdrData IsNot Nothing Then RdrData.Close()
            ' Returns the connection whether or not the queries succeeded.
            ConWork.Close()
            ConWork.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the tblFiles row with the highest ticket for the given PatientId and prepares the page
    ''' for it. If no row matches, nothing changes. Errors are shown with the ticket in the caption.
    ''' </summary>
    Private Sub LoadTicket(ByVal strTicket As String)
        Dim ConWork As SqlConnection = Nothing
        Dim RdrData As SqlDataReader = Nothing

        Try
            Dim CmdWork As SqlCommand = New SqlCommand
            ConWork = New SqlConnection(ConfigurationManager.ConnectionStrings("Mainweb").ConnectionString)
            ConWork.Open()

            CmdWork = New SqlCommand("select top 1 * from tblFiles where PatientId=@PatientId order by ticket desc", ConWork)
            CmdWork.Parameters.AddWithValue("@PatientId", strTicket & "")
            RdrData = CmdWork.ExecuteReader()
            If RdrData.Read Then

                'Description
                Session("html403") = Zip(RdrData("data") & "")
                ' Empty data is replaced by a short thank-you text passed through Zip the same
                ' way, so html403 is never left empty after a load.
                If Session("html403") = "" Then Session("html403") = Zip(vbCrLf & vbCrLf & vbCrLf & "Thank you<br><br>")
                ' Also kept in ViewState so Page_Load can copy it back into Session on postbacks.
                ViewState.Add("html403", Session("html403"))

                'Image
                Session("Picture") = RdrData!Image & ""

                'Validator
                cmdSubmit.Attributes.Add(A.R.B(3148), RdrData("Validator").ToString())
                ' The validator and PatientId are attached to the submit button as attributes, so
                ' they are rendered with it.
                cmdSubmit.Attributes.Add(A.R.B(3200), RdrData("PatientId") & "")
                UpdateFormData()

                'Panels
                panelTicket.Visible = True
                ' Once a ticket is loaded, the ticket panel takes the place of the feedback panel.
                panelFeedback.Visible = False
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Evaluate Ticket " & strTicket, True)
        Finally
            If RdrData IsNot Nothing Then RdrData.Close()
            ConWork.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a key from a cryptographic random source. If that fails, it falls back to the
    ''' hexadecimal hash of a new GUID string.
    ''' </summary>
    Private Function GetUniqueKey() As String
        Dim key As String
        Try
            Dim maxSize As Integer = 10
            Dim chars As Char() = New Char(61) {}
            Dim strChars As String
            strChars = "abcdefghijklmnopqrstuvwxyz0123456789"
            chars = strChars.ToCharArray()
            Dim size As Integer = maxSize
            Dim data As Byte() = New Byte(0) {}
            Dim crypto As New RNGCryptoServiceProvider()
            crypto.GetNonZeroBytes(data)
            size = maxSize
            data = New Byte(size - 1) {}
            ' The buffer is sized to maxSize, which fixes the key at 10 characters. Non-zero bytes
            ' range from 1 to 255, and each maps to one of the 36 characters.
            crypto.GetNonZeroBytes(data)
            Dim result As New StringBuilder(size)
            For Each b As Byte In data
                ' The index is b Mod 36, so it runs from 0 to 35. For example, byte 200 gives 200
                ' Mod 36 = 20, which selects "u".
                result.Append(chars(b Mod chars.Length))
            Next
            key = result.ToString()
        Catch ex As Exception
            ' The fallback key has up to 8 hex digits; for example, hash -1 formats as "ffffffff".
            ' Its length therefore differs from the normal 10.
            Dim hash As Integer = Guid.NewGuid().ToString().GetHashCode()
            key = hash.ToString("x")
        End Try
        Return key
    End Function

End Class
