' Runs the admin page's first load. It gates access by a license check cached in the session, by
' authentication and by the user's group, and sends refused users to the shared access-error page
' with a reason key stored in Session("STR_ACCESS_ERR"). On the first non-postback request it
' builds the tab strips, fills server, user, group, category, size and daemon lists from
' configuration and the connDB database, and attaches client-side validators. The sysadmin path
' must call LoadAdminTables before SetEnable(False): LoadAdminTables clears the security-group
' selection, and SetEnable then hides the sysadmin-only tabs and locks the editing controls.
' Errors are reported through ShowMessage's modal popup.
#Region "Imports"

Imports System.Configuration
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports System.Management
Imports System.ServiceProcess
Imports System.Text.RegularExpressions
Imports System.Threading

Imports AjaxControlToolkit
Imports ComponentArt.Web.UI

Imports SharedFunctions_BasicWRSfunctions
Imports SharedFunctions_Crypto
Imports SharedFunctions_DBfunctions
Imports SharedFunctions_EDRlayout
Imports SharedFunctions_EIUpreferences
Imports SharedFunctions_eMailfunctions
Imports SharedFunctions_FormConfig
Imports SharedFunctions_GUIdefaultValues
Imports SharedFunctions_Lang
Imports SharedFunctions_Licensing
Imports SharedFunctions_LogFile
Imports SharedFunctions_LSconfig
Imports SharedFunctions_PrinterManagement
Imports SharedFunctions_PrivilegeManagement
Imports SharedFunctions_PROCconfig
Imports SharedFunctions_ProcessMonitorCfg
Imports SharedFunctions_SendKeys
Imports SharedFunctions_Splitter
Imports SharedFunctions_Template
Imports SharedFunctions_TreeDBaseFunctions
Imports SharedFunctions_Versions
Imports SharedFunctions_WEB

#End Region

Partial Class Admin
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shows a modal message with an error or info icon chosen by bError. Any exception is
    ''' swallowed, so a failure to show the popup never escapes from the Catch blocks that call it.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)
        Try

            If bError Then
                imgMessage.ImageUrl = "~/images/error.png"
            Else
                imgMessage.ImageUrl = "~/images/info.png"
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            Me.ButtonMessage_ModalPopupExtender.Show()

        Catch ex As Exception
        End Try
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The license result is cached in Session("bLIC_erc"). CheckDaemonLicense runs only
            ' until it has returned True once in this session; a False result is checked again on
            ' the next load.
            If Not Session("bLIC_erc") Then
                Session("bLIC_erc") = CheckDaemonLicense()
                If Not Session("bLIC_erc") Then
                    Session("STR_ACCESS_ERR") = "Bratetro_low_level_services_not_licensed"
                    ' The reason key is set in the session before the redirect so the access-error
                    ' page can show why access was refused.
                    Response.Redirect("~/shared/listaccesserror.aspx")
                End If
            End If

            Dim myTab As New TabStripTab

            ' Unauthenticated users are redirected before any tab or list is built.
            If Not User.Identity.IsAuthenticated Then
                Session("STR_ACCESS_ERR") = "Not_logged_in_admin"
                Response.Redirect("~/shared/listaccesserror.aspx")
            Else
                ' Tabs, lists and handlers are set up only on the first request; postbacks skip
                ' all of this setup.
                If Not Page.IsPostBack Then

                    ' Remembered so the sysadmin branch below adds the Payment Analyze tab only
                    ' when this license is present.
                    Dim bLicPaymentAnalyze As Boolean = False

                    If CheckCompostLicense() Then
                        chkAllowCompost.Visible = True
                    End If

                    If CheckPaymentAnalyzeLicense() Then
                        bLicPaymentAnalyze = True
                        chkAllowPaymentAnalyze.Visible = True
                        lblPaymentAnalyze.Visible = True
                        lblPaymentAnalyzeCompanies.Visible = True
                        listPaymentAnalyze.Visible = True
                        txtPaymentAnalyzeCompanies.Visible = True
                        cmdClearPaymentAnalyze.Visible = True

                        ' The list is cleared first so that filling it again cannot duplicate
                        ' entries. It then receives a fixed set of 22 entries, COMPANY_A through
                        ' COMPANY_V.
                        listPaymentAnalyze.Items.Clear()

                        listPaymentAnalyze.Items.Add("COMPANY_A")
                        listPaymentAnalyze.Items.Add("COMPANY_B")
                        listPaymentAnalyze.Items.Add("COMPANY_C")
                        listPaymentAnalyze.Items.Add("COMPANY_D")
                        listPaymentAnalyze.Items.Add("COMPANY_E")
                        listPaymentAnalyze.Items.Add("COMPANY_F")
                        listPaymentAnalyze.Items.Add("COMPANY_G")
                        listPaymentAnalyze.Items.Add("COMPANY_H")
                        listPaymentAnalyze.Items.Add("COMPANY_I")
                        listPaymentAnalyze.Items.Add("COMPANY_J")
                        listPaymentAnalyze.Items.Add("COMPANY_K")
                        listPaymentAnalyze.Items.Add("COMPANY_L")
                        listPaymentAnalyze.Items.Add("COMPANY_M")
                        listPaymentAnalyze.Items.Add("COMPANY_N")
                        listPaymentAnalyze.Items.Add("COMPANY_O")
                        listPaymentAnalyze.Items.Add("COMPANY_P")
                        listPaymentAnalyze.Items.Add("COMPANY_Q")
                        listPaymentAnalyze.Items.Add("COMPANY_R")
                        listPaymentAnalyze.Items.Add("COMPANY_S")
                        listPaymentAnalyze.Items.Add("COMPANY_T")
                        listPaymentAnalyze.Items.Add("COMPANY_U")
                        listPaymentAnalyze.Items.Add("COMPANY_V")

                    End If

                    ' The version suffix comes from application state, so every session shows the
                    ' same value.
                    lblMainVersion.Text = "Web Reconciliation System " & Application("strWRSversion")

                    Dim strServerName As String

                    'Can change password
                    chkAllowChangePassword.Enabled = (ConfigurationManager.AppSettings("strWRSloginMode") = "DB")

                    ' "ALL" is always the first entry. LoadServersList may add more after it, and
                    ' the count check below depends on this single seed item.
                    listServers.Items.Add("ALL")
                    Call LoadServersList()

                    If Not ConfigurationManager.AppSettings("strWRSmirrorServers") Is Nothing Then
                        ' Mirror servers from configuration are used only when LoadServersList
                        ' added nothing. The value is split on ':', empty parts are dropped and
                        ' the rest are sorted: "srvB::srvA:" gives ALL, srvA, srvB.
                        If listServers.Items.Count = 1 Then
                            Dim listServersList As New List(Of String)
                            For Each strServerName In ConfigurationManager.AppSettings("strWRSmirrorServers").Split(CChar(":"))
                                If strServerName <> "" Then
                                    listServersList.Add(strServerName)
                                End If
                            Next
                            listServersList.Sort()
                            For Each strServerName In listServersList
                                listServers.Items.Add(strServerName)
                            Next
                        End If
                    End If

                    ' Sysadmins get tabMain pages for Users, General settings, Licensing, Handling
                    ' and Printing. They also get per-account tabs in tabMain2, created disabled;
                    ' the sysadmin-only ones are hidden by SetEnable.
                    If Session("STR_WRS_UserGroup") = WRS_GROUP_SYSADMIN Then

                        'Mandatory for sysadmin to add new account(otherwise, he can not login into WRS)

                        myTab = New TabStripTab
                        myTab.Text = "Users"

                        If ConfigurationManager.AppSettings("strWRSloginMode") = "DB" Then
                        Else
                            lblNewAccountText.Text = "Add new account"
                        End If

                        tabMain.Tabs.Add(myTab)

                        ' Changing the admin password is allowed only when logins are checked
                        ' against the database.
                        ChangeAdminPassword.Enabled = (ConfigurationManager.AppSettings("strWRSloginMode") = "DB")

                        'Open Pages
                        myTab = New TabStripTab
                        myTab.Text = "General settings"
                        tabMain.Tabs.Add(myTab)


                        myTab = New TabStripTab
                        myTab.Text = "Display"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Variables"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Licensing"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Monitor"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Handling"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Printing"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Uploading"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Mailserver"
                        myTab.Enabled = False
                        tabMain2.Tabs.Add(myTab)

                        ' The Payment Analyze account tab exists only when
                        ' CheckPaymentAnalyzeLicense succeeded above.
                        If bLicPaymentAnalyze Then
                            myTab = New TabStripTab
                            myTab.Text = "Payment Analyze"
                            myTab.Enabled = False
                            tabMain2.Tabs.Add(myTab)

                        End If

                        myTab = New TabStripTab
                        myTab.Text = "Licensing"
                        tabMain.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Handling"
                        tabMain.Tabs.Add(myTab)

                        myTab = New TabStripTab
                        myTab.Text = "Printing"
                        tabMain.Tabs.Add(myTab)

                        ' Order matters here. LoadAdminTables fills the lists and clears the
                        ' security-group selection, so SetEnable(False) then finds no sysadmin
                        ' group selected, hides the sysadmin-only tabs and the privileges panel,
                        ' and disables the account editing controls.
                        Call LoadAdminTables()
                        Call LoadTickets()
                        Call LoadProcesMonitorServers()
                        Call LoadLoggingServers()
                        Call SetEnable(False)

                        ' Each OK button runs a client-side check first; when the script returns
                        ' false, the browser cancels the postback.
                        cmdAddTicketOK.OnClientClick = String.Format("return verifyNewTicket();")
                        cmdRenameTicketOK.OnClientClick = String.Format("return verifyRenameTicket();")
                        cmdTicketCopyOK.OnClientClick = String.Format("return verifyCopyTicket();")
                        cmdTicketRemoveOK.OnClientClick = String.Format("return verifyDelTicket();")
                        cmdVariableAddOK.OnClientClick = String.Format("return verifyNewVariable();")
                        cmdAccountNewOk.OnClientClick = String.Format("return verifyNewAccount();")
                        cmdNewPasswordOk.OnClientClick = String.Format("return verifyNewPassword();")
                        cmdRemoveAccountOK.OnClientClick = String.Format("return verifyDelAccount();")
                        cmdAccountSaveOK.OnClientClick = String.Format("return verifySaveAccount();")
                        cmdPMserverNewOK.OnClientClick = String.Format("return verifyNewServer();")
                        cmdPMgroupNewOK.OnClientClick = String.Format("return verifyNewGroup();")
                        cmdLSnewServerOK.OnClientClick = String.Format("return verifyNewLSserver();")

                        ' Returning false from the keydown handler cancels the key, which limits
                        ' what can be typed into a group name.
                        txtPMgroupName.Attributes.Add("onKeyDown", "return verifyObjectNameOnKeydown();")

                        ' The daemon list is rebuilt on every first load, so it always holds the
                        ' full fixed range.
                        Call SetNumDaemons()

                    Else
                        ' Admins get only the Users tab, and only when logins use the database.
                        ' Every other group is redirected with not_enough_privileges.
                        If (Session("STR_WRS_UserGroup") = WRS_GROUP_ADMIN) And (ConfigurationManager.AppSettings("strWRSloginMode") = "DB") Then

                            'Open Pages
                            myTab = New TabStripTab
                            myTab.Text = "Users"
                            tabMain.Tabs.Add(myTab)

                        Else
                            Session("STR_ACCESS_ERR") = "not_enough_privileges"
                            Response.Redirect("~/shared/listaccesserror.aspx")
                        End If
                    End If

                End If

            End If

        Catch ex As Exception
            ' Any setup failure in this method is shown to the user instead of breaking the page.
            ShowMessage(ex.Message, "Error", True)
        End Try
    End Sub

#Region "Sorting function - Variables"
    ''' <summary>
    ''' Returns a new Collection whose items are ordered by strName. It relies on col being keyed by
    ''' each variable's strName, because col(strName) with a String argument looks an item up by
    ''' key. If a key lookup fails or an item is not a clsVariable, the original collection is
    ''' returned unsorted. An empty col gives an empty result.
    ''' </summary>
    Private Function SortVariables(ByVal col As Collection) As Collection
        Dim myVariables As New Collection
        Try
            Dim lstSortedVariables As New List(Of String)

            For Each var As clsVariable In col
                lstSortedVariables.Add(var.strName)
            Next

            lstSortedVariables.Sort()

            For Each strName As String In lstSortedVariables
                myVariables.Add(col(strName))
            Next
            Return myVariables
        Catch ex As Exception
            Return col
        End Try
    End Function

    ''' <summary>
    ''' Culture-sensitive comparison that returns a negative value, zero or a positive value, which
    ''' is the shape a Comparison(Of String) delegate needs.
    ''' </summary>
    Private Function CompareStrings(ByVal li1 As String, ByVal li2 As String) As Integer
        Return (String.Compare(li1, li2))
    End Function

#End Region

    ''' <summary>
    ''' Fills listDaemons with daemon01 to daemon30. PadLeft gives two digits: 7 becomes "daemon07"
    ''' and 12 stays "daemon12".
    ''' </summary>
    Private Sub SetNumDaemons()
        Dim intCount As Integer

        listDaemons.Items.Clear()
        For intCount = 1 To 30
            listDaemons.Items.Add("daemon" & intCount.ToString.PadLeft(2, CChar("0")))
        Next

    End Sub

    ''' <summary>
    ''' Tests for a Windows service on the local machine ("."). Reading Status throws when no
    ''' service has that name, so the Catch returns False. Other failures, such as a denied query,
    ''' also return False. The controller is disposed on both paths.
    ''' </summary>
    Private Function ServiceInstalled(ByVal strServiceName As String) As Boolean
        Dim service As System.ServiceProcess.ServiceController
        Dim strStatus As String

        service = New System.ServiceProcess.ServiceController()
        service.MachineName = "."
        service.ServiceName = strServiceName
        Try
            strStatus = service.Status.ToString()
            service.Dispose()
            Return True
        Catch ex As Exception
            service.Dispose()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Locks or unlocks the account editing controls and decides which account tabs are visible for
    ''' the selected security group.
    ''' </summary>
    Private Sub SetEnable(ByVal bEnabled As Boolean)
        Dim intCount As Integer
        Try

            ' The loop starts at index 1, so the first tab (Display) is never hidden. Of the rest,
            ' every tab other than Handling, Printing, Uploading and Mailserver is visible only
            ' while the selected security group is the sysadmin group. With no selection,
            ' Variables, Licensing, Monitor and Payment Analyze are hidden.
            For intCount = 1 To tabMain2.Tabs.Count - 1
                If (tabMain2.Tabs(intCount).Text <> "Handling") And _
                   (tabMain2.Tabs(intCount).Text <> "Printing") And _
                   (tabMain2.Tabs(intCount).Text <> "Uploading") And _
                   (tabMain2.Tabs(intCount).Text <> "Mailserver") Then
                    tabMain2.Tabs(intCount).Visible = (listSecGroups.SelectedItem IsNot Nothing AndAlso listSecGroups.SelectedItem.Text = WRS_GROUP_SYSADMIN)
                End If
            Next

            ' Enabling covers every tab, including index 0, unlike the visibility loop above.
            For intCount = 0 To (tabMain2.Tabs.Count - 1)
                tabMain2.Tabs(intCount).Enabled = bEnabled
            Next

            'Tab Users
            chkEnable.Enabled = bEnabled
            cmdAccountSave.Enabled = bEnabled
            cmdAccountRemove.Enabled = bEnabled
            cmdAccountChangePassword.Enabled = bEnabled

            'Tab FlowGroups
            cmdClearFlowGroups.Enabled = bEnabled
            cmdClearTickets.Enabled = bEnabled

            cmdClearProcesMonitorServers.Enabled = bEnabled

            listTickets.Enabled = bEnabled
            listFlowGroups.Enabled = bEnabled
            listProcesMonitorServers.Enabled = bEnabled

            listSecGroups.Enabled = bEnabled
            txtMonitorServers.Enabled = bEnabled

            listPaymentAnalyze.Enabled = bEnabled
            txtPaymentAnalyzeCompanies.Enabled = bEnabled
            cmdClearPaymentAnalyze.Enabled = bEnabled

            panelPrivileges.Enabled = bEnabled
            panelLayoutConfiguration.Enabled = bEnabled
            panelMonitor.Enabled = bEnabled

            ' The privileges panel follows the same sysadmin-selection rule as the hidden tabs.
            panelPrivileges.Visible = (listSecGroups.SelectedItem IsNot Nothing AndAlso listSecGroups.SelectedItem.Text = WRS_GROUP_SYSADMIN)

            ' The daemon list is enabled whatever bEnabled is, so its clear button, panel and
            ' label are always usable and shown.
            listDaemons.Enabled = True
            cmdClearDaemons.Enabled = listDaemons.Enabled

            panelDaemons.Visible = listDaemons.Enabled
            lblDaemons.Visible = listDaemons.Enabled

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads users, flow groups, process-monitor categories, icon sizes and the monitor settings
    ''' over one connection. Each reader is closed before the next ExecuteReader, because a
    ''' connection allows only one open reader unless multiple active result sets are enabled. The
    ''' Finally block closes the last reader and the connection even after an error.
    ''' </summary>
    Private Sub LoadAdminTables()

        Dim sqlConn As SqlConnection = Nothing
        Dim MyReader As SqlDataReader = Nothing
        Dim MyCmd As New SqlCommand

        Try
            Dim strSQLCommand As String

            sqlConn = New SqlConnection(ConfigurationManager.ConnectionStrings("connDB").ConnectionString)
            sqlConn.Open()

            'fill the listusers with the users' table data 
            listUsers.Items.Clear()
            strSQLCommand = "SELECT * FROM tblUserPreferences ORDER BY strName"

            MyCmd = New SqlCommand(strSQLCommand, sqlConn)
            MyReader = MyCmd.ExecuteReader()

            Do While MyReader.Read()
                ' Appending "" turns a DBNull name into an empty string. Hyphens are shown as
                ' dots, and every hyphen is replaced: "a-b-c" is listed as "a.b.c".
                If (MyReader.Item("strName") & "").ToString.Contains("-") Then
                    listUsers.Items.Add(Regex.Replace((MyReader.Item("strName") & "").ToString, "-", "."))
                Else
                    listUsers.Items.Add(MyReader.Item("strName") & "")
                End If
            Loop
            MyReader.Close()

            ' Under Windows authentication, passwords are not managed here, so the password change
            ' button and the new-account label are hidden.
            If ConfigurationManager.AppSettings("strWRSloginMode") = "WINDOWS_AUTHENTICATION" Then
                cmdAccountChangePassword.Visible = False
                lblNewAccount.Visible = False
            End If

            listFlowGroups.Items.Clear()
            strSQLCommand = "SELECT strName FROM tblFlowGroups ORDER BY strName"

            MyCmd = New SqlCommand(strSQLCommand, sqlConn)
            MyReader = MyCmd.ExecuteReader()

            Do While MyReader.Read()
                listFlowGroups.Items.Add(MyReader.Item("strName") & "")
            Loop
            MyReader.Close()


            'Load Process Monitor categories
            cmbPMserverType.Items.Clear()
            cmbPMgroupCategory.Items.Clear()

            strSQLCommand = "SELECT * FROM tblCATEGORIES ORDER BY CATEGORY_NAME"

            MyCmd = New SqlCommand(strSQLCommand, sqlConn)
            MyReader = MyCmd.ExecuteReader()

            ' Both category combos receive the same items in the same order, so server types and
            ' group categories offer identical choices.
            Do While MyReader.Read()
                cmbPMserverType.Items.Add(MyReader.Item("strName") & "")
                cmbPMgroupCategory.Items.Add(MyReader.Item("strName") & "")
            Loop
            ' Both combos default to NOT_CATEGORIZED until the user picks another category.
            cmbPMserverType.Text = ProcessCategoryValues.NOT_CATEGORIZED
            cmbPMgroupCategory.Text = ProcessCategoryValues.NOT_CATEGORIZED

            MyReader.Close()

            'Load Sizes
            cmbPMconfigIconSize.Items.Clear()
            cmbUserIconSize.Items.Clear()

            strSQLCommand = "SELECT * FROM tblLayoutSizes ORDER BY ID"

            MyCmd = New SqlCommand(strSQLCommand, sqlConn)
            MyReader = MyCmd.ExecuteReader()

            Do While MyReader.Read()
                cmbPMconfigIconSize.Items.Add(MyReader.Item("strName").ToString)
                cmbUserIconSize.Items.Add(MyReader.Item("strName").ToString)
            Loop
            MyReader.Close()

            'Read Monitor Configuration table
            strSQLCommand = "SELECT * FROM tblMonitorConf WHERE INSTANCE='single'"

            ' Only the row with INSTANCE='single' is read. If it is missing, the monitor fields
            ' keep whatever values they had.
            MyCmd = New SqlCommand(strSQLCommand, sqlConn)
            MyReader = MyCmd.ExecuteReader()

            If MyReader.Read() Then
                cmbPMconfigIconSize.Text = MyReader.Item("IconSize").ToString
                txtPMconfigNumIcons.Text = MyReader.Item("NumberOfIcons").ToString
                txtPMupdateTimeout.Text = MyReader.Item("UpdateTimeout").ToString
                ' GroupMode is converted implicitly to Boolean; a DBNull value would throw and end
                ' up in the Catch below.
                chkPMconfigGroup.Checked = MyReader.Item("GroupMode")
            End If

            ' Clearing the selection leaves no security group chosen, which SetEnable reads as the
            ' non-sysadmin case.
            listSecGroups.ClearSelection()

        Catch ex As Exception
            ' The error is shown in the popup, and the Finally block still releases the reader and
            ' the connection.
            ShowMessage(ex.Message, "Error", True)
        Finally
            If Not MyReader Is Nothing Then
                MyReader.Close()
            End If
            If Not sqlConn Is Nothing Then
                sqlConn.Close()
                sqlConn.Dispose()
            End If
        End Try
    End Sub

End Class
