Imports System.IO
Imports Xunit

''' <summary>
''' SFTPupload, SFTPdownload and SFTPrename through the module functions Execute calls once the licence
''' check has passed, against OpenSSH's sshd on this machine (.ci/services.d/pluginFTP.sh), logging in with
''' the password or with a key the test makes.
''' </summary>
Public Class SftpTests

    <Fact>
    Public Sub UploadCreatesTheFolderAndRenamesAfterwards()
        Dim local As String = NewDir("sftpup")
        File.WriteAllText(Path.Combine(local, "order.txt"), "42")
        Dim remote As String = RemoteDir("sftpup")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("SFTPupload")
            ' Data(7) file, Data(8) remote folder, Data(9) create it, Data(10) final name, Data(12) overwrite, Data(21) rename after upload
            pluginSecureFTP.modsFTPcommon.RetrySFTPupload(SftpData(7, Path.Combine(local, "order.txt"), 8, "sftpup/a/b", 9, "1", 10, "order.done", 12, "OVERWRITE", 21, "1"), SftpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' Data(14) "1" uploads the folder's files by the mask in Data(15); Data(11), the speed limit, left empty
            pluginSecureFTP.modsFTPcommon.RetrySFTPupload(SftpData(7, local, 8, "sftpup", 12, "OVERWRITE", 13, "0", 14, "1", 15, "*.txt"), SftpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"order.done"}, Directory.GetFiles(Path.Combine(remote, "a", "b")).Select(Function(f) Path.GetFileName(f)).ToArray())
        Assert.Equal("42", File.ReadAllText(Path.Combine(remote, "a", "b", "order.done")))
        Assert.Equal("42", File.ReadAllText(Path.Combine(remote, "order.txt")))
    End Sub

    <Fact>
    Public Sub DownloadByPatternWithAKeyAndDeleteAfter()
        Dim remote As String = RemoteDir("sftpin")
        Directory.CreateDirectory(Path.Combine(remote, "sub"))
        File.WriteAllText(Path.Combine(remote, "a.csv"), "1")
        File.WriteAllText(Path.Combine(remote, "b.txt"), "2")
        File.WriteAllText(Path.Combine(remote, "sub", "c.csv"), "3")
        Chown(remote)
        Dim key As String = MakeKey("key-pass")
        Dim local As String = NewDir("sftpin")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("SFTPdownload")
            ' a wrong password, so only the key can log in: Data(4) PUBLICKEY, (5) key file, (6) passphrase;
            ' Data(7) folder, (8) pattern, (9) local folder, (10) subfolders, (11) every file, (12) overwrite, (13) delete after
            pluginSecureFTP.modsFTPcommon.RetrySFTPdownload(SftpData(3, "wrong", 4, "PUBLICKEY", 5, key, 6, "key-pass", 7, "sftpin", 8, "\.csv$", 9, local, 10, "1", 11, "1", 12, "OVERWRITE", 13, "1"), SftpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"a.csv", "c.csv"}, Directory.GetFiles(local).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        Assert.Equal({"b.txt"}, Directory.GetFiles(remote, "*", SearchOption.AllDirectories).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    <Fact>
    Public Sub RenameMovesTheRemoteFile()
        Dim remote As String = RemoteDir("sftpren")
        File.WriteAllText(Path.Combine(remote, "old.txt"), "x")
        Chown(remote)
        Using plugin As pluginSecureFTP.comClass = NewPlugin("SFTPrename")
            pluginSecureFTP.modsFTPcommon.RetrySFTPrename(SftpData(7, "sftpren/old.txt", 8, "sftpren/new.txt"), SftpData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"new.txt"}, Directory.GetFiles(remote).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    <Fact>
    Public Sub RenameOfAMissingFileIsAnError()
        RemoteDir("sftpmissing")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("SFTPrename")
            pluginSecureFTP.modsFTPcommon.RetrySFTPrename(SftpData(7, "sftpmissing/none.txt", 8, "sftpmissing/new.txt"), SftpData())
            Assert.True(plugin.RunError)
            Assert.Contains("No such file", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub AFolderThatCannotBeMadeIsAnErrorAfterItsRetries()
        Dim local As String = NewDir("sftpnofolder")
        File.WriteAllText(Path.Combine(local, "a.txt"), "a")
        Dim remote As String = Path.Combine(FtpHome, "sftpnofolder")
        If Directory.Exists(remote) Then Directory.Delete(remote, True)
        ' not handed to the FTP user, who may not make folders in it
        Directory.CreateDirectory(remote)
        Using plugin As pluginSecureFTP.comClass = NewPlugin("SFTPupload")
            ' Data(9) makes the remote folder, Data(17) one retry; a warning alone would let the job pass with nothing sent
            pluginSecureFTP.modsFTPcommon.RetrySFTPupload(SftpData(7, Path.Combine(local, "a.txt"), 8, "sftpnofolder/sub", 9, "1", 12, "OVERWRITE", 17, "1"), SftpData())
            Assert.True(plugin.RunError)
        End Using
    End Sub

    <Fact>
    Public Sub AFileOver2GBUploads()
        Dim big As String = Path.Combine(NewDir("sftpbig"), "big.bin")
        ' a sparse file: 2.15 GB long, next to nothing on disk
        Using fs As New FileStream(big, FileMode.Create) : fs.SetLength(2150000000L) : End Using
        Dim remote As String = RemoteDir("sftpbig")
        Try
            Using plugin As pluginSecureFTP.comClass = NewPlugin("SFTPupload")
                pluginSecureFTP.modsFTPcommon.RetrySFTPupload(SftpData(7, big, 8, "sftpbig", 12, "OVERWRITE"), SftpData())
                Assert.False(plugin.RunError, ErrorMessage(plugin))
            End Using
            Assert.Equal(2150000000L, New FileInfo(Path.Combine(remote, "big.bin")).Length)
        Finally
            Directory.Delete(remote, True)
            File.Delete(big)
        End Try
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsAnError()
        Dim local As String = NewDir("sftpwrong")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("SFTPdownload")
            pluginSecureFTP.modsFTPcommon.RetrySFTPdownload(SftpData(3, "wrong", 7, "", 8, ".*", 9, local, 12, "OVERWRITE"), SftpData())
            Assert.True(plugin.RunError)
            Assert.Contains("Connection failed", ErrorMessage(plugin))
        End Using
    End Sub

End Class
