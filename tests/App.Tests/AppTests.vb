Imports System.IO
Imports System.Reflection
Imports System.Security.Principal
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.SessionState
Imports Xunit

Public Class AppTests

    ' Job: a page asked for without a licence sends the visitor to the error page, which shows why.
    <Fact>
    Public Sub PageWithoutLicenceLandsOnTheRenderedErrorPage()
        Using site As New AppSite()
            Dim finalUrl As String = ""
            Dim html As String = site.GetPage("services.aspx", finalUrl)
            Assert.EndsWith("/Error.aspx", finalUrl)
            Assert.Contains("id=""panelMessage""", html)
            Assert.Contains("The service does not appear to be licensed. Please contact technical support.", html)
        End Using
    End Sub

    ' Job: Application_Start creates the roles and the admin user through the membership and role providers
    ' on WEBDB; with no SQL Server there it logs the connection error, not a missing provider.
    <Fact>
    Public Sub ApplicationStartGoesOnToTheDatabase()
        Using site As New AppSite()
            site.GetPage("services.aspx", "")
            Assert.Contains("[Application_Start]: ", site.ErrorLog)
            Assert.DoesNotContain("not enabled", site.ErrorLog)
        End Using
    End Sub

    ' Job: behind its licence check the daemons page shows its service grids with the columns of its markup
    ' (the command column too, for a user who may control services).
    <Fact>
    Public Sub ServicesBehindTheLicenceCheckShowsItsGrids()
        Using site As New AppSite(behindLicence:=True)
            Dim finalUrl As String = ""
            Dim html As String = site.GetPage("behind.aspx?to=services.aspx", finalUrl)
            Assert.EndsWith("/services.aspx", finalUrl)
            Dim grid As Match = Regex.Match(html, "<table id=""ctl00_ContentPlaceHolder1_gridServices"">(.*?)</table>", RegexOptions.Singleline)
            Assert.True(grid.Success)
            Assert.Equal(4, Regex.Matches(grid.Groups(1).Value, "<th").Count)
        End Using
    End Sub

    ' Job: the setup page takes the database servers and names; Save with a server that is not there reports
    ' the connection error.
    <Fact>
    Public Sub InstallReportsTheDatabaseConnectionError()
        Using site As New AppSite()
            Dim html As String = site.Submit("install.aspx", New Dictionary(Of String, String) From {
                {"txtDatabaseServer", "127.0.0.9"}, {"txtDatabaseName", "TRACKING"}, {"txtMembershipDatabase", "WEB"},
                {"txLogDatabaseServer", "127.0.0.9"}, {"txtLogDatabaseName", "LOGGING"}, {"chkUseLogonIdentity", "on"},
                {"chkLogUseLogonIdentity", "on"}, {"chkTrustedASP", "on"}, {"optType", ""}, {"cmdSave", ""}})
            Assert.Matches("<span id=""lblMessage""[^>]*>Error - \S", html)
        End Using
    End Sub

    ' Job: Save of the setup page with forms or directory sign-in writes the site config from a template that holds
    ' the antiforgery marker without leaving a placeholder in it.
    <Fact>
    Public Sub InstallWritesNoPlaceholderIntoTheSiteConfig()
        Dim template As String = File.ReadAllText(Path.Combine(AppSite.SourceDir, "..", "..", "001_part", "src", "web.template.config"))
        template = template.Replace("<!--##key##-->", "<!--##antiforgery##-->" & vbLf & "    <!--##key##-->")
        Dim config As String = PageDomain.Create().InstallSavedConfig(template, "FORMS")
        Assert.Contains("<add name=""DB_Membership""", config)
        Assert.DoesNotContain("$appendTxt", config)
        Assert.DoesNotContain("$appendTxt", PageDomain.Create().InstallSavedConfig(template, "AD"))
    End Sub

    ' Job: after a ticket is submitted, a field that fills itself from a query is emptied and filled again from
    ' its query (no database answers here, so it stays empty).
    <Fact>
    Public Sub TicketsRefillsAQueryFieldAfterSubmit()
        Assert.Equal("", PageDomain.Create().TicketsFieldAfterSubmit("Name FROM Users{a!b}Name"))
    End Sub

    ' Job: the file manager lists a folder's files and sub folders (with their files) as tree nodes;
    ' a sub folder named after the user is that user's own.
    <Fact>
    Public Sub FileManagerBrowsesAFolder()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fm_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "alice"))
        File.WriteAllText(Path.Combine(folder, "a.txt"), "a")
        File.WriteAllText(Path.Combine(folder, "alice", "b.csv"), "b")
        Dim nodes As String() = PageDomain.Create().FileManagerTree(folder, "alice")
        Assert.Equal({"File:a.txt", "SubDir:alice", "  File:b.csv"}, nodes)
    End Sub

    ' Job: the file manager offers uploads only into the user's own folder, not into another whose name
    ' merely holds the user's name.
    <Fact>
    Public Sub FileManagerOffersUploadsIntoTheUsersOwnFolderOnly()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fm_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "al"))
        Directory.CreateDirectory(Path.Combine(folder, "alice"))
        Assert.Equal({"al"}, PageDomain.Create().FileManagerUploadFolders(folder, "al"))
    End Sub

    ' Job: a download of a file that is gone by the time it is clicked tells the user why.
    <Fact>
    Public Sub FileManagerReportsADownloadThatFails()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fm_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "a.txt"), "a")
        Assert.Contains("Failed to download file - Could not find file", PageDomain.Create().FileManagerDownloadOfADeletedFile(folder))
    End Sub

    ' Job: with no security group selected (first load, an account just removed) the admin page disables the
    ' account editing controls.
    <Fact>
    Public Sub AdminDisablesAccountEditingWithNoSecurityGroupSelected()
        Assert.False(PageDomain.Create().AdminAccountSaveEnabledAfterDisable())
    End Sub

    ' Job: the log viewer shows the end of a daemon log, only the lines of the chosen level, with the
    ' searched text marked; the first line cut by the 40 KB window is dropped.
    <Fact>
    Public Sub LoggingShowsTheFilteredEndOfALog()
        Dim log As String = Path.GetTempFileName()
        Using w As New StreamWriter(log)
            w.WriteLine(">>> ERROR old line beyond the window")
            For i As Integer = 1 To 2000
                w.WriteLine("INFO line " & i & " of the daemon log")
            Next
            w.WriteLine(">>> ERROR in Disk check: disk <full>")
        End Using
        Dim readLog = GetType(Logging).GetMethod("ReadLog", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        Dim html As String = CStr(readLog.Invoke(Nothing, New Object() {log, False, "ERROR", "disk"}))
        Assert.Equal("&gt;&gt;&gt; ERROR in <mark>Disk</mark> check: <mark>disk</mark> &lt;full&gt;<br/>", html)
        Assert.Contains("old line", CStr(readLog.Invoke(Nothing, New Object() {log, True, "ERROR", ""})))
    End Sub

    ' Job: the details page lets a signed-in user of role 1 or 2 (administrator) in; any other role is sent to
    ' the login page as a guest.
    <Fact>
    Public Sub DetailsLetsARole2AdministratorIn()
        Dim domain As DetailsDomain = DetailsDomain.Create()
        Assert.Equal("", domain.LoginMessage(2))
        Assert.StartsWith("You are guest.", domain.LoginMessage(0))
    End Sub

End Class

''' <summary>Runs the details page's Page_Load inside an ASP.NET application domain of a copy of the site.</summary>
Public Class DetailsDomain
    Inherits MarshalByRefObject

    Public Shared Function Create() As DetailsDomain
        Dim site As String = Path.Combine(Path.GetTempPath(), "appsite_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(site, "bin"))
        File.Copy(Path.Combine(AppSite.SourceDir, "site", "web.config"), Path.Combine(site, "web.config"))
        For Each dll As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll")
            File.Copy(dll, Path.Combine(site, "bin", Path.GetFileName(dll)), True)
        Next
        Return CType(ApplicationHost.CreateApplicationHost(GetType(DetailsDomain), "/", site), DetailsDomain)
    End Function

    ''' <summary>Opens the page signed in (licence already checked) with the given role; returns the message
    ''' it leaves for the login page, "" when it lets the user in.</summary>
    Public Function LoginMessage(ByVal role As Integer) As String
        Dim context As New HttpContext(New SimpleWorkerRequest("details.aspx", "", New StringWriter()))
        SessionStateUtility.AddHttpSessionStateToContext(context, New HttpSessionStateContainer("test", New SessionStateItemCollection(), New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        context.Session("calculate") = True
        context.Session("Role") = role
        context.User = New GenericPrincipal(New GenericIdentity("admin"), New String() {})
        HttpContext.Current = context
        Dim page As New Details()
        For Each name As String In {"tmrRefresh", "gridJobs", "chkHide", "cmbGroupsDetails"}
            Dim control As PropertyInfo = GetType(Details).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic)
            control.SetValue(page, Activator.CreateInstance(control.PropertyType))
        Next
        page.ProcessRequest(context)
        Return CStr(context.Session("MsgLogin")) & ""
    End Function

End Class
