Imports System.IO
Imports Xunit

''' <summary>
''' TFTPdownload/TFTPupload against tftpd-hpa, GetURL against the web server (both on 127.0.0.1, see
''' .ci/services.d/pluginIPtools.sh) and JSON on a file, through their run modules.
''' </summary>
Public Class TransferTests

    <Fact>
    Public Sub TftpUploadStoresTheFileOnTheServer()
        Dim dir As String = NewDir("tftpup")
        Dim content As String = New String("u"c, 1300)
        File.WriteAllText(Path.Combine(dir, "up.txt"), content)
        File.Delete(Path.Combine(TftpRoot, "up053.txt"))
        Using plugin As pluginIPtools.comClass = NewPlugin("TFTPupload")
            pluginIPtools.modTFTPupload.RunTFTPupload(Data(TftpServer, "20", Path.Combine(dir, "up.txt"), "up053.txt"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal(content, File.ReadAllText(Path.Combine(TftpRoot, "up053.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub TftpDownloadFetchesAFileOfWholeBlocks()
        Dim dir As String = NewDir("tftpdown")
        Dim content As String = New String("d"c, 1024)
        File.WriteAllText(Path.Combine(TftpRoot, "down053.txt"), content)
        Using plugin As pluginIPtools.comClass = NewPlugin("TFTPdownload")
            pluginIPtools.modTFTPdownload.RunTFTPdownload(Data(TftpServer, "20", "down053.txt", Path.Combine(dir, "down.txt")), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal(content, File.ReadAllText(Path.Combine(dir, "down.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub TftpDownloadOfAMissingFileIsAnError()
        Dim dir As String = NewDir("tftpmissing")
        Using plugin As pluginIPtools.comClass = NewPlugin("TFTPdownload")
            pluginIPtools.modTFTPdownload.RunTFTPdownload(Data(TftpServer, "20", "missing053.txt", Path.Combine(dir, "x.txt")), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("TFTP error 1", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "x.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub GetUrlFollowsARedirectAndSavesToFileAndVariable()
        Dim dir As String = NewDir("geturl")
        Directory.CreateDirectory(Path.Combine(WebRoot, "page053"))
        File.WriteAllText(Path.Combine(WebRoot, "page053", "index.html"), "<p>größe</p>")
        Using plugin As pluginIPtools.comClass = NewPlugin("GetURL")
            ' "/page053" answers 301 to "/page053/", whose index page is served
            Dim args As String() = Data(WebUrl & "/page053", "1", Path.Combine(dir, "page.html"), "1", "<Page>", "", "UTF-8")
            pluginIPtools.modGetURL.RunGetURL(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("<p>größe</p>", File.ReadAllText(Path.Combine(dir, "page.html")))
            Assert.Equal("<p>größe</p>", Variable(plugin, "<Page>"))
        End Using
    End Sub

    <Fact>
    Public Sub GetUrlOfAMissingPageIsAnError()
        Dim dir As String = NewDir("geturl404")
        Using plugin As pluginIPtools.comClass = NewPlugin("GetURL")
            Dim args As String() = Data(WebUrl & "/missing053.html", "1", Path.Combine(dir, "page.html"), "0", "", "10", "")
            pluginIPtools.modGetURL.RunGetURL(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("404", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "page.html")))
        End Using
    End Sub

    Private Shared Function JsonFile(dir As String) As String
        Dim file As String = Path.Combine(dir, "events.json")
        IO.File.WriteAllText(file, "{""events"": {""event"": [{""id"": 1, ""name"": ""first"", ""price"": 1.50}, {""id"": 2, ""name"": ""second"", ""price"": 2.25}]}}")
        Return file
    End Function

    <Fact>
    Public Sub JsonPathQueryFillsTheRecordset()
        Dim dir As String = NewDir("json")
        Using plugin As pluginIPtools.comClass = NewPlugin("JSON")
            pluginIPtools.modJSON.RunJSON(Data("NEW", JsonFile(dir), "", "$.events.event", "Events", "List", "Double"))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim rs As DataTable = plugin.RecordData
            ' columns are named by the value's path without array indexes
            Assert.Equal({"events_event_id", "events_event_name", "events_event_price"}, rs.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
            Assert.Equal({"1", "first", "1.5"}, rs.Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
            Assert.Equal("second", rs.Rows(1)("events_event_name"))
            Assert.Equal("Events", plugin.SettingsRuntime.Rows(0)("RecordDataName"))
            Assert.Equal("List", plugin.SettingsRuntime.Rows(0)("RecordDataTableName"))
            Assert.True(CBool(plugin.SettingsRuntime.Rows(0)("PostRecordData")))
        End Using
    End Sub

    <Fact>
    Public Sub JsonLegacyRootPathFillsTheRecordset()
        Dim dir As String = NewDir("jsonlegacy")
        Using plugin As pluginIPtools.comClass = NewPlugin("JSON")
            pluginIPtools.modJSON.RunJSON(Data("LEGACY", JsonFile(dir), "", "/json/events/event", "Events", "", ""))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim rs As DataTable = plugin.RecordData
            Assert.Equal({"id", "name", "price"}, rs.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
            Assert.Equal(2, rs.Rows.Count)
            Assert.Equal({"2", "second", "2.25"}, rs.Rows(1).ItemArray.Select(Function(v) v.ToString()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub JsonPathQueryWithTwoResultsOfOneShapeFillsOneColumnSet()
        Dim dir As String = NewDir("jsontwo")
        Dim file As String = Path.Combine(dir, "shops.json")
        IO.File.WriteAllText(file, "{""shops"": [{""items"": [{""id"": 1}]}, {""items"": [{""id"": 2}, {""id"": 3}]}]}")
        Using plugin As pluginIPtools.comClass = NewPlugin("JSON")
            pluginIPtools.modJSON.RunJSON(Data("NEW", file, "", "$.shops[*].items", "Items", "", ""))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"1", "2", "3"}, plugin.RecordData.Rows.Cast(Of DataRow)().Select(Function(r) r("shops_items_id").ToString()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub JsonLegacyImportOfRecordsAfterAFlatRecordGivesOneRowEach()
        Dim dir As String = NewDir("jsonflat")
        Dim flat As String = Path.Combine(dir, "person.json")
        IO.File.WriteAllText(flat, "{""person"": {""name"": ""Ann"", ""age"": 5}}")
        Using plugin As pluginIPtools.comClass = NewPlugin("JSON")
            pluginIPtools.modJSON.RunJSON(Data("LEGACY", flat, "", "/json/person", "Person", "", ""))
            Assert.Equal(1, plugin.RecordData.Rows.Count)
            pluginIPtools.modJSON.RunJSON(Data("LEGACY", JsonFile(dir), "", "/json/events/event", "Events", "", ""))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"first", "second"}, plugin.RecordData.Rows.Cast(Of DataRow)().Select(Function(r) r("name").ToString()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub JsonFromAMissingFileIsAnError()
        Dim dir As String = NewDir("jsonmissing")
        Using plugin As pluginIPtools.comClass = NewPlugin("JSON")
            pluginIPtools.modJSON.RunJSON(Data("NEW", Path.Combine(dir, "none.json"), "", "$.events", "Events", "", ""))
            Assert.True(plugin.RunError)
            Assert.Equal(0, plugin.RecordData.Rows.Count)
        End Using
    End Sub

End Class
