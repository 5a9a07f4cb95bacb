' Shows a monitoring overview of groups, servers and their data from a SQL database, behind a
' per-session license check, sign-in and a role check. Page_Load runs the gates first, then on a
' first request sets the refresh timer and calls LoadGroups. LoadGroups calls LoadServers, which
' calls LoadOverview, so one call fills the group list, the server list and the grid in turn. The
' two combo change handlers enter the same chain lower down. The Session values for domain,
' target, server list and trigger decide what a non-admin user may see. The license fields are set
' by CheckDaemonLicense and then read by CheckLicense.
Imports System.Data.SqlClient
Imports System.Configuration
Imports ComponentArt.Web.UI
Imports System.Web.UI
Public Class Overview
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Eight-byte IV for the TripleDES cipher in psEncrypt; its length matches the 8-byte TripleDES
    ''' block.
    ''' </summary>
    Private lbtVector() As Byte = {&HF0, &H3, &H2D, &H1D, &H0, &H4C, &HAD, &H3B}
    'Specific data
    Private ApplicationID As String = APPLICATIONTEXT(APP_ID)
    ''' <summary>
    ''' Set by CheckDaemonLicense before each CheckLicense call. It is joined with the machine name
    ''' to form the key for both decryption and verification.
    ''' </summary>
    Private ApplicationDATA As String
    ''' <summary>
    ''' Company and LicenseHive are pieces of the registry key path read in CheckLicense, and they
    ''' are set before it runs.
    ''' </summary>
    Private Company As String
    Private LicenseHive As String
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A Nothing or False session flag converts to False, so the registry check runs. Once it
        ' succeeds, the check is skipped for the rest of the session.
        If Not Session(SESS_LICENSE) Then
            Session(SESS_LICENSE) = CheckDaemonLicense()
            If Not Session(SESS_LICENSE) Then
                Session(SESS_ERROR) = APPLICATIONTEXT(APP_LICENSE)
                ' Response.Redirect ends the current response, so nothing after it runs for a
                ' failed check.
                Response.Redirect(PAGE_ERROR)
            End If
        End If
        If Not Me.User.Identity.IsAuthenticated Then
            Session(SESS_ERROR) = APPLICATIONTEXT(APP_AUTHENTICATION)
            Response.Redirect(PAGE_ERROR)
        Else
            ' Only role value 1 may use this page. Every other role is sent to the error page with
            ' the role message.
            If Session(SESS_ROLE) <> 1 Then
                Session(SESS_ERROR) = APPLICATIONTEXT(APP_ROLE)
                Response.Redirect(PAGE_ERROR)
            End If
            If Not Page.IsPostBack Then
                ' The setting is in seconds and the timer takes milliseconds. For example, 30
                ' becomes 30000.
                tmrRefresh.Interval = CInt(ConfigurationManager.AppSettings(APPLICATIONTEXT(APP_INTERVAL))) * 1000
                LoadGroups()
            Else
                ' On a postback, both combos keep their items, so the grid is rebuilt from the
                ' current selections each time the timer or a control posts back.
                If Not cmbGroupsOverview.SelectedItem Is Nothing And Not cmbServersOverview.SelectedItem Is Nothing Then
                    LoadOverview(cmbGroupsOverview.SelectedItem.Text, cmbServersOverview.SelectedItem.Text)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the modal popup with an error or information icon, a caption and the text, then opens
    ''' it. Any failure here is swallowed, so error reporting cannot throw again.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)
        Dim ex As Exception
        Try
            If bError = True Then
                imgMessage.ImageUrl = APPLICATIONTEXT(APP_MESSAGE_ERROR)
            Else
                imgMessage.ImageUrl = APPLICATIONTEXT(APP_MESSAGE_INFORMATION)
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()
        Catch ex
        End Try
    End Sub
    ''' <summary>
    ''' Fills the group combo with groups the user may see, then cascades into LoadServers.
    ''' </summary>
    Private Sub LoadGroups()
        'Loads groups based on logged in user role and server
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Dim cmd As New SqlCommand()
        Try
            cn = New SqlConnection(ConfigurationManager.ConnectionStrings(DSN_MAIN).ConnectionString)
            cn.Open()
            ' strGroups starts and ends with DIVIDER. Each group is added followed by DIVIDER, so
            ' the test below looks for DIVIDER & name & DIVIDER. This matches whole names only:
            ' "G1" does not match inside "G10".
            Dim strGroups As String = DIVIDER
            If Not Session(SESS_DOMAIN) = DAEMON_ADMIN Then
                ' Select Case True with Case (True) always runs its body. It is a plain block.
                Select Case True
                    Case (True)
                        cmd = New SqlCommand(COMMAND_MAININFO, cn)
                        dr = cmd.ExecuteReader
                        While dr.Read
                            ' The domains column is a DIVIDER-separated list. A row counts when it
                            ' contains the session target wrapped in dividers. Appending "" turns
                            ' a DBNull column into an empty string.
                            If (dr(MAININFO_DOMAINS) & "").ToString.Contains(DIVIDER & Session(SESS_TARGET) & DIVIDER) Then strGroups += dr(MAININFO_GROUP) & DIVIDER
                        End While
                        dr.Close()
                End Select
            End If
            cmbGroupsOverview.Items.Clear()
            cmd = New SqlCommand(QUERY_GROUPS, cn)
            dr = cmd.ExecuteReader
            While dr.Read
                ' The admin domain sees every group. Other users see only groups collected above,
                ' and blank names are skipped.
                If Session(SESS_DOMAIN) = DAEMON_ADMIN Or strGroups.Contains(DIVIDER & dr(MAININFO_GROUP) & DIVIDER) Then
                    If Not (dr(MAININFO_GROUP) & "").ToString.Trim = "" Then
                        cmbGroupsOverview.Items.Add(dr(MAININFO_GROUP) & "")
                    End If
                End If
            End While
            ' LoadServers runs only when at least one group was added. With no groups, the server
            ' list and grid are left as they were.
            If cmbGroupsOverview.Items.Count > 0 Then LoadServers(cmbGroupsOverview.SelectedItem.Text)
        Catch ex As Exception
            ShowMessage(ex.Message, NAME_GROUP, True)
        Finally
            If Not dr Is Nothing Then dr.Close()
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the server combo for one group, always with the NAME_SERVER_ALL entry first, then
    ''' loads the grid.
    ''' </summary>
    Private Sub LoadServers(ByVal strGroup As String)
        'Loads servers based on selected group Or all servers selected
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Dim cmd As New SqlCommand()
        Try
            cn = New SqlConnection(ConfigurationManager.ConnectionStrings(DSN_MAIN).ConnectionString)
            cn.Open()
            cmbServersOverview.Items.Clear()
            cmbServersOverview.Items.Add(NAME_SERVER_ALL)
            ' Single quotes in the group name are doubled before it is placed inside the SQL text.
            cmd = New SqlCommand(QUERY_SERVERS & Replace(strGroup, "'", "''") & COMMAND_SORT, cn)
            dr = cmd.ExecuteReader
            While dr.Read
                Dim bFound As Boolean = False
                If Session(SESS_DOMAIN) = DAEMON_ADMIN Then
                    Select Case True
                        Case (True)
                            bFound = True
                    End Select
                Else
                    ' Split with CompareMethod.Text matches DIVIDER without regard to case, and -1
                    ' means no limit on parts. Empty parts from leading or trailing dividers are
                    ' skipped.
                    For Each strFind As String In Split(Session(SESS_SERVERS), DIVIDER, -1, CompareMethod.Text)
                        If Not strFind = "" Then
                            ' Both sides are upper-cased, and the row value is trimmed, so "srv1"
                            ' in the session list matches "SRV1 " in the table.
                            If strFind.ToUpper = (dr(MAININFO_SERVERNAME) & "").ToString.Trim.ToUpper Then
                                bFound = True
                                Exit For
                            End If
                        End If
                    Next
                End If
                If bFound = True Then
                    If Not (dr(MAININFO_SERVERNAME) & "").ToString.Trim = "" Then
                        cmbServersOverview.Items.Add(dr(MAININFO_SERVERNAME) & "")
                    End If
                End If
            End While
            LoadOverview(cmbGroupsOverview.SelectedItem.Text, cmbServersOverview.SelectedItem.Text)
        Catch ex As Exception
            ShowMessage(ex.Message, NAME_SERVER, True)
        Finally
            If Not dr Is Nothing Then dr.Close()
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads the grid for a group and either one server or all allowed servers, then shapes its
    ''' layout by group type.
    ''' </summary>
    Private Sub LoadOverview(ByVal strGroup As String, ByVal strServer As String)
        'Loads all main data
        gridOverview.Items.Clear()
        If Not strGroup = "" Then
            Dim cn As SqlConnection = Nothing
            Dim da As SqlDataAdapter = Nothing
            Dim ds As DataSet
            Dim strSql As String
            Dim strHours As String
            Dim bMoreThanOne As Boolean
            Try
                bMoreThanOne = False
                cn = New SqlConnection(ConfigurationManager.ConnectionStrings(DSN_MAIN).ConnectionString)
                cn.Open()
                strSql = ""
                ' The server count is only taken for the "all" choice. With one server chosen,
                ' bMoreThanOne stays False and the daemon layout below is not grouped.
                If strServer = NAME_SERVER_ALL Then
                    strSql = QUERY_SERVERS & Replace(strGroup, "'", "''") & COMMAND_SORT
                    If Not Session(SESS_DOMAIN) = DAEMON_ADMIN Then
                        ' An empty session server list appends COMMAND_FALSE rather than an IN
                        ' list, so a non-admin user with no servers gets no rows.
                        If Not Session(SESS_SERVERS) = "" Then
                            strSql += COMMAND_IN
                            For Each strTest As String In Split(Session(SESS_SERVERS), DIVIDER, -1, CompareMethod.Text)
                                If Not strTest = "" Then strSql += COMMAND_SPACE & chSQLtex & Replace(strTest, "'", "''") & chSQLtex & COMMAND_COMMA
                            Next
                            ' This cuts the last three characters off the end, where the trailing
                            ' COMMAND_COMMA sits, then closes the list with chPARENTHESIS2.
                            strSql = strSql.Substring(0, strSql.Length - 3) & chPARENTHESIS2
                        Else
                            strSql += COMMAND_FALSE
                        End If
                    End If
                    strSql += COMMAND_GROUP
                    da = New SqlDataAdapter(strSql, cn)
                    Dim dt As New DataTable
                    Dim cnt As Integer = da.Fill(dt)
                    ' More than one server row in the group switches on grouping by server name
                    ' for the daemon group.
                    bMoreThanOne = dt.Rows.Count > 1
                Else
                    bMoreThanOne = False
                End If
                strSql = COMMAND_MAININFO & Replace(strGroup, "'", "''") & COMMAND_SORT2
                If strServer <> NAME_SERVER_ALL Then
                    strSql += COMMAND_SERVER & Replace(strServer, "'", "''") & COMMAND_SORT
                Else
                    If Not Session(SESS_DOMAIN) = DAEMON_ADMIN Then
                        If Not Session(SESS_SERVERS) = "" Then
                            strSql += COMMAND_IN
                            For Each strTest As String In Split(Session(SESS_SERVERS), DIVIDER, -1, CompareMethod.Text)
                                If Not strTest = "" Then strSql += COMMAND_SPACE & chSQLtex & Replace(strTest, "'", "''") & chSQLtex & COMMAND_COMMA
                            Next
                            strSql = strSql.Substring(0, strSql.Length - 3) & chPARENTHESIS2
                        Else
                            strSql += COMMAND_FALSE
                        End If
                    End If
                End If
                strSql += COMMAND_SORT3
                ' For non-admin users the daemon group uses its own query, which also filters by
                ' trigger hours. Any query built above is dropped.
                If strGroup = QUERY_GROUP_DAEMON And Not Session(SESS_DOMAIN) = DAEMON_ADMIN Then
                    strSql = ""
                    ' When the trigger is UNREACHABLE, strSql stays empty, and the grid is bound
                    ' to Nothing below and shows no rows.
                    If Not Session(SESS_TRIGGER).ToString = UNREACHABLE Then
                        strSql = COMMAND_MAININFO & Replace(strGroup, "'", "''") & COMMAND_SORT2
                        If strServer <> NAME_SERVER_ALL Then
                            strSql += COMMAND_SERVER & Replace(strServer, "'", "''") & COMMAND_SORT
                        Else
                            If Not Session(SESS_SERVERS) = "" Then
                                strSql += COMMAND_IN
                                For Each strTest As String In Split(Session(SESS_SERVERS), DIVIDER, -1, CompareMethod.Text)
                                    If Not strTest = "" Then strSql += COMMAND_SPACE & chSQLtex & Replace(strTest, "'", "''") & chSQLtex & COMMAND_COMMA
                                Next
                                strSql = strSql.Substring(0, strSql.Length - 3) & chPARENTHESIS2
                            Else
                                strSql += COMMAND_FALSE
                            End If
                        End If
                        strSql += COMMAND_IN
                        ' The trigger holds colon-separated hours, each padded to two digits. For
                        ' example, "8:14" yields '08' and '14' in the IN list.
                        For Each strHours In Session(SESS_TRIGGER).ToString.Split(":"c)
                            If Not strHours = "" Then strSql += COMMAND_SPACE & chSQLtex & Replace(strHours.PadLeft(2, "0"c), "'", "''") & chSQLtex & COMMAND_COMMA
                        Next
                        strSql = strSql.Substring(0, strSql.Length - 3) & chPARENTHESIS2
                    End If
                End If
                If Not strSql = "" Then
                    da = New SqlDataAdapter(strSql, cn)
                    ds = New DataSet
                    Dim Filled As Integer = da.Fill(ds)
                    gridOverview.DataSource = ds
                Else
                    gridOverview.DataSource = Nothing
                End If
                ' The grid must be bound before its layout is set. An empty strSql still binds,
                ' with no source, which clears the grid.
                gridOverview.DataBind()
                ' The daemon group shows the column 3 data and retitles column 4. A header appears
                ' only when rows are grouped by server.
                If strGroup = QUERY_GROUP_DAEMON Then
                    gridOverview.ShowFooter = False
                    If bMoreThanOne Then
                        gridOverview.ShowHeader = True
                        gridOverview.GroupBy = MAININFO_SERVERNAME
                        gridOverview.PreExpandOnGroup = True
                    Else
                        gridOverview.ShowHeader = False
                        gridOverview.GroupBy = ""
                        gridOverview.PreExpandOnGroup = False
                    End If
                    gridOverview.Levels(0).Columns(3).Visible = True
                    gridOverview.Levels(0).Columns(4).HeadingText = NAME_TARGET
                    gridOverview.Levels(0).Columns(6).Visible = False
                    gridOverview.Levels(0).Columns(7).HeadingText = DIVIDER
                Else
                    gridOverview.ShowHeader = False
                    ' A footer appears only when records exceed one page. For example, 25 records
                    ' with PageSize 20 shows it, and 20 records does not.
                    gridOverview.ShowFooter = gridOverview.RecordCount > gridOverview.PageSize
                    gridOverview.GroupBy = ""
                    gridOverview.Levels(0).Columns(3).Visible = False
                    gridOverview.Levels(0).Columns(4).HeadingText = NAME_SERVER
                    gridOverview.Levels(0).Columns(6).Visible = True
                    gridOverview.Levels(0).Columns(7).HeadingText = NAME_GROUP
                    gridOverview.PreExpandOnGroup = False
                End If
            Catch ex As Exception
                ShowMessage(ex.Message, NAME_OVERVIEW, True)
            Finally
                If Not cn Is Nothing Then
                    cn.Close()
                    cn.Dispose()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Tries the license with one ApplicationDATA value and, if that fails, once more with a second
    ''' value. Any exception counts as unlicensed.
    ''' </summary>
    Private Function CheckDaemonLicense() As Boolean
        Try
            Company = "BRIDAZO"
            LicenseHive = "904"
            ApplicationDATA = "APPLICATION_DATA_PLACEHOLDER"
            If CheckLicense() = True Then
                Return True
            End If
            ApplicationDATA = "LEGACY_APPLICATION_DATA_PLACEHOLDER"
            Return CheckLicense()
        Catch ex As Exception
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Reads four encrypted registry values under a key built from Company, LicenseHive and
    ''' ApplicationID. It decrypts each one with ApplicationDATA plus the machine name, so the
    ''' values decode only under that machine name.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Dim strUser As String
        Dim strKey As String
        Dim strDaemon As String
        Dim strExpire As String
        Dim strLicense As String
        Try
            strUser = System.Windows.Forms.SystemInformation.ComputerName
            With My.Computer.Registry
                strLicense = DoDecrypt(CStr(.GetValue(REGISTRY_ROOT & Company & REGISTRY_COMPANY & LicenseHive & REGISTRY_DAEMON & ApplicationID, COMMAND_DAEMON, "")), ApplicationDATA & strUser)
                strKey = DoDecrypt(CStr(.GetValue(REGISTRY_ROOT & Company & REGISTRY_COMPANY & LicenseHive & REGISTRY_DAEMON & ApplicationID, COMMAND_KEY, "")), ApplicationDATA & strUser)
                strExpire = DoDecrypt(CStr(.GetValue(REGISTRY_ROOT & Company & REGISTRY_COMPANY & LicenseHive & REGISTRY_DAEMON & ApplicationID, COMMAND_EXPIRE, "")), ApplicationDATA & strUser)
                strDaemon = DoDecrypt(CStr(.GetValue(REGISTRY_ROOT & Company & REGISTRY_COMPANY & LicenseHive & REGISTRY_DAEMON & ApplicationID, COMMAND_LICENSE, "")), ApplicationDATA & strUser)
            End With
            ' Expiry may be empty, but license, key and the stored signature must all decrypt to
            ' text.
            If strLicense = "" Or strKey = "" Or strDaemon = "" Then
                Return False
            End If
            ' The check re-encrypts "machine, license, key, expiry" joined by DIVIDER and compares
            ' the result with the stored value. Changing any of the four parts breaks the match.
            If Calculate(strUser & DIVIDER & strLicense & DIVIDER & strKey & DIVIDER & strExpire, strDaemon, ApplicationDATA & strUser) = True Then
                If strExpire = "" Then
                    Return True
                End If
                ' The result is the whole days from now until expiry in TIMEFORMAT. For example,
                ' an expiry 30 days away gives 30 and passes, 70 days away fails, and a past date
                ' gives a negative number and fails.
                Dim usedays As Long = DateDiff(DateInterval.Day, System.DateTime.Now, System.DateTime.ParseExact(strExpire, TIMEFORMAT, System.Globalization.DateTimeFormatInfo.InvariantInfo))
                If usedays > 65 Or usedays < 0 Then
                    Return False
                End If
                Return True
            Else
                Return False
            End If
        Catch
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Returns True only when the TripleDES Base64 of strData equals strReg exactly. Any exception
    ''' gives False.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            If psEncrypt(strData, strKey) = strReg Then Return True
            Return False
        Catch
            Return False
        End Try
    End Function
    Public Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim inBuff() As Byte
        Dim Des As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim HashMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Try
            inBuff = System.Text.Encoding.ASCII.GetBytes(sInputVal)
            ' The 16-byte MD5 hash of the ASCII key becomes the TripleDES key. The cipher's
            ' default mode and padding apply.
            Des.Key = HashMD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(lscryptoKey))
            Des.IV = lbtVector
            sInputVal = Convert.ToBase64String(Des.CreateEncryptor.TransformFinalBlock(inBuff, 0, inBuff.Length))
            Return sInputVal
        Catch
        Finally
            Des.Clear()
            HashMD5.Clear()
            Des = Nothing
            HashMD5 = Nothing
        End Try
        ' This is reached only when encryption threw, so a failure returns an empty string. An
        ' empty string never equals a non-empty stored value.
        Return ""
    End Function
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        Return DecryptString128Bit(Data, strKey)
    End Function
    ''' <summary>
    ''' Decrypts Base64 text with Rijndael, using the key text cut or padded to 32 characters and a
    ''' fixed 16-byte IV.
    ''' </summary>
    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String
        Dim bytesToBeDecrypted() As Byte
        Dim passwordBytes() As Byte
        Dim bytesDecrypted() As Byte = Nothing
        Dim IV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim controlRD As New System.Security.Cryptography.RijndaelManaged()
        Dim msDecrypt As System.IO.MemoryStream = Nothing
        passwordBytes = Nothing
        Try
            bytesToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)
            Dim iKeyLen As Integer = Len(vstrDecryptionKey)
            If iKeyLen >= 32 Then
                'Use Left Most 32 bytes as Key
                vstrDecryptionKey = Left$(vstrDecryptionKey, 32)
            Else
                'Pad String with Zeros to a len of 32 bytes
                iKeyLen = Len(vstrDecryptionKey)
                Dim iLenToPad As Integer = 32 - iKeyLen
                ' A short key is padded with chZERO. For example, a 20-character key gets 12
                ' copies to reach 32.
                vstrDecryptionKey = vstrDecryptionKey & StrDup(iLenToPad, chZERO)
            End If
            'Convert to byte array
            passwordBytes = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray)
            ' New Byte(n) makes n+1 elements, so the buffer is always larger than the plaintext.
            ' The unused tail stays zero and is removed by StripNullCharacters.
            bytesDecrypted = New Byte(bytesToBeDecrypted.Length) {}
            msDecrypt = New System.IO.MemoryStream(bytesToBeDecrypted)
        Catch ex As Exception
        End Try
        ' If the setup block above failed, msDecrypt is Nothing and this block throws too, so
        ' bytesDecrypted can stay Nothing. The GetString call below then throws, and CheckLicense
        ' catches it and returns False.
        Try
            Dim csDecryptor As New System.Security.Cryptography.CryptoStream(msDecrypt, controlRD.CreateDecryptor(passwordBytes, IV), System.Security.Cryptography.CryptoStreamMode.Read)
            Dim bytesRead As Integer = csDecryptor.Read(bytesDecrypted, 0, bytesDecrypted.Length)
            csDecryptor.FlushFinalBlock()
            msDecrypt.Close()
            csDecryptor.Close()
        Catch ex As Exception
            'This may throw an error if the key is incorrect (use won't have to know this specific error)
        End Try
        Return StripNullCharacters(System.Text.Encoding.Default.GetString(bytesDecrypted))
    End Function
    ''' <summary>
    ''' Each pass uses InStr to find a Chr(0) at or after intPosition and cuts the character at that
    ''' position. For example, "AB" followed by two nulls drops to three characters, then to "AB",
    ''' and stops once the position passes the shortened length. On any exception the input comes
    ''' back unchanged.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        'This function strips all nulls out of passed string
        Dim ValueToReturn As String
        Dim intPosition As Integer = 1
        Try
            ValueToReturn = vstrStringWithNulls
            Do While intPosition > 0
                intPosition = InStr(intPosition, vstrStringWithNulls, Chr(0))
                If intPosition > 0 Then
                    ValueToReturn = Left$(ValueToReturn, intPosition - 1) & Right$(ValueToReturn, Len(ValueToReturn) - intPosition)
                End If
                If intPosition > ValueToReturn.Length Then Exit Do
            Loop
            Return ValueToReturn
        Catch ex As Exception
            Return vstrStringWithNulls
        End Try
    End Function
    ''' <summary>
    ''' Changing the group rebuilds the server list. LoadServers then reloads the grid for the new
    ''' group.
    ''' </summary>
    Protected Sub cmbGroupsOverview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroupsOverview.SelectedIndexChanged
        LoadServers(cmbGroupsOverview.SelectedItem.Text)
    End Sub
    ''' <summary>
    ''' Changing the server reloads the grid only; the group and server lists stay as they are.
    ''' </summary>
    Protected Sub cmbServersOverview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServersOverview.SelectedIndexChanged
        LoadOverview(cmbGroupsOverview.SelectedItem.Text, cmbServersOverview.SelectedItem.Text)
    End Sub
End Class
