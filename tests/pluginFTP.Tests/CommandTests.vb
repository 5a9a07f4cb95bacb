Imports System.IO
Imports Xunit

''' <summary>
''' One run per command through the module function Execute calls once the licence check has passed,
''' against Pure-FTPd on this machine (.ci/services.d/pluginFTP.sh). Remote files are set up and checked on
''' the server's disk, in its user's home.
''' </summary>
Public Class CommandTests

    <Fact>
    Public Sub UploadCreatesTheDirectoryTreeAndRenamesAfterwards()
        Dim local As String = NewDir("upload")
        File.WriteAllText(Path.Combine(local, "report.csv"), "a;b")
        Dim remote As String = RemoteDir("up")
        Using plugin As pluginFTP.comClass = NewPlugin("FTPupload")
            ' Data(6) remote folder, Data(7) create it, Data(8) final name, Data(37) rename after upload
            pluginFTP.modFTPcommon.RetryFTPupload(FtpData(5, Path.Combine(local, "report.csv"), 6, "up/new/sub", 7, "1", 8, "final.csv", 37, "1"), FtpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("a;b", File.ReadAllText(Path.Combine(remote, "new", "sub", "final.csv")))
            Assert.False(File.Exists(Path.Combine(remote, "new", "sub", "report.csv")))
        End Using
    End Sub

    <Fact>
    Public Sub UploadOfManyFilesKeepsTheirFolders()
        Dim local As String = NewDir("uploadmany")
        Directory.CreateDirectory(Path.Combine(local, "x"))
        File.WriteAllText(Path.Combine(local, "a.txt"), "a")
        File.WriteAllText(Path.Combine(local, "x", "b.txt"), "b")
        File.WriteAllText(Path.Combine(local, "c.log"), "c")
        Dim remote As String = RemoteDir("upmany")
        Using plugin As pluginFTP.comClass = NewPlugin("FTPupload")
            ' Data(16) many files, Data(41) mask, Data(42) with subfolders
            pluginFTP.modFTPcommon.RetryFTPupload(FtpData(5, local, 6, remote, 16, "1", 41, "*.txt", 42, "1"), FtpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("a", File.ReadAllText(Path.Combine(remote, "a.txt")))
            Assert.Equal("b", File.ReadAllText(Path.Combine(remote, "x", "b.txt")))
            Assert.False(File.Exists(Path.Combine(remote, "c.log")))
        End Using
    End Sub

    <Fact>
    Public Sub DownloadListsByPatternKeepsFoldersAndCleansUp()
        Dim remote As String = RemoteDir("in")
        Directory.CreateDirectory(Path.Combine(remote, "sub"))
        File.WriteAllText(Path.Combine(remote, "a.csv"), "1")
        File.WriteAllText(Path.Combine(remote, "b.csv"), "2")
        File.WriteAllText(Path.Combine(remote, "c.txt"), "3")
        File.WriteAllText(Path.Combine(remote, "sub", "d.csv"), "4")
        Chown(remote)
        Dim local As String = NewDir("download")
        Using plugin As pluginFTP.comClass = NewPlugin("FTPdownload")
            ' Data(5) folder, Data(6) pattern (regular expression), Data(7) subfolders, Data(8) every file,
            ' Data(9) local folder, Data(10) overwrite, Data(17) delete after, Data(18) keep folders,
            ' Data(43) remove emptied folders
            pluginFTP.modFTPcommon.RetryFTPdownload(FtpData(5, "in", 6, "\.csv$", 7, "1", 8, "1", 9, local, 10, "OVERWRITE", 17, "1", 18, "1", 43, "1"), FtpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"a.csv", "b.csv"}, Directory.GetFiles(local).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        Assert.Equal("4", File.ReadAllText(Path.Combine(local, "sub", "d.csv")))
        Assert.Equal({"c.txt"}, Directory.GetFiles(remote).Select(Function(f) Path.GetFileName(f)).ToArray())
        Assert.False(Directory.Exists(Path.Combine(remote, "sub")))
    End Sub

    <Fact>
    Public Sub DownloadOfOneFileStopsAtTheFirstAndSkipsWhatExists()
        Dim remote As String = RemoteDir("one")
        File.WriteAllText(Path.Combine(remote, "a.csv"), "new")
        File.WriteAllText(Path.Combine(remote, "b.csv"), "new")
        Chown(remote)
        Dim local As String = NewDir("downloadone")
        File.WriteAllText(Path.Combine(local, "a.csv"), "old")
        Using plugin As pluginFTP.comClass = NewPlugin("FTPdownload")
            ' not every file and no overwrite: the existing a.csv counts as the one file
            pluginFTP.modFTPcommon.RetryFTPdownload(FtpData(5, "one", 6, "csv", 8, "0", 9, local, 10, "SKIP"), FtpData())
            Assert.Equal("old", File.ReadAllText(Path.Combine(local, "a.csv")))
            Assert.False(File.Exists(Path.Combine(local, "b.csv")))
            File.Delete(Path.Combine(local, "a.csv"))
            pluginFTP.modFTPcommon.RetryFTPdownload(FtpData(5, "one", 6, "csv", 8, "0", 9, local, 10, "SKIP"), FtpData())
            Assert.Equal({"a.csv"}, Directory.GetFiles(local).Select(Function(f) Path.GetFileName(f)).ToArray())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub RenameMovesTheRemoteFile()
        Dim remote As String = RemoteDir("ren")
        File.WriteAllText(Path.Combine(remote, "old.txt"), "x")
        Chown(remote)
        Using plugin As pluginFTP.comClass = NewPlugin("FTPrename")
            pluginFTP.modFTPcommon.RetryFTPrename(FtpData(5, "ren/old.txt", 6, "ren/new.txt"), FtpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"new.txt"}, Directory.GetFiles(remote).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    <Fact>
    Public Sub RenameOfAMissingFileIsAnError()
        RemoteDir("renmissing")
        Using plugin As pluginFTP.comClass = NewPlugin("FTPrename")
            pluginFTP.modFTPcommon.RetryFTPrename(FtpData(5, "renmissing/none.txt", 6, "renmissing/new.txt"), FtpData())
            Assert.True(plugin.RunError)
            Assert.Contains("550", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub AWrongPasswordStopsTheRunAfterItsRetries()
        Dim local As String = NewDir("wrongpw")
        File.WriteAllText(Path.Combine(local, "a.txt"), "a")
        Using plugin As pluginFTP.comClass = NewPlugin("FTPupload")
            pluginFTP.modFTPcommon.RetryFTPupload(FtpData(3, "not-the-password", 5, Path.Combine(local, "a.txt"), 13, "1"), FtpData())
            Assert.True(plugin.RunError)
            Assert.Contains("ERROR in FTPconnect", ErrorMessage(plugin))
        End Using
        Assert.False(File.Exists(Path.Combine(FtpHome, "a.txt")))
    End Sub

    <Fact>
    Public Sub AMissingRemoteFolderIsAnErrorAfterItsRetries()
        Dim local As String = NewDir("nofolder")
        File.WriteAllText(Path.Combine(local, "a.txt"), "a")
        RemoteDir("nofolder")
        Using plugin As pluginFTP.comClass = NewPlugin("FTPupload")
            ' Data(7) off: the folder is not made; a warning alone would let the job pass with nothing sent
            pluginFTP.modFTPcommon.RetryFTPupload(FtpData(5, Path.Combine(local, "a.txt"), 6, "nofolder/missing", 13, "1"), FtpData())
            Assert.True(plugin.RunError)
        End Using
        Using plugin As pluginFTP.comClass = NewPlugin("FTPdownload")
            pluginFTP.modFTPcommon.RetryFTPdownload(FtpData(5, "nofolder/missing", 6, ".", 9, local, 13, "1"), FtpData())
            Assert.True(plugin.RunError)
        End Using
    End Sub

    <Fact>
    Public Sub CommandsRunInOrderAndRepliesGoToVariables()
        Dim remote As String = RemoteDir("cmd")
        Dim sep6 As String = pluginFTP.modEncryption.MASTER_SEP_6, sep7 As String = pluginFTP.modEncryption.MASTER_SEP_7
        Using plugin As pluginFTP.comClass = NewPlugin("FTPcommand")
            Dim commands As String = "MKD" & sep7 & "cmd/made" & sep7 & sep6 & "CWD" & sep7 & "cmd/made" & sep7 & sep6 & "PWD" & sep7 & sep7 & sep6
            Dim commandsOrg As String = "MKD" & sep7 & "cmd/made" & sep7 & sep6 & "CWD" & sep7 & "cmd/made" & sep7 & sep6 & "PWD" & sep7 & sep7 & "<Where>" & sep6
            pluginFTP.modFTPcommon.RetryFTPcommand(FtpData(5, commands), FtpData(5, commandsOrg))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.True(Directory.Exists(Path.Combine(remote, "made")))
            Dim row As DataRow = plugin.UpdatedVariables.Rows.Cast(Of DataRow).Single()
            Assert.Equal("<Where>", row("varName"))
            Assert.Contains(Path.Combine(remote, "made"), row("varValue").ToString())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesMatchingFilesAlsoInSubfolders()
        Dim remote As String = RemoteDir("del")
        Directory.CreateDirectory(Path.Combine(remote, "sub"))
        File.WriteAllText(Path.Combine(remote, "a.tmp"), "1")
        File.WriteAllText(Path.Combine(remote, "keep.txt"), "2")
        File.WriteAllText(Path.Combine(remote, "sub", "b.tmp"), "3")
        Chown(remote)
        Using plugin As pluginFTP.comClass = NewPlugin("FTPdelete")
            ' FTPdelete's own layout: Data(1) host, (2) port, (3) user, (4) password, (5) folder, (6) subfolders, (7) pattern, (9) passive
            pluginFTP.modFTPdelete.RunFTPdelete({"", FtpHost, FtpPort, FtpUser, FtpPassword, "del", "1", "\.tmp$", "", "1", "0", "None", "", "", "", ""})
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"keep.txt"}, Directory.GetFiles(remote, "*", SearchOption.AllDirectories).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    <Fact>
    Public Sub DeleteInAMissingFolderLeavesTheHomeAlone()
        Dim home As String = Path.Combine(FtpHome, "delmissing.tmp")
        File.WriteAllText(home, "1")
        Chown(home)
        Using plugin As pluginFTP.comClass = NewPlugin("FTPdelete")
            pluginFTP.modFTPdelete.RunFTPdelete({"", FtpHost, FtpPort, FtpUser, FtpPassword, "delmissing", "0", "^delmissing\.tmp$", "", "1", "0", "None", "", "", "", ""})
            Assert.True(plugin.RunError)
        End Using
        Assert.True(File.Exists(home))
    End Sub

End Class
