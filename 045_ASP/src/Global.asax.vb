Imports System.Web.SessionState
Imports Microsoft.Web.Administration
Imports System.Web.Hosting

Namespace ASP
''' <summary>
''' Application and session event handlers for the site. Application_Start does all one-time setup
''' in this order: shared values and roles, the built-in admin account, promotion of a domain admin,
''' the schema upgrade, then the web.config upgrade. Each helper catches and logs its own errors, so
''' a failed schema upgrade still lets the web.config update run.
''' </summary>
Public Class global_asax
    Inherits System.Web.HttpApplication

    ''' <summary>
    ''' Runs when the application domain starts, before requests are served. Values put into
    ''' Application state here are shared by every request and session until the next restart, and
    ''' they are set again on every start.
    ''' </summary>
    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' These version strings are plain literals placed in shared state for pages to read.
            ' They are overwritten with these exact values at every start, so changing them here
            ' is enough to change what pages show.
            Application("mainVersion") = "3.10.0"
            Application("compostVersion") = "1.0.0"
            Application("PaymentAnalyzeVersion") = "1.2.0"

            ' Each role is created only when absent, so repeated starts do nothing once the roles
            ' exist. Both roles must exist before AddUserToRole below, or that call would fail for
            ' the Administrators role.
            If Not System.Web.Security.Roles.RoleExists("Administrators") Then
                System.Web.Security.Roles.CreateRole("Administrators")
            End If
            If Not System.Web.Security.Roles.RoleExists("Users") Then
                System.Web.Security.Roles.CreateRole("Users")
            End If

            ' This prefix is put in front of both admin account names used below, so the account
            ' looked up is the prefix followed by "webadmin".
            Dim sPrefix As String = ""
            sPrefix = "obterel"

            Application("MainName") = "Obterel"
            Application("RandomKey") = "<RANDOM_KEY>"

            ' This has its own Try so that a membership or role provider failure is logged under
            ' its own tag and does not skip the domain handling, the schema upgrade or the
            ' web.config update.
            Try
                ' The account is created only when GetUser finds none, so an existing account is
                ' left as it is. The role check runs on every start, so the account still ends up
                ' in Administrators if an earlier start created it but failed before assigning the
                ' role.
                If System.Web.Security.Membership.GetUser(sPrefix & "webadmin") Is Nothing Then
                    System.Web.Security.Membership.CreateUser(sPrefix & "webadmin", "password1")
                End If
                If Not System.Web.Security.Roles.IsUserInRole(sPrefix & "webadmin", "Administrators") Then
                    System.Web.Security.Roles.AddUserToRole(sPrefix & "webadmin", "Administrators")
                End If
            Catch ex As Exception
                ' Every catch in this class appends one line to the same fixed log file: a
                ' timestamp, a bracketed tag naming the failing part, and the exception message.
                ' The tag is what tells the failing blocks apart.
                System.IO.File.AppendAllText("c:\web_error.txt", DateAndTime.Now.ToString & "[Application_Start_AdminUser]: " & ex.Message & vbCrLf)
            End Try

            'get domain from domain.info file
            Try
                ' The path is the mapped folder plus the file name. Replace collapses a doubled
                ' separator: a mapped folder of C:\site\ gives C:\site\\domain.info, which becomes
                ' C:\site\domain.info. The same expression is repeated for the read and the
                ' delete, so any change must be made in all three places.
                If System.IO.File.Exists((Server.MapPath(".\") & "\domain.info").Replace("\\", "\")) Then
                    Dim sDomain As String = ""
                    ' The whole file is read as-is with no trimming. A trailing newline or space
                    ' becomes part of the account name built below, and the lookup will then not
                    ' match.
                    sDomain = System.IO.File.ReadAllText((Server.MapPath(".\") & "\domain.info").Replace("\\", "\"))
                    ' With an empty file no role change happens, but the file is still deleted
                    ' below because the delete sits outside this check.
                    If sDomain <> "" Then
                        If System.Web.Security.Membership.GetUser(sPrefix & "webadmin@" & sDomain) IsNot Nothing Then
                            If Not System.Web.Security.Roles.IsUserInRole(sPrefix & "webadmin@" & sDomain, "Administrators") Then
                                System.Web.Security.Roles.AddUserToRole(sPrefix & "webadmin@" & sDomain, "Administrators")
                            End If
                        End If
                    End If
                    ' Deleting the file after processing makes this a one-shot step, because the
                    ' next start finds no file. If any call above throws, the delete is skipped
                    ' and the file is processed again at the next start.
                    System.IO.File.Delete((Server.MapPath(".\") & "\domain.info").Replace("\\", "\"))
                End If
            Catch ex As Exception
                System.IO.File.AppendAllText("c:\web_error.txt", DateAndTime.Now.ToString & "[Application_Start_DomainInfo]: " & ex.Message & vbCrLf)
            End Try


            'update database
            ' add new column to table if it does not exists
            CheckUpdateDatabase()

            'update the webconfig file
            UpdateWebConfig()
        Catch ex As Exception
            ' This outer catch covers the version, role and prefix statements at the top. A
            ' failure there, for example the role provider being unreachable, skips everything
            ' after it, including the schema and web.config updates.
            System.IO.File.AppendAllText("c:\web_error.txt", DateAndTime.Now.ToString & "[Application_Start]: " & ex.Message & vbCrLf)
        End Try
    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the application ends.

    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when an error occurs.

    End Sub

    ''' <summary>
    ''' Each new session gets defaults for these keys, so pages can read them without checking for
    ''' Nothing. MonitorAutoCycle is the only numeric value; the others start as empty strings.
    ''' </summary>
    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the session starts.
        Session("Group") = ""
        Session("Server") = ""
        Session("Flow") = ""
        Session("MonitorAutoCycle") = 0
        Session("SERVERS_LIST") = ""
    End Sub

    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the session ends.


    End Sub

    ''' <summary>
    ''' Brings web.config up to date in two passes. The first pass uses the IIS configuration API
    ''' (ServerManager) for the system.webServer handler list. The second uses the ASP.NET
    ''' configuration API for the PADB connection string, the classic httpHandlers entry and the
    ''' appSettings defaults. Each pass writes only when it actually added something.
    ''' </summary>
    Private Sub UpdateWebConfig()
        ' This is a progress marker written into the error tag. For example, a failure while
        ' reading the handler collection is logged as "[UpdateWebConfig.2]", and a failure while
        ' opening the ASP.NET configuration is logged as "[UpdateWebConfig.5]".
        Dim [Step] As Integer = 1
        ' Declared outside the Try so that the Finally block can dispose it even when construction
        ' or a later step throws.
        Dim myManager As ServerManager = Nothing
        Try

            Dim bUpdateIHandler As Boolean = False
            Dim bUpdateConnectionStrings As Boolean = False
            Dim bUpdateAppSettings As Boolean = False
            myManager = New ServerManager

            ' Opens the configuration for this site and virtual path as IIS sees it, identifying
            ' the site by the hosting environment's site name.
            Dim myConfig As Configuration = myManager.GetWebConfiguration(HostingEnvironment.ApplicationHost.GetSiteName, HostingEnvironment.ApplicationVirtualPath)
            [Step] = 2
            Dim handlerSection As ConfigurationSection = myConfig.GetSection("system.webServer/handlers")
            Dim handlerCollection As ConfigurationElementCollection = handlerSection.GetCollection()
            Dim newHandler As ConfigurationElement
            Dim bFound As Boolean = False

            'check if AjaxFileUploadHandler exists 
            bFound = False
            ' Entries are matched on the name attribute, and the whole collection is scanned with
            ' no early exit. Any entry named AjaxFileUploadHandler counts as present, whatever its
            ' path or type.
            For Each ele As ConfigurationElement In handlerCollection
                If ele.GetAttribute("name").Value.ToString = "AjaxFileUploadHandler" Then
                    bFound = True
                End If
            Next
            [Step] = 3
            If bFound = False Then
                ' The new entry is inserted at position 0. IIS uses the first handler whose path
                ' and verb match, so this one wins over any wildcard handler further down. The "*"
                ' verb accepts every HTTP method.
                newHandler = handlerCollection.CreateElement("add")
                newHandler("name") = "AjaxFileUploadHandler"
                newHandler("type") = "AjaxControlToolkit.AjaxFileUploadHandler, AjaxControlToolkit"
                newHandler("path") = "AjaxFileUploadHandler.axd"
                newHandler("verb") = "*"
                handlerCollection.AddAt(0, newHandler)
                bUpdateIHandler = True
            End If

            [Step] = 4
            ' Commits only when the handler was added, because writing web.config restarts the
            ' application. The commit must happen before the ASP.NET configuration is opened
            ' below, so that object reads the file with this change already in it, and its later
            ' Save starts from current content rather than older content.
            If bUpdateIHandler = True Then
                myManager.CommitChanges()
            End If

            [Step] = 5
            ' "~" opens the root web.config of the current application.
            Dim myWebConfig As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")

            [Step] = 6
            'check if the connection string exists
            If myWebConfig.ConnectionStrings.ConnectionStrings("PADB") Is Nothing Then
                ' The entry is added only when missing; an existing PADB entry is never altered
                ' here. The new entry uses Windows integrated authentication against a local named
                ' SQL Server instance, with the SqlClient provider.
                myWebConfig.ConnectionStrings.ConnectionStrings.Add(New System.Configuration.ConnectionStringSettings("PADB", "Data Source=.\sqlexpress;Database=misc;Integrated Security=SSPI;", "System.Data.SqlClient"))
                bUpdateConnectionStrings = True
            End If

            [Step] = 7
            ' The legacy section may be absent from the configuration. In that case GetSection
            ' returns Nothing and the classic-pipeline registration is skipped.
            Dim section = myWebConfig.GetSection("system.web/httpHandlers")
            If section IsNot Nothing Then
                'check if AjaxFileUploadHandler exists 
                bFound = False
                ' This pass matches on path, while the IIS pass above matches on name. The loop
                ' stops at the first hit.
                For Each ele As System.Web.Configuration.HttpHandlerAction In DirectCast(section, System.Web.Configuration.HttpHandlersSection).Handlers
                    If ele.Path = "AjaxFileUploadHandler.axd" Then
                        bFound = True
                        Exit For
                    End If
                Next
                Dim myHHA As System.Web.Configuration.HttpHandlerAction
                If bFound = False Then
                    ' The False argument means the handler type is not validated when the entry is
                    ' created, so the toolkit assembly does not have to be loadable at this point.
                    myHHA = New System.Web.Configuration.HttpHandlerAction("AjaxFileUploadHandler.axd", "AjaxControlToolkit.AjaxFileUploadHandler, AjaxControlToolkit", "*", False)
                    DirectCast(section, System.Web.Configuration.HttpHandlersSection).Handlers.Add(myHHA)
                    ' Sets the connection-strings flag so that the single Save at the end also
                    ' writes this handler entry.
                    bUpdateConnectionStrings = True
                End If
            End If
            [Step] = 8


            ' Each call adds its key with the given default only when the key is absent. Existing
            ' values, including ones an administrator edited, are left untouched. Any True result
            ' sets the flag, so one Save covers all the additions.
            If UpdateWebConfigKey(myWebConfig, "Theme", "ArcticWhite") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "Refresh", "20") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "LogPageSize", "20") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketColumn1Width", "150px") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketColumn2Width", "auto") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "MonitorRefresh", "20") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "ProcesMonitorRefresh", "20") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "MonitorWidthComputer", "130") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "MonitorWidthDescription", "200") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "MonitorWidthWorkflow", "200") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "MonitorWidthWorkflowID", "50") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "MonitorWidthTimestamp", "140") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "MonitorMaxRows", "250") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HideLogonInfo", "0") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "SubmitButtonText", "Submit") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HideFeedbackButtons", "0") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "FeedbackHeader", "Feedback") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobWaiting", "Job waiting to be processed.....") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobProcessing", "Job submitted successfully") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketAbortButton", "...abort") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketAbortText", "Are you sure you want to abort this job?") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketRefreshButton", "Refresh") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketAutoRefresh", "Auto Refresh") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsHeader1", "Job Tickets") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsHeader2", "Submit Ticket") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsSelectTicket", "Select Ticket") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsListFirstItem", "select ticket...") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsHeaderFiles", "The following files are now available for download") Then bUpdateAppSettings = True
            ' Keys with an empty default behave like the others: a missing key is added and the
            ' call returns True, which triggers the Save.
            If UpdateWebConfigKey(myWebConfig, "JobTicketsMainStyle", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsStyle", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsFeedbackStyle", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HideTicketAfterSubmit", "0") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "ShowTicketButtonText", "Show Ticket") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderTrackingOverview", "Tracking Overview") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderTrackingDetails", "Tracking Details") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderSearch", "Search") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderDaemons", "Daemons") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderJobTickets", "Job Tickets") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderPaymentAnalyze", "Payment Analyze") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderMonitor", "Log Monitor") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderLogging", "Logging") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderProcesMonitor", "Process Monitor") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderVault", "Vault") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderFileManager", "File Manager") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderLinks", "Links") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderAdmin", "Admin") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HeaderLogout", "Logout") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "CheckAllText", "check all") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "UnCheckAllText", "uncheck all") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsDownloadHeader1", "Filename") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "JobTicketsDownloadHeader2", "Description") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketShowClear", "1") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "TicketClearButton", "Clear") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "HideJobid", "0") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PleaseWaitMessage", "Please wait ...") Then bUpdateAppSettings = True

            If UpdateWebConfigKey(myWebConfig, "LicenseCompost", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "CompostFilesTempPath", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "LicensePaymentAnalyze", "") Then bUpdateAppSettings = True
            ' This is the purge age, in days, that AutoCleanSystemTracking reads through Val. With
            ' the default of 3, tracking data older than three days becomes eligible for deletion;
            ' 0, an empty value or non-numeric text disables the purge.
            If UpdateWebConfigKey(myWebConfig, "AutoPurgeSystemTrackingDays", "3") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "LoginGroupCookie", "") Then bUpdateAppSettings = True

            ' appSettings keys are arbitrary strings, so keys containing parentheses and hyphens
            ' further down are added the same way as the rest.
            If UpdateWebConfigKey(myWebConfig, "PA_SelectTypeText", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_BGC_Payments", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_BGC_Reconciliation_Reports", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_BGC_Rejected_Payments", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_BGC_Returned_Money_Orders", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_BGC_Cancellations", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_BGC_Stopped_Payments", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_BGC_Domestic_Payments", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_BGC_International_Payments", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_BGC_Salary", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_BGC_FNS", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_NORDEA_DA1_(Domestic_Payments)", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_NORDEA_POR_(Domestic_Payments)", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_NORDEA_DA1_(Cross-Border_Payments)", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_NORDEA_POR_(Cross-Border_Payments)", "") Then bUpdateAppSettings = True

            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_NORDEA_PO3_(Domestic_Payments)", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_NORDEA_PO3_(Cross-Border_Payments)", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_NORDEA_FNS", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_NORDEA_SALARY", "") Then bUpdateAppSettings = True

            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_SUS_Payments", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_From_SUS_Salary", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_SUS_Payments", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_To_SUS_Salary", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_BGMAX", "") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "PA_Synonym_TOTALIN", "") Then bUpdateAppSettings = True

            If UpdateWebConfigKey(myWebConfig, "DEBUG_LOGIN", "0") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "ViewLogfilesAutoRefresh", "0") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "ViewLogfilesAutoRefreshTime", "10") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "LoggingDefaultFontSize", "Smaller") Then bUpdateAppSettings = True
            If UpdateWebConfigKey(myWebConfig, "LoggingLoadCompleteFile", "0") Then bUpdateAppSettings = True
            ' One Save covers the connection string, the handler and the appSettings. Modified
            ' mode writes only changed settings. Skipping the Save when nothing changed matters
            ' because a web.config write restarts the application and runs Application_Start
            ' again. After the first run has added everything, the next start finds all keys
            ' present and does not write, so the restarts do not repeat.
            If bUpdateConnectionStrings Or bUpdateAppSettings Then
                myWebConfig.Save(System.Configuration.ConfigurationSaveMode.Modified)
            End If


        Catch ex As Exception
            ' The log tag includes the step reached. If the failure comes after CommitChanges, the
            ' IIS handler change is already persisted, while unsaved connection string and
            ' appSettings additions are lost until the next start retries them.
            System.IO.File.AppendAllText("c:\web_error.txt", DateAndTime.Now.ToString & "[UpdateWebConfig." & [Step].ToString & "]: " & ex.Message & vbCrLf)
        Finally
            ' Disposes ServerManager on every path, both success and failure.
            If myManager IsNot Nothing Then
                myManager.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Adds a missing appSettings key, and changes an existing key only when bForce is True and the
    ''' stored value differs. It returns True only when it changed the in-memory configuration, and
    ''' the caller still has to Save. Example: Refresh absent gives an added "20" and True; Refresh
    ''' present as "30" is kept and returns False, unless bForce is set, in which case it becomes
    ''' "20" and returns True.
    ''' </summary>
    Private Function UpdateWebConfigKey(ByRef myWebConfig As System.Configuration.Configuration, ByVal myKey As String, ByVal myValue As String, Optional ByVal bForce As Boolean = False) As Boolean
        Try
            ' The Settings indexer returns Nothing for a key that is not present, and that is what
            ' this absence test relies on.
            If myWebConfig.AppSettings.Settings(myKey) Is Nothing Then
                myWebConfig.AppSettings.Settings.Add(myKey, myValue)
                Return True
            Else
                ' No call in this class passes bForce, so every existing value is kept here.
                If bForce AndAlso myWebConfig.AppSettings.Settings(myKey).Value <> myValue Then
                    myWebConfig.AppSettings.Settings(myKey).Value = myValue
                    Return True
                End If
            End If
        Catch ex As Exception
            System.IO.File.AppendAllText("c:\web_error.txt", DateAndTime.Now.ToString & "[UpdateWebConfigKey]: " & ex.Message & vbCrLf)
        End Try
        ' Reached when the key already existed and was not overwritten, or after an exception has
        ' been logged.
        Return False
    End Function

    Private Sub AutoCleanSystemTracking()
        ' Two connections are needed because WEBDB stays busy with the open data reader while
        ' WEBDB2 runs the deletes. A SqlConnection with an open reader cannot run other commands
        ' unless multiple active result sets are enabled.
        Dim WEBDB As SqlClient.SqlConnection = Nothing
        Dim WEBDB2 As SqlClient.SqlConnection = Nothing
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim RDR As SqlClient.SqlDataReader
            Dim CMD_Steps_delete As SqlClient.SqlCommand
            Dim CMD_Flows_delete As SqlClient.SqlCommand

            Try
                ' Uses the WEBDB connection string, which is separate from the PADB entry that
                ' UpdateWebConfig adds.
                WEBDB = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("WEBDB").ConnectionString)
                WEBDB.Open()

                WEBDB2 = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("WEBDB").ConnectionString)
                WEBDB2.Open()

                'if the configuration says 0 or empty do nothing
                If Val(System.Configuration.ConfigurationManager.AppSettings("AutoPurgeSystemTrackingDays")) > 0 Then
                    ' The cutoff is now minus the configured number of days, formatted to the
                    ' minute and cast to datetime by the server; the setting string is converted
                    ' to an integer day count for the TimeSpan. Example: a setting of 3 at 14:05
                    ' gives a cutoff exactly three days earlier at 14:05. Rows with a NULL
                    ' colLastFinishedPurge never match.
                    CMD = New SqlClient.SqlCommand("SELECT DISTINCT colServer FROM WEB_STEPS WHERE colGroup='@System Tracking' AND colLastFinishedPurge IS NOT NULL AND colLastFinishedPurge <= CAST('" & (DateAndTime.Now.Subtract(New TimeSpan(System.Configuration.ConfigurationManager.AppSettings("AutoPurgeSystemTrackingDays"), 0, 0, 0))).ToString("yyyy-MM-dd HH:mm") & "' as datetime)", WEBDB)
                    RDR = CMD.ExecuteReader
                    ' Each server name returned gets both deletes, run on the second connection
                    ' while this reader keeps reading.
                    Do While RDR.Read
                        'delete from web_steps
                        CMD_Steps_delete = New SqlClient.SqlCommand("DELETE FROM WEB_STEPS WHERE colGroup='@System Tracking' AND colServer=@server", WEBDB2)
                        ' The server name is passed as a command parameter rather than
                        ' concatenated into the SQL text.
                        CMD_Steps_delete.Parameters.AddWithValue("@server", RDR.Item("colServer").ToString)
                        CMD_Steps_delete.ExecuteNonQuery()
                        'delete from web_flows
                        CMD_Flows_delete = New SqlClient.SqlCommand("DELETE FROM WEB_FLOWS WHERE colGroup='@System Tracking' AND colServer=@server", WEBDB2)
                        CMD_Flows_delete.Parameters.AddWithValue("@server", RDR.Item("colServer").ToString)
                        CMD_Flows_delete.ExecuteNonQuery()
                    Loop
                    ' The reader is closed here only on the normal path. If an exception occurs,
                    ' closing WEBDB in the Finally block also ends the reader.
                    RDR.Close()
                End If

            Catch ex As Exception
                System.IO.File.AppendAllText("c:\web_error.txt", DateAndTime.Now.ToString & "[AutoCleanSystemTracking]: " & ex.Message & vbCrLf)
            End Try

        Finally
            ' Closes and disposes both connections on every path, including when opening the
            ' second one failed after the first had opened.
            If Not WEBDB Is Nothing Then
                WEBDB.Close()
                WEBDB.Dispose()
            End If
            If Not WEBDB2 Is Nothing Then
                WEBDB2.Close()
                WEBDB2.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Idempotent schema upgrade that runs at every start. Each step checks the catalog and adds a
    ''' column or table only when it is missing, then backfills NULLs with a default. On later runs
    ''' the ALTER is skipped and the UPDATE matches no rows. All statements share one Try, so the
    ''' first failure is logged and the rest are skipped. Because each step is re-checked, the next
    ''' start resumes where this one stopped.
    ''' </summary>
    Private Sub CheckUpdateDatabase()
        Dim WEBDB As SqlClient.SqlConnection = Nothing
        Try
            ' add new column to table if it does not exists
            Dim CMD As SqlClient.SqlCommand
            Try
                WEBDB = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("WEBDB").ConnectionString)
                WEBDB.Open()

                'update WEB_USERS table 20141126
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowCompost' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowCompost int END", WEBDB)
                ' The ALTER and its backfill are separate commands. SQL Server compiles a whole
                ' batch before running it, so an UPDATE naming a column added in the same batch
                ' would fail to compile.
                CMD.ExecuteNonQuery()
                ' Existing users get 0 for the new flag. The backfill runs on every start, so a
                ' row that is later inserted with NULL here is also set at the next start.
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowCompost='0' WHERE colAllowCompost IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20141202
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowPaymentAnalyze' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowPaymentAnalyze int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowPaymentAnalyze='0' WHERE colAllowPaymentAnalyze IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20150309
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowVault' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowVault int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowVault='0' WHERE colAllowVault IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20150925
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowFileManager' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowFileManager int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowFileManager='0' WHERE colAllowFileManager IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20160421
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowLinks' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowLinks int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowLinks='0' WHERE colAllowLinks IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20160421
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colLinks' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colLinks varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                ' Text columns are backfilled with an empty string rather than being left NULL.
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colLinks='' WHERE colLinks IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20160426
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMhomedir' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMhomedir varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMhomedir='' WHERE colFMhomedir IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMusername' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMusername varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMusername='' WHERE colFMusername IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMpassword' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMpassword varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMpassword='' WHERE colFMpassword IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMuploaddir' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMuploaddir varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMuploaddir='' WHERE colFMuploaddir IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMmaxsize' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMmaxsize varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                ' colFMmaxsize is a text column, so the default is stored as the string '100mb'
                ' and not as a number.
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMmaxsize='100mb' WHERE colFMmaxsize IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMfiletypes' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMfiletypes varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                ' The default is a comma-separated list of file extensions held in one text value.
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMfiletypes='txt,log,pdf' WHERE colFMfiletypes IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMupload' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMupload int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMupload='0' WHERE colFMupload IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colFMdownload' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colFMdownload int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colFMdownload='0' WHERE colFMdownload IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20170208
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowChangePassword' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowChangePassword int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowChangePassword='0' WHERE colAllowChangePassword IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20170604
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowRealtimeLogging' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowRealtimeLogging int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowRealtimeLogging='0' WHERE colAllowRealtimeLogging IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20171116
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colAllowProcesMonitor' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colAllowProcesMonitor int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colAllowProcesMonitor='0' WHERE colAllowProcesMonitor IS NULL", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colProcesMonitorServers' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colProcesMonitorServers varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colProcesMonitorServers='' WHERE colProcesMonitorServers IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS table 20170816
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colLoggingServers' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colLoggingServers varchar(max) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colLoggingServers='' WHERE colLoggingServers IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS with colUseGlobalLayout
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colUseGlobalLayout' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colUseGlobalLayout int END", WEBDB)
                CMD.ExecuteNonQuery()
                ' Unlike the permission flags above, this flag defaults to 1 for existing users.
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colUseGlobalLayout='1' WHERE colUseGlobalLayout IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS with colIconSize
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colIconSize' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colIconSize int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colIconSize='64' WHERE colIconSize IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS with colNumIcons
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colNumIcons' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colNumIcons int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colNumIcons='5' WHERE colNumIcons IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS with colGroupByCategory
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colGroupByCategory' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colGroupByCategory int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colGroupByCategory='0' WHERE colGroupByCategory IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS with colPaymentAnalyze
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colPaymentAnalyze' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colPaymentAnalyze varchar(MAX) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colPaymentAnalyze='' WHERE colPaymentAnalyze IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS with colPaymentAnalyzeCompanies
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colPaymentAnalyzeCompanies' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colPaymentAnalyzeCompanies varchar(MAX) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colPaymentAnalyzeCompanies='' WHERE colPaymentAnalyzeCompanies IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_USERS with colServers
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colServers' AND Object_ID = Object_ID(N'WEB_USERS')) BEGIN ALTER TABLE WEB_USERS ADD colServers varchar(MAX) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_USERS SET colServers='' WHERE colServers IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'create table WEB_LOGGING_SERVERS
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_LOGGING_SERVERS' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_LOGGING_SERVERS (colName varchar(max), colLoggingPath varchar(max), colUsername varchar(max), colPassword varchar(max)) END", WEBDB)
                ' This CREATE only makes an empty table; unlike the lookup tables below, no seed
                ' rows are added.
                CMD.ExecuteNonQuery()

                'create table WEB_PROCESMONITOR_SERVERS
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_PROCESMONITOR_SERVERS' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_PROCESMONITOR_SERVERS (colEnabled int, colName varchar(max), colStatus varchar(50), colDescription varchar(max), colInfo varchar(max), colCategory varchar(max), colLastUpdate datetime) END", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_PROCESMONITOR_SERVERS with colIsGroupMember
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colIsGroupMember' AND Object_ID = Object_ID(N'WEB_PROCESMONITOR_SERVERS')) BEGIN ALTER TABLE WEB_PROCESMONITOR_SERVERS ADD colIsGroupMember Int END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_PROCESMONITOR_SERVERS SET colIsGroupMember='0' WHERE colIsGroupMember IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'create table WEB_PROCESMONITOR_GROUPS
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_PROCESMONITOR_GROUPS' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_PROCESMONITOR_GROUPS (colEnabled int, colName varchar(max), colStatus varchar(50), colDescription varchar(max), colInfo varchar(max), colCategory varchar(max), colLastUpdate datetime, colMembers varchar(max)) END", WEBDB)
                CMD.ExecuteNonQuery()

                'create table WEB_PROCESMONITOR_CATEGORIES
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_PROCESMONITOR_CATEGORIES' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_PROCESMONITOR_CATEGORIES (colName varchar(max)) INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Server') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Database') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Service') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Disc') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Application') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Nas') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Mailserver') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Website') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Services') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('CloudDatabase') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Firewall') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Rackserver') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('NetworkRackserver') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('Rackservers') INSERT INTO WEB_PROCESMONITOR_CATEGORIES (colName) VALUES ('CloudServer') END", WEBDB)
                ' The seed INSERTs sit inside the same BEGIN...END as the CREATE, so they run only
                ' when the table is created. Rows deleted later are not added back. Inserting into
                ' a table created in the same batch works because table names are resolved at run
                ' time.
                CMD.ExecuteNonQuery()

                'create table WEB_PROCESMONITOR_SIZES
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_PROCESMONITOR_SIZES' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_PROCESMONITOR_SIZES (colSize int) INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('16') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('32') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('48') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('64') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('128') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('192') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('320') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('384') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('448') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('256') INSERT INTO WEB_PROCESMONITOR_SIZES (colSize) VALUES ('512') END", WEBDB)
                ' Eleven sizes are seeded, and their insertion order is not ascending (256 comes
                ' after 448). Readers that need sorted sizes must use ORDER BY.
                CMD.ExecuteNonQuery()

                'create table WEB_PROCESMONITOR_STATUS
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_PROCESMONITOR_STATUS' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_PROCESMONITOR_STATUS (colName varchar(max)) INSERT INTO WEB_PROCESMONITOR_STATUS (colName) VALUES ('Ok') INSERT INTO WEB_PROCESMONITOR_STATUS (colName) VALUES ('Warning') INSERT INTO WEB_PROCESMONITOR_STATUS (colName) VALUES ('Error') END", WEBDB)
                CMD.ExecuteNonQuery()

                'create table WEB_PROCESMONITOR_CONFIG
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_PROCESMONITOR_CONFIG' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_PROCESMONITOR_CONFIG (colIconSize int, colNumIcons int, colGroupByCategory int, colUpdateTimeout int) INSERT INTO WEB_PROCESMONITOR_CONFIG (colIconSize,colNumIcons,colGroupByCategory,colUpdateTimeout) VALUES ('32','5','0','15') END", WEBDB)
                ' A single configuration row is seeded when the table is created; the quoted
                ' numerals are converted to int by the server.
                CMD.ExecuteNonQuery()

                'update WEB_PROCESMONITOR_CONFIG with colRealtimeLoggingUpdating
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colRealtimeLoggingUpdating' AND Object_ID = Object_ID(N'WEB_PROCESMONITOR_CONFIG')) BEGIN ALTER TABLE WEB_PROCESMONITOR_CONFIG ADD colRealtimeLoggingUpdating Int END", WEBDB)
                CMD.ExecuteNonQuery()
                ' On a table that already holds its seeded row, this sets the new column on that
                ' row to 0.
                CMD = New SqlClient.SqlCommand("UPDATE WEB_PROCESMONITOR_CONFIG SET colRealtimeLoggingUpdating='0' WHERE colRealtimeLoggingUpdating IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'create table WEB_MOBILE_USERS
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_MOBILE_USERS' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_MOBILE_USERS (colClientInfo varchar(max), colClientToken varchar(max)) END", WEBDB)
                CMD.ExecuteNonQuery()

                'create table WEB_MOBILE_SERVERS
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_MOBILE_SERVERS' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_MOBILE_SERVERS (colEnabled int, colName varchar(max), colServer varchar(max), colDatabase varchar(max), colUsername varchar(max), colPassword varchar(max)) END", WEBDB)
                CMD.ExecuteNonQuery()

                'create table WEB_SETTINGS
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.tables WHERE Name = N'WEB_SETTINGS' AND type_desc = N'USER_TABLE') BEGIN CREATE TABLE WEB_SETTINGS (colServersList varchar(max)); INSERT INTO WEB_SETTINGS (colServersList) VALUES (''); END", WEBDB)
                ' Seeds exactly one settings row with an empty server list; the semicolons
                ' separate the statements inside the block.
                CMD.ExecuteNonQuery()

                'update WEB_FLOWS table 20180102
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colServer' AND Object_ID = Object_ID(N'WEB_FLOWS')) BEGIN ALTER TABLE WEB_FLOWS ADD colServer varchar(20) END", WEBDB)
                ' The new colServer column holds at most 20 characters, so longer server names do
                ' not fit in WEB_FLOWS.
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_FLOWS SET colServer='' WHERE colServer IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_STEPS table 20180102
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colLastFinished' AND Object_ID = Object_ID(N'WEB_STEPS')) BEGIN ALTER TABLE WEB_STEPS ADD colLastFinished varchar(20) END", WEBDB)
                CMD.ExecuteNonQuery()
                CMD = New SqlClient.SqlCommand("UPDATE WEB_STEPS SET colLastFinished='' WHERE colLastFinished IS NULL", WEBDB)
                CMD.ExecuteNonQuery()

                'update WEB_STEPS table 20180102
                CMD = New SqlClient.SqlCommand("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'colLastFinishedPurge' AND Object_ID = Object_ID(N'WEB_STEPS')) BEGIN ALTER TABLE WEB_STEPS ADD colLastFinishedPurge datetime END", WEBDB)
                ' This is the datetime column that AutoCleanSystemTracking compares against its
                ' cutoff; colLastFinished above is a separate 20-character text column.
                CMD.ExecuteNonQuery()

                ' Backfills with the current time, formatted yyyy-MM-dd HH:mm:ss and cast to
                ' datetime, so rows that exist at upgrade start their purge age now. With
                ' AutoPurgeSystemTrackingDays at 3, they become eligible three days later rather
                ' than immediately. Because this runs at every start, a row left NULL later gets
                ' the time of the next start.
                CMD = New SqlClient.SqlCommand("UPDATE WEB_STEPS SET colLastFinishedPurge=CAST('" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' as datetime) WHERE colLastFinishedPurge IS NULL", WEBDB)
                CMD.ExecuteNonQuery()


            Catch ex As Exception
                ' Only the statements before the failing one have been applied; the remaining ones
                ' run again at the next start.
                System.IO.File.AppendAllText("c:\web_error.txt", DateAndTime.Now.ToString & "[CheckUpdateDatabase]: " & ex.Message & vbCrLf)
            End Try

        Finally
            ' Closes and disposes the connection on every path, including when it failed to open.
            If Not WEBDB Is Nothing Then
                WEBDB.Close()
                WEBDB.Dispose()
            End If
        End Try

    End Sub
End Class
End Namespace
