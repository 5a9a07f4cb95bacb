Imports System.IO
Imports System.Threading
Imports Xunit

''' <summary>
''' The FTP trigger through modFTP.TriggerFTP against Pure-FTPd and sshd: it lists the root path (and its
''' subfolders) for files fitting the pattern and fires when there are any; as a hotfolder it hands the files
''' that stayed the same between two listings to the workflow as the "_FTP_TRIGGER_" record set.
''' </summary>
Public Class FTPTests

    <Fact>
    Public Sub FtpFiresOnFilesFittingThePatternInTheRootAndItsSubfolders()
        Dim root As String = NewRoot("ftplist")
        PutFile(root, "a.txt", "a")
        PutFile(root, "b.log", "b")
        PutFile(Path.Combine(root, "sub"), "c.txt", "c")
        Using trigger As triggerFTP.comClass = NewTrigger()
            Assert.True(triggerFTP.modFTP.TriggerFTP(Data("FTP", "FTP", root, "\.txt$", True)), ErrorMessage(trigger))
            Assert.Equal(2, triggerFTP.modFTP.triggerFileCount)
            Assert.True(triggerFTP.modFTP.TriggerFTP(Data("FTP", "FTP", root, "\.txt$", False)))
            Assert.Equal(1, triggerFTP.modFTP.triggerFileCount)
            Assert.False(triggerFTP.modFTP.TriggerFTP(Data("FTP", "FTP", root, "\.csv$", True)))
            ' Only the hotfolder hands files on.
            Assert.False(CBool(trigger.SettingsRuntime.Rows(0)("PostRecordData")))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub ExplicitTlsWithTheDefaultProtocolConnectsOverTls12()
        Dim root As String = NewRoot("ftpstls")
        PutFile(root, "a.txt", "a")
        Using trigger As triggerFTP.comClass = NewTrigger()
            ' Data(12) explicit TLS with the data channel encrypted (Data(32)); Data(31), the protocol, left empty
            ' as in setups made before it existed, so "Default". The server speaks TLS 1.2 and up.
            Dim tls As String() = Data("FTP", "FTP", root, "\.txt$", False)
            tls(12) = "Explicit" : tls(32) = "1"
            Assert.True(triggerFTP.modFTP.TriggerFTP(tls), ErrorMessage(trigger))
            Assert.Equal(1, triggerFTP.modFTP.triggerFileCount)
        End Using
    End Sub

    <Fact>
    Public Sub FtpHotfolderHandsOnTheStableFilesAndLeavesOutAGrowingOne()
        Dim root As String = NewRoot("ftphot")
        PutFile(root, "stable.txt", "done")
        Using trigger As triggerFTP.comClass = NewTrigger(), stopGrowing As New CancellationTokenSource
            Dim grower As Thread = Grow(Path.Combine(root, "growing.txt"), stopGrowing.Token)
            Try
                Assert.True(triggerFTP.modFTP.TriggerFTP(Data("FTP Hotfolder", "FTP", root, "\.txt$", False, 2)), ErrorMessage(trigger))
            Finally
                stopGrowing.Cancel()
                grower.Join()
            End Try
            Dim row As DataRow = Assert.Single(Rows(trigger))
            Assert.Equal("stable.txt", row("fldFilename"))
            Assert.Equal(root & "/stable.txt", row("fldFullPath"))
            Assert.Equal(".", row("fldSubdir"))
            Assert.Equal(4L, row("fldFilesize"))
            Assert.Equal("_FTP_TRIGGER_", trigger.SettingsRuntime.Rows(0)("RecordDataName"))
            Assert.True(CBool(trigger.SettingsRuntime.Rows(0)("PostRecordData")))

            ' Without the stability check every file goes on.
            Assert.True(triggerFTP.modFTP.TriggerFTP(Data("FTP Hotfolder", "FTP", root, "\.txt$", False)))
            Assert.Equal({"growing.txt", "stable.txt"}, Rows(trigger).Select(Function(r) r("fldFilename").ToString()).OrderBy(Function(n) n))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub SftpHotfolderListsSubfoldersAndLeavesOutAGrowingFile()
        Dim root As String = NewRoot("sftphot")
        PutFile(Path.Combine(root, "in"), "order.xml", "<order/>")
        PutFile(root, "readme.txt", "not an order")
        Using trigger As triggerFTP.comClass = NewTrigger(), stopGrowing As New CancellationTokenSource
            Dim grower As Thread = Grow(Path.Combine(root, "big.xml"), stopGrowing.Token)
            Try
                Assert.True(triggerFTP.modFTP.TriggerFTP(Data("FTP Hotfolder", "SFTP", root, "\.xml$", True, 2)), ErrorMessage(trigger))
            Finally
                stopGrowing.Cancel()
                grower.Join()
            End Try
            Dim row As DataRow = Assert.Single(Rows(trigger))
            Assert.Equal("order.xml", row("fldFilename"))
            Assert.Equal(root & "/in/order.xml", row("fldFullPath"))
            Assert.Equal("in", row("fldSubdir"))
            Assert.Equal(8L, row("fldFilesize"))
            Assert.Equal(root, row("fldRootDirectory"))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub LoginFailuresAreLoggedAndDoNotFire()
        Dim root As String = NewRoot("badlogin")
        PutFile(root, "a.txt", "a")
        Using trigger As triggerFTP.comClass = NewTrigger()
            For Each protocol As String In {"FTP", "SFTP"}
                Dim wrong As String() = Data("FTP", protocol, root, ".", False)
                wrong(3) = "wrong"
                Assert.False(triggerFTP.modFTP.TriggerFTP(wrong))
            Next
            Dim errors As String = ErrorMessage(trigger)
            Assert.Contains("[FTPconnect.Authenticate] ERROR", errors)
            Assert.Contains(">>> ERROR: Connection failed", errors)
        End Using
    End Sub

End Class
