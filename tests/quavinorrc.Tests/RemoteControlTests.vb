Imports System.IO
Imports System.Text
Imports wcfRemoteControl
Imports Xunit

''' <summary>
''' The remote-control service (043 hosted by 012), called over WCF as the manager and the engine call it.
''' </summary>
Public Class RemoteControlTests
    Implements IClassFixture(Of ServiceFixture)

    Private ReadOnly rc As ServiceFixture

    Public Sub New(ByVal fixture As ServiceFixture)
        rc = fixture
    End Sub

    <Fact>
    Public Sub PingAnswersForTheLoggedOnSessionOnly()
        Assert.Equal("True", rc.Server.Task(rc.SessionID, "ping"))
        Assert.Equal("False", rc.Server.Task("no-such-session", "ping"))
    End Sub

    <Fact>
    Public Sub SystemTimeIsTheServersClock()
        Dim serverTime As Date = Date.ParseExact(rc.Server.Task(rc.SessionID, "getsystemtime"), "HH:mm.ss", Globalization.CultureInfo.InvariantCulture)
        Dim difference As Double = Math.Abs((Date.Now.TimeOfDay - serverTime.TimeOfDay).TotalMinutes)
        Assert.True(difference < 1 OrElse difference > 24 * 60 - 1, "server time " & serverTime.ToString("HH:mm:ss"))
    End Sub

    <Fact>
    Public Sub RegistrySaveThenLoad()
        Dim key As String = "Software\" & rc.Info.Company & "\" & rc.Info.ProductNameShort & "\Tests"
        Dim value As String = Guid.NewGuid().ToString()
        Assert.Equal("1", rc.Server.Task(rc.SessionID, "registrysave", "HKEY_LOCAL_MACHINE\" & key, "RoundTrip", value))
        Assert.Equal(value, rc.Server.Task(rc.SessionID, "registryload", key, "RoundTrip"))
        ' A session the service does not know neither saves nor loads.
        Assert.Equal("0", rc.Server.Task("no-such-session", "registrysave", "HKEY_LOCAL_MACHINE\" & key, "RoundTrip", "changed"))
        Assert.Equal("", rc.Server.Task("no-such-session", "registryload", key, "RoundTrip"))
        Assert.Equal(value, rc.Server.Task(rc.SessionID, "registryload", key, "RoundTrip"))
    End Sub

    <Fact>
    Public Sub DownloadThenSaveTheSharedConfiguration()
        Dim ini As String = Path.Combine(rc.Bin, "Config", rc.Info.SharedIni)
        Dim text As String = newDecrypt(rc.Server.Task(rc.SessionID, "downloadconfiguration", "shared"), rc.ServerKey)
        Assert.Equal(rc.SharedIni, text)

        Dim changed As String = text & "AUTOBACKUP=False" & vbCrLf
        Assert.Equal("1", rc.Server.Task(rc.SessionID, "saveconfiguration", "shared", changed))
        ' Stored encrypted with the machine key the engine reads it with, and handed out again as saved.
        Assert.NotEqual(";", File.ReadAllLines(ini, Encoding.Default)(0))
        Assert.Equal(changed, newDecrypt(File.ReadAllText(ini, Encoding.Default), rc.MachineKey))
        Assert.Equal(changed, newDecrypt(rc.Server.Task(rc.SessionID, "downloadconfiguration", "shared"), rc.ServerKey))
        ' A daemon without a configuration file gives nothing.
        Assert.Equal("", rc.Server.Task(rc.SessionID, "downloadconfiguration", "9"))
    End Sub

    <Fact>
    Public Sub UploadListDownloadAndDeleteAFile()
        Dim fs As IwcfRemoteControl = rc.Connect("fs")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "quavinorrc.Tests", Guid.NewGuid().ToString("N"))
        Dim target As String = Path.Combine(folder, "report.txt")
        Dim content As String = "remote file " & Guid.NewGuid().ToString()

        fs.UploadFile(Upload(target, content, ""))
        Assert.Equal("OK", fs.FileTransferStatus(rc.Info.CertificateKEY, "", target))
        Assert.Equal(content, File.ReadAllText(target, Encoding.Default))

        Assert.Equal(target & "::", fs.DownloadFileGetList(rc.Info.CertificateKEY, "", Path.Combine(folder, "*.txt")))

        Dim request As New IwcfRemoteControl.DownloadRequest
        request.strFilename = target
        request.strKey = rc.Info.CertificateKEY
        request.strPassword = ""
        Dim download As IwcfRemoteControl.RemoteFileInfo = fs.DownloadFile(request)
        Assert.Equal("OK", download.strMessage)
        Using reader As New StreamReader(download.FileByteStream, Encoding.Default)
            Assert.Equal(content, reader.ReadToEnd())
        End Using

        Assert.Equal("OK", fs.DownloadFileDelete(rc.Info.CertificateKEY, "", target))
        Assert.False(File.Exists(target))
        Directory.Delete(folder)
    End Sub

    <Fact>
    Public Sub FileTransferRefusesAWrongPasswordAndAnExistingFile()
        Dim fs As IwcfRemoteControl = rc.Connect("fs")
        Dim target As String = Path.Combine(Path.GetTempPath(), "quavinorrc.Tests", Guid.NewGuid().ToString("N") & ".txt")
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        File.WriteAllText(target, "kept", Encoding.Default)

        fs.UploadFile(Upload(target, "other", "wrong password"))
        Assert.Equal("ERROR: access denied!", fs.FileTransferStatus(rc.Info.CertificateKEY, "", target))
        fs.UploadFile(Upload(target, "other", ""))
        Assert.Equal("ERROR: Destination file exists and OVERWRITE=off!", fs.FileTransferStatus(rc.Info.CertificateKEY, "", target))
        Assert.Equal("ERROR: access denied!", fs.DownloadFileDelete(rc.Info.CertificateKEY, "wrong password", target))
        Assert.Equal("kept", File.ReadAllText(target, Encoding.Default))
        File.Delete(target)
    End Sub

    <Fact>
    Public Sub RemoteQueryOnAMariaDbPreset()
        Dim preset As String = String.Join(MASTER_SEP_7, {"MYSQL",
            If(Environment.GetEnvironmentVariable("MYSQL_HOST"), "127.0.0.1") & ":" & If(Environment.GetEnvironmentVariable("MYSQL_PORT"), "3306"),
            If(Environment.GetEnvironmentVariable("MYSQL_USER"), "test"),
            If(Environment.GetEnvironmentVariable("MYSQL_PASSWORD"), "test"),
            If(Environment.GetEnvironmentVariable("MYSQL_DB"), "testdb")})

        Dim result As DataSet = rc.Server.QueryDatabase(rc.SessionID, preset, "SELECT id, name FROM rc043_items ORDER BY id")
        Assert.Equal({"alpha", "beta", "gamma"}, result.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString()).ToArray())
        Assert.Equal("", rc.Server.Task(rc.SessionID, "querydatabasemessage"))

        ' A failing query gives an empty table, and its message waits for the client.
        Dim failed As DataSet = rc.Server.QueryDatabase(rc.SessionID, preset, "SELECT * FROM no_such_table")
        Assert.Equal(0, failed.Tables(0).Rows.Count)
        Assert.Contains("no_such_table", rc.Server.Task(rc.SessionID, "querydatabasemessage"))
    End Sub

    <Fact>
    Public Sub APoolStartThatNoPoolAnswersFails()
        ' No pool supervisor runs here to answer the request.
        Dim client As IwcfRemoteControl = rc.Connect()
        CType(client, ServiceModel.IContextChannel).OperationTimeout = TimeSpan.FromMinutes(1)
        Try
            Assert.Equal("0", client.Task(rc.SessionID, "poolstart", "NoSuchPool"))
        Finally
            CType(client, ServiceModel.ICommunicationObject).Abort()
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\" & rc.Info.Company & "\" & rc.Info.ProductNameShort & "\Pools\NoSuchPool", False)
        End Try
    End Sub

    <Fact>
    Public Sub UnknownTasksAndWrongPasswordsAreRefused()
        Assert.Equal("ERROR: Unknown function: nosuchtask", rc.Server.Task(rc.SessionID, "nosuchtask"))
        Assert.Equal("ERROR:Incorrect password for user [admin]", rc.Server.Task("", "requestlogon", "TESTS", "admin", "wrong"))
    End Sub

    <Fact>
    Public Sub TextPresetReadsASectionThatFollowsAnotherWithoutABlankLine()
        Dim folder As String = TextFolder("[first.txt]" & vbCrLf & "Format=Delimited(;)" & vbCrLf & "Col1=id Integer" & vbCrLf &
                                          "[second.txt]" & vbCrLf & "Format=Delimited(;)" & vbCrLf & "Col1=id Integer" & vbCrLf & "Col2=name Char Width 20" & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "second.txt"), "1;alpha" & vbCrLf & "2;beta" & vbCrLf, Encoding.Default)

        Dim result As DataSet = rc.Server.QueryDatabase(rc.SessionID, TextPreset("second", folder), "SELECT name FROM second")
        Assert.Equal("", rc.Server.Task(rc.SessionID, "querydatabasemessage"))
        Assert.Equal({"alpha", "beta"}, result.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString()).ToArray())
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub TextPresetWritesAnUpdateBackToItsFile()
        Dim folder As String = TextFolder("[items.txt]" & vbCrLf & "Format=Delimited(;)" & vbCrLf & "Col1=id Integer" & vbCrLf & "Col2=name Char Width 20" & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "items.txt"), "1;alpha" & vbCrLf & "2;beta" & vbCrLf, Encoding.Default)

        rc.Server.QueryDatabase(rc.SessionID, TextPreset("items", folder), "UPDATE items SET name='gamma' WHERE id=2")
        Assert.Equal("", rc.Server.Task(rc.SessionID, "querydatabasemessage"))
        Assert.Equal({"1;alpha", "2;gamma"}, File.ReadAllLines(Path.Combine(folder, "items.txt"), Encoding.Default))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub TextPresetEmptiesTheFileOfATableWhoseRowsAreAllDeleted()
        Dim folder As String = TextFolder("[items.txt]" & vbCrLf & "Format=Delimited(;)" & vbCrLf & "Col1=id Integer" & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "items.txt"), "1" & vbCrLf & "2" & vbCrLf, Encoding.Default)

        rc.Server.QueryDatabase(rc.SessionID, TextPreset("items", folder), "DELETE FROM items")
        Assert.Equal("", rc.Server.Task(rc.SessionID, "querydatabasemessage"))
        Assert.Empty(File.ReadAllLines(Path.Combine(folder, "items.txt"), Encoding.Default))
        Directory.Delete(folder, True)
    End Sub

    ' Job: a search in today's logs of a daemon gives each hit with its block, from its start to its end, as the
    ' manager shows it; a log line's text is shown as text.
    <Fact>
    Public Sub FindInLogsGivesEachHitWithItsBlock()
        Dim folder As String = Path.Combine(rc.Bin, "Logging", "Daemon07", Date.Now.ToString("yyyy"), Date.Now.ToString("MM"), Date.Now.ToString("dd"))
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "WF001_1.log"), {"[Start.1] first run", "[End.1] first run", "[10:00][2][1] ERROR disk <full>",
            "[Start.2] second run", "[10:05][2][1] ERROR disk <full>", "[10:06][0][2] cleaned up", "[End.2] second run"}, Encoding.Default)

        Dim html As String = rc.Server.Task(rc.SessionID, "find", "ERROR disk", "7", "0", "01", "")
        Assert.Contains("<td class='commanderror'>[10:05][2][1] ERROR disk &lt;full&gt;</td>", html)
        Assert.Contains("<td class='commandok'>[10:06][0][2] cleaned up</td>", html)
        Directory.Delete(Path.Combine(rc.Bin, "Logging", "Daemon07"), True)
    End Sub

    ' Job: the manager opens a remote log (003 tsLogOpenLog) by downloading the file it names in the service's
    ' log directory, and shows it in its log viewer (003 LoggingWorker); a file elsewhere on the server is not
    ' handed out.
    <Fact>
    Public Sub DownloadFileHandsOutALogOfTheLogDirectoryOnly()
        Dim log As String = rc.Server.Task(rc.SessionID, "logdirectory") & "\WF001_Download.log"
        File.WriteAllText(log, "log line", Encoding.Default)
        Dim other As String = Path.Combine(Path.GetTempPath(), "quavinorrc.Tests", Guid.NewGuid().ToString("N") & ".txt")
        Directory.CreateDirectory(Path.GetDirectoryName(other))
        File.WriteAllText(other, "elsewhere", Encoding.Default)

        Assert.Equal("log line", rc.Server.Task(rc.SessionID, "downloadfile", log, "~InternalDownload~"))
        ' the log viewer reads the same file
        Assert.Equal("log line", rc.Server.Task(rc.SessionID, "getlog", log, "1000"))
        Assert.Equal("", rc.Server.Task(rc.SessionID, "downloadfile", other, "~InternalDownload~"))
        File.Delete(log)
        File.Delete(other)
    End Sub

    ''' <summary>A folder holding the given schema.ini, for a TEXT preset.</summary>
    Private Function TextFolder(ByVal schema As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "quavinorrc.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "schema.ini"), schema, Encoding.Default)
        Return folder
    End Function

    ''' <summary>A TEXT preset as the manager passes it: type, table, schema folder.</summary>
    Private Function TextPreset(ByVal table As String, ByVal folder As String) As String
        Return String.Join(MASTER_SEP_7, {"TEXT", table, folder})
    End Function

    Private Function Upload(ByVal target As String, ByVal content As String, ByVal password As String) As IwcfRemoteControl.RemoteFileInfo
        Dim info As New IwcfRemoteControl.RemoteFileInfo
        info.strKey = rc.Info.CertificateKEY
        info.strFilePath = target
        info.strOverwrite = "0"
        info.strAutoCreateDirectories = "1"
        info.strPassword = password
        info.strMessage = ""
        info.FileByteStream = New MemoryStream(Encoding.Default.GetBytes(content))
        Return info
    End Function
End Class
