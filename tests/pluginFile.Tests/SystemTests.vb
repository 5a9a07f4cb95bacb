Imports System.IO
Imports Xunit

''' <summary>
''' The commands that work on Windows' own facilities: open files on shares (openfiles.exe, stood in by
''' the listing of this machine's open files) and NTFS access rules (which Mono refuses), plus the error
''' paths the file commands check.
''' </summary>
Public Class SystemTests

    <Fact>
    Public Sub CloseOpenFileClosesTheOpenFilesThatMatchTheFilter()
        Dim dir As String = NewDir("closeopen")
        Dim f As String = Path.Combine(dir, "held-" & Guid.NewGuid().ToString("N") & ".docx")
        Dim other As String = Path.Combine(dir, "other-" & Guid.NewGuid().ToString("N") & ".docx")
        Using held As New FileStream(f, FileMode.Create), held2 As New FileStream(other, FileMode.Create), plugin As pluginFile.comClass = NewPlugin("CloseOpenFile")
            pluginFile.modCloseOpenFile.RunCloseOpenFile(Data(Text.RegularExpressions.Regex.Escape(f)), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim log As String = WorkflowLog()
            Assert.Contains(" • closing file [" & Process.GetCurrentProcess().Id & " ", log)
            Assert.Contains(f & "]", log)
            Assert.DoesNotContain(other, log)
        End Using
    End Sub

    <Fact>
    Public Sub CloseOpenFileWithoutOpenfilesExeAborts()
        Dim windir As String = Environment.GetEnvironmentVariable("WINDIR")
        Environment.SetEnvironmentVariable("WINDIR", NewDir("nowindir"))
        Try
            Using plugin As pluginFile.comClass = NewPlugin("CloseOpenFile")
                pluginFile.modCloseOpenFile.RunCloseOpenFile(Data(".*"), Nothing)
                Assert.True(plugin.RunError)
                Assert.Contains("OpenFiles.exe not found", ErrorMessage(plugin))
            End Using
        Finally
            Environment.SetEnvironmentVariable("WINDIR", windir)
        End Try
    End Sub

    ''' <summary>
    ''' Without a user name the rule is set as the current user, with no impersonation. Setting it needs
    ''' System.DirectoryServices.AccountManagement and file ACLs, which Mono has not: the job reports that.
    ''' </summary>
    <Fact>
    Public Sub AddAccessRuleAsTheCurrentUser()
        Dim dir As String = NewDir("addrule")
        Dim f As String = Path.Combine(dir, "a.txt")
        File.WriteAllText(f, "a")
        Using plugin As pluginFile.comClass = NewPlugin("AddAccessRule")
            pluginFile.modAddAccessRule.RunAddAccessRule(Data(f, "Users", "Read", "None", "None", "Allow", "", "", "", ""), Nothing)
            Assert.DoesNotContain("using credentials", WorkflowLog().Substring(WorkflowLog().LastIndexOf("-- Adding AccessRule")))
            Assert.True(plugin.RunError)
            Assert.Contains("AccountManagement", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub AddAccessRuleWithCredentialsNeedsAKnownLogonType()
        Dim dir As String = NewDir("addrulelogon")
        Using plugin As pluginFile.comClass = NewPlugin("AddAccessRule")
            pluginFile.modAddAccessRule.RunAddAccessRule(Data(dir, "Users", "Read", "ContainerInherit Or ObjectInherit", "None", "Allow", "", "admin", "secret", "Remote"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("Remote", ErrorMessage(plugin))
            Dim log As String = WorkflowLog()
            Assert.Contains("using credentials: admin@.", log)
            Assert.DoesNotContain("applying rule", log.Substring(log.LastIndexOf("-- Adding AccessRule")))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAccessRuleAsTheCurrentUser()
        Dim dir As String = NewDir("removerule")
        Using plugin As pluginFile.comClass = NewPlugin("RemoveAccessRule")
            pluginFile.modRemoveAccessRule.RunRemoveAccessRule(Data(dir, "Users", "Read", "None", "None", "Allow", "", "", "", "", "0"), Nothing)
            Assert.DoesNotContain("using credentials", WorkflowLog().Substring(WorkflowLog().LastIndexOf("-- Removing AccessRule")))
            Assert.True(plugin.RunError)
            Assert.Contains("AccountManagement", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub MissingSourcesAreReported()
        Dim dir As String = NewDir("missing")
        Dim missing As String = Path.Combine(dir, "missing.txt")
        Using plugin As pluginFile.comClass = NewPlugin("MoveFile")
            pluginFile.modMoveFile.RunMoveFile(Data(missing, Path.Combine(dir, "b.txt"), "1", "0", "0", "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "b.txt")))
        End Using
        Using plugin As pluginFile.comClass = NewPlugin("LimitFileSize")
            pluginFile.modLimitFileSize.RunLimitFileSize(Data(missing, "10", "LINES", "START"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("not found", ErrorMessage(plugin))
        End Using
        Using plugin As pluginFile.comClass = NewPlugin("FilterLog")
            pluginFile.modFilterLog.RunFilterLog(Data(missing, "x", Path.Combine(dir, "out.log"), "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "out.log")))
        End Using
    End Sub

End Class
