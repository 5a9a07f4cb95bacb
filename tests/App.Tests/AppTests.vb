Imports System.IO
Imports System.Text.RegularExpressions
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

End Class
