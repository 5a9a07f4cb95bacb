Imports System.IO
Imports Xunit

''' <summary>
''' FTPSupload, FTPSdownload and FTPSrename through the module functions Execute calls once the licence
''' check has passed, over explicit TLS to Pure-FTPd on this machine, whose certificate the machine trusts
''' (.ci/services.d/pluginFTP.sh).
''' </summary>
Public Class FtpsTests

    <Fact>
    Public Sub UploadGoesThroughATemporaryName()
        Dim local As String = NewDir("ftpsup")
        File.WriteAllText(Path.Combine(local, "data.xml"), "<x/>")
        Dim remote As String = RemoteDir("ftpsup")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("FTPSupload")
            ' Data(6) remote folder, Data(37) temporary name: the file only shows under its name when complete
            pluginSecureFTP.modFTPcommon.RetryFTPupload(FtpsData(5, Path.Combine(local, "data.xml"), 6, "ftpsup", 37, "data.part"), FtpsData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"data.xml"}, Directory.GetFiles(remote).Select(Function(f) Path.GetFileName(f)).ToArray())
        Assert.Equal("<x/>", File.ReadAllText(Path.Combine(remote, "data.xml")))
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("Default")>
    Public Sub TheDefaultProtocolConnectsOverTls12(protocol As String)
        Dim local As String = NewDir("ftpsdefault")
        File.WriteAllText(Path.Combine(local, "a.txt"), "a")
        Dim remote As String = RemoteDir("ftpsdefault")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("FTPSupload")
            ' Data(40), the security protocol, left empty or at the form's "Default"; the server speaks TLS 1.2 and up
            pluginSecureFTP.modFTPcommon.RetryFTPupload(FtpsData(5, Path.Combine(local, "a.txt"), 6, "ftpsdefault", 40, protocol), FtpsData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal("a", File.ReadAllText(Path.Combine(remote, "a.txt")))
    End Sub

    <Fact>
    Public Sub DownloadByPatternThroughSubfolders()
        Dim remote As String = RemoteDir("ftpsin")
        Directory.CreateDirectory(Path.Combine(remote, "sub"))
        File.WriteAllText(Path.Combine(remote, "a.pdf"), "1")
        File.WriteAllText(Path.Combine(remote, "b.doc"), "2")
        File.WriteAllText(Path.Combine(remote, "sub", "c.pdf"), "3")
        Chown(remote)
        Dim local As String = NewDir("ftpsin")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("FTPSdownload")
            ' Data(5) folder, Data(6) pattern, Data(7) subfolders, Data(8) every file, Data(9) local folder, Data(10) overwrite
            pluginSecureFTP.modFTPcommon.RetryFTPdownload(FtpsData(5, "ftpsin", 6, "pdf$", 7, "1", 8, "1", 9, local, 10, "OVERWRITE"), FtpsData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"a.pdf", "c.pdf"}, Directory.GetFiles(local).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        Assert.True(File.Exists(Path.Combine(remote, "sub", "c.pdf")))
    End Sub

    <Fact>
    Public Sub RenameMovesTheRemoteFile()
        Dim remote As String = RemoteDir("ftpsren")
        File.WriteAllText(Path.Combine(remote, "old.txt"), "x")
        Chown(remote)
        Using plugin As pluginSecureFTP.comClass = NewPlugin("FTPSrename")
            pluginSecureFTP.modFTPcommon.RetryFTPrename(FtpsData(5, "ftpsren/old.txt", 6, "ftpsren/new.txt"), FtpsData())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"new.txt"}, Directory.GetFiles(remote).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    <Fact>
    Public Sub RenameOfAMissingFileIsAnError()
        RemoteDir("ftpsmissing")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("FTPSrename")
            pluginSecureFTP.modFTPcommon.RetryFTPrename(FtpsData(5, "ftpsmissing/none.txt", 6, "ftpsmissing/new.txt"), FtpsData())
            Assert.True(plugin.RunError)
            Assert.Contains("550", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub AFolderThatCannotBeMadeIsAnErrorAfterItsRetries()
        Dim local As String = NewDir("ftpsnofolder")
        File.WriteAllText(Path.Combine(local, "a.txt"), "a")
        Dim remote As String = Path.Combine(FtpHome, "ftpsnofolder")
        If Directory.Exists(remote) Then Directory.Delete(remote, True)
        ' not handed to the FTP user, who may not make folders in it
        Directory.CreateDirectory(remote)
        Using plugin As pluginSecureFTP.comClass = NewPlugin("FTPSupload")
            ' Data(7) makes the remote folder; a warning alone would let the job pass with nothing sent
            pluginSecureFTP.modFTPcommon.RetryFTPupload(FtpsData(5, Path.Combine(local, "a.txt"), 6, "ftpsnofolder/sub", 7, "1", 13, "1"), FtpsData())
            Assert.True(plugin.RunError)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsAnError()
        Dim local As String = NewDir("ftpswrong")
        File.WriteAllText(Path.Combine(local, "a.txt"), "a")
        Using plugin As pluginSecureFTP.comClass = NewPlugin("FTPSupload")
            pluginSecureFTP.modFTPcommon.RetryFTPupload(FtpsData(3, "wrong", 5, Path.Combine(local, "a.txt"), 6, ""), FtpsData())
            Assert.True(plugin.RunError)
            Assert.Contains("FTPconnect", ErrorMessage(plugin))
        End Using
    End Sub

End Class
