Imports System.IO
Imports Xunit

''' <summary>
''' WebRequest, the user import and the SharePoint SOAP commands through their run modules, against the
''' in-process server on 127.0.0.1 (LocalServer), reached through each command's own URL setting.
''' </summary>
Public Class WebTests

    Private Shared ReadOnly M As String = pluginWebServices.modEncryption.MASTER_SEP_M
    Private Shared ReadOnly S7 As String = pluginWebServices.modEncryption.MASTER_SEP_7

    Public Sub New()
        LocalServer.Start()
    End Sub

    <Fact>
    Public Sub WebRequestGetSendsParametersAndHeadersAndKeepsTheAnswer()
        Dim file As String = Path.Combine(NewDir("webget"), "answer.txt")
        Using plugin = NewPlugin("WebRequest")
            Dim args As String() = Data("GET", LocalServer.Url & "/echo?a=1", "b" & S7 & "two words" & M, "", "", "", "X-Test" & S7 & "hello" & M, "", "", "1", file, "UTF-8", "1", "<Answer>", "0", "1")
            pluginWebServices.modWebRequest.RunWebRequest(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim answer As String = Variable(plugin, "<Answer>")
            Assert.StartsWith("GET ?a=1&b=two+words" & vbLf & "X-Test: hello" & vbLf, answer)
            Assert.Equal(answer, System.IO.File.ReadAllText(file))
        End Using
    End Sub

    <Fact>
    Public Sub WebRequestPostSendsThePayloadWithItsContentType()
        Using plugin = NewPlugin("WebRequest")
            Dim args As String() = Data("POST", LocalServer.Url & "/echo", "", "BASIC", "user", "pw", "Content-Type" & S7 & "application/json" & M & "X-Test" & S7 & "posted" & M,
                                        "", "{""id"":1,[CrLf]""name"":""x""}", "0", "", "", "1", "<Answer>", "0", "1")
            pluginWebServices.modWebRequest.RunWebRequest(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("POST " & vbLf & "X-Test: posted" & vbLf & "Content-Type: application/json" & vbLf & "{""id"":1," & vbCrLf & """name"":""x""}", Variable(plugin, "<Answer>"))
        End Using
    End Sub

    <Fact>
    Public Sub WebRequestKeepsTheBodyOfA404()
        Using plugin = NewPlugin("WebRequest")
            Dim args As String() = Data("GET", LocalServer.Url & "/missing", "", "", "", "", "", "", "", "0", "", "", "1", "<Answer>", "0", "1")
            pluginWebServices.modWebRequest.RunWebRequest(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("no such page", Variable(plugin, "<Answer>"))
        End Using
    End Sub

    <Fact>
    Public Sub WebRequestToAClosedPortIsAnError()
        Using plugin = NewPlugin("WebRequest")
            Dim args As String() = Data("GET", "http://127.0.0.1:9/", "", "", "", "", "", "", "", "0", "", "", "1", "<Answer>", "0", "1")
            pluginWebServices.modWebRequest.RunWebRequest(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in WebRequest", ErrorMessage(plugin))
            Assert.Null(Variable(plugin, "<Answer>"))
        End Using
    End Sub

    <Fact>
    Public Sub UserImportPostsTheTableAndKeepsTheAnsweredDataSet()
        Dim users As New DataTable("rs")
        users.Columns.Add("login") : users.Columns.Add("name")
        users.Rows.Add("jdoe", "John Doe")
        users.Rows.Add("asmith", "Anna Smith")
        Using plugin = NewPlugin("ElbenixUserImport")
            plugin.Recordset = users
            pluginWebServices.modElbenixUserIn.RunElbenixUserImport(Data(LocalServer.Url & "/UserIn.asmx", "@RecordSet@rs@RecordSet@", "DEFAULT", "", "", "", "imported"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"jdoe", "asmith"}, LocalServer.LastImport.Tables("users").Rows.Cast(Of DataRow)().Select(Function(r) r("login").ToString()).ToArray())
            Assert.Equal("Anna Smith", LocalServer.LastImport.Tables("users").Rows(1)("name"))
            Dim answer As DataTable = plugin.RecordDataset.Tables("imported")
            Assert.Equal({"jdoe", "asmith"}, answer.Rows.Cast(Of DataRow)().Select(Function(r) r("login").ToString()).ToArray())
            Assert.Equal("imported", plugin.SettingsRuntime.Rows(0)("RecordDataSetName"))
            Assert.True(CBool(plugin.SettingsRuntime.Rows(0)("PostRecordDataSet")))
        End Using
    End Sub

    <Fact>
    Public Sub SharePointInfoReadsTheListsIntoARecordSet()
        Using plugin = NewPlugin("SharePointInfo")
            pluginWebServices.modSharePointInfo.RunSharePointInfo(Data(LocalServer.Url & "/sites/team", "GET_LISTS_COLLECTION", "", "", "DEFAULT", "", "", "", "lists", "", "100", "0", "", "", "", "", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim rows = plugin.RecordData.Rows.Cast(Of DataRow)().ToArray()
            Assert.Equal({"Documents", "Tasks"}, rows.Select(Function(r) r("spi_Title").ToString()).ToArray())
            Assert.Equal("3", rows(0)("spi_ItemCount"))
            ' an attribute only the second list has: a column, empty for the first
            Assert.Equal(DBNull.Value, rows(0)("spi_Hidden"))
            Assert.Equal("lists", plugin.SettingsRuntime.Rows(0)("RecordDataName"))
            Assert.True(CBool(plugin.SettingsRuntime.Rows(0)("PostRecordData")))
        End Using
    End Sub

    <Fact>
    Public Sub SharePointTestTellsAReachableFromAnUnreachableSite()
        Using plugin = NewPlugin("SharePointTest")
            Dim args As String() = Data(LocalServer.Url & "/sites/team", "DEFAULT", "", "", "", "<State>")
            pluginWebServices.modSharePointTest.RunSharePointTest(args, args)
            Assert.Equal("OK", Variable(plugin, "<State>"))
            args = Data("http://127.0.0.1:9/sites/team", "DEFAULT", "", "", "", "<State>")
            pluginWebServices.modSharePointTest.RunSharePointTest(args, args)
            Assert.Equal("UNREACHABLE", Variable(plugin, "<State>"))
            ' online sign-in that returns no cookie
            args = Data(LocalServer.Url & "/sites/team", "ONLINE", "user", "pwd", "", "<Online>")
            pluginWebServices.modSharePointTest.RunSharePointTest(args, args)
            Assert.Equal("UNREACHABLE", Variable(plugin, "<Online>"))
        End Using
    End Sub

    <Fact>
    Public Sub SharePointEditSendsOneNewMethodForEachNewItem()
        Using plugin = NewPlugin("SharePointEdit")
            Dim rows As String = "A" & S7 & "Title" & S7 & "first" & S7 & "New" & M & "A" & S7 & "Body" & S7 & "one" & S7 & "New" & M &
                                 "B" & S7 & "Title" & S7 & "second" & S7 & "New" & M & "B" & S7 & "Body" & S7 & "two" & S7 & "New" & M
            pluginWebServices.modSharePointEdit.RunSharePointEdit(Data(LocalServer.Url & "/sites/team", "Tasks", "DEFAULT", "", "", "", rows), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim methods = LocalServer.LastUpdate.SelectNodes("//*[local-name()='Method']").Cast(Of Xml.XmlNode)()
            Assert.Equal({"first|one", "second|two"}, methods.Select(Function(m) String.Join("|", m.ChildNodes.Cast(Of Xml.XmlNode)().Select(Function(f) f.InnerText))).ToArray())
        End Using
    End Sub

End Class
