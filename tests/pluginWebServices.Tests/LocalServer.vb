Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' A small HTTP server on 127.0.0.1 that the tests start in-process: /echo answers with what it was sent
''' (method, query, header X-Test, content type, body), /missing* is 404, and it answers the SOAP operations
''' the SharePoint Lists proxy (GetListCollection, GetListAndView, UpdateListItems) and the UserIn proxy (UserImport) send.
''' </summary>
Friend Module LocalServer
    Friend ReadOnly Url As String = If(Environment.GetEnvironmentVariable("WEBSERVICES_URL"), "http://127.0.0.1:28063")
    ''' <summary>The users table the last UserImport call carried.</summary>
    Friend LastImport As DataSet
    ''' <summary>The request the last UpdateListItems call sent; the answer has one Result a Method.</summary>
    Friend LastUpdate As XmlDocument
    Private _listener As HttpListener

    Friend Sub Start()
        If _listener IsNot Nothing Then Return
        _listener = New HttpListener
        _listener.Prefixes.Add(Url & "/")
        _listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Serve()
        Do
            Dim ctx As HttpListenerContext = _listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
                Write(ctx, ex.ToString(), "text/plain")
            End Try
        Loop
    End Sub

    Private Sub Answer(ctx As HttpListenerContext)
        Dim body As String
        Using reader As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        Dim path As String = ctx.Request.Url.AbsolutePath
        If path = "/echo" Then
            Write(ctx, ctx.Request.HttpMethod & " " & ctx.Request.Url.Query & vbLf & "X-Test: " & ctx.Request.Headers("X-Test") & vbLf &
                  "Content-Type: " & ctx.Request.ContentType & vbLf & body, "text/plain")
        ElseIf path.StartsWith("/missing") Then
            ctx.Response.StatusCode = 404
            Write(ctx, "no such page", "text/plain")
        ElseIf path.EndsWith("/_vti_bin/Lists.asmx") AndAlso ctx.Request.Headers("SOAPAction").Contains("GetListCollection") Then
            Write(ctx, Envelope("<GetListCollectionResponse xmlns=""http://schemas.microsoft.com/sharepoint/soap/""><GetListCollectionResult><Lists>" &
                  "<List Title=""Documents"" ID=""{0A1}"" ItemCount=""3"" /><List Title=""Tasks"" ID=""{0B2}"" Hidden=""False"" />" &
                  "</Lists></GetListCollectionResult></GetListCollectionResponse>"), "text/xml; charset=utf-8")
        ElseIf path.EndsWith("/_vti_bin/Lists.asmx") AndAlso ctx.Request.Headers("SOAPAction").Contains("GetListAndView") Then
            Write(ctx, Envelope("<GetListAndViewResponse xmlns=""http://schemas.microsoft.com/sharepoint/soap/""><GetListAndViewResult><ListAndView>" &
                  "<List Name=""{0B2}"" /><View Name=""{0V1}"" /></ListAndView></GetListAndViewResult></GetListAndViewResponse>"), "text/xml; charset=utf-8")
        ElseIf path.EndsWith("/_vti_bin/Lists.asmx") AndAlso ctx.Request.Headers("SOAPAction").Contains("UpdateListItems") Then
            LastUpdate = New XmlDocument
            LastUpdate.LoadXml(body)
            Dim results As New StringBuilder
            For Each m As XmlNode In LastUpdate.SelectNodes("//*[local-name()='Method']")
                results.Append("<Result ID=""" & m.Attributes("ID").Value & "," & m.Attributes("Cmd").Value & """><ErrorCode>0x00000000</ErrorCode><z:row xmlns:z=""#RowsetSchema"" ows_ID=""" & m.Attributes("ID").Value & """ /></Result>")
            Next
            Write(ctx, Envelope("<UpdateListItemsResponse xmlns=""http://schemas.microsoft.com/sharepoint/soap/""><UpdateListItemsResult><Results>" & results.ToString() &
                  "</Results></UpdateListItemsResult></UpdateListItemsResponse>"), "text/xml; charset=utf-8")
        ElseIf path = "/UserIn.asmx" Then
            ' The request carries the DataSet as parameter "ds"; the answer is a DataSet with one row a user.
            Dim doc As New XmlDocument
            doc.LoadXml(body)
            Dim ns As New XmlNamespaceManager(doc.NameTable)
            ns.AddNamespace("t", "http://tempuri.org/")
            Dim dsNode As XmlNode = doc.SelectSingleNode("//t:UserImport/t:ds", ns)
            LastImport = CType(New XmlSerializer(GetType(DataSet), New XmlRootAttribute("ds") With {.Namespace = "http://tempuri.org/"}).Deserialize(New XmlNodeReader(dsNode)), DataSet)
            Dim answer As New DataSet("result")
            Dim imported As DataTable = answer.Tables.Add("imported")
            imported.Columns.Add("login") : imported.Columns.Add("status")
            For Each user As DataRow In LastImport.Tables("users").Rows
                imported.Rows.Add(user("login"), "created")
            Next
            Dim xml As New StringBuilder
            Using w As XmlWriter = XmlWriter.Create(xml, New XmlWriterSettings With {.OmitXmlDeclaration = True})
                Dim serializer As New XmlSerializer(GetType(DataSet), New XmlRootAttribute("UserImportResult") With {.Namespace = "http://tempuri.org/"})
                serializer.Serialize(w, answer)
            End Using
            Write(ctx, Envelope("<UserImportResponse xmlns=""http://tempuri.org/"">" & xml.ToString() & "</UserImportResponse>"), "text/xml; charset=utf-8")
        Else
            ctx.Response.StatusCode = 404
            Write(ctx, "", "text/plain")
        End If
    End Sub

    Private Function Envelope(content As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & content & "</soap:Body></soap:Envelope>"
    End Function

    Private Sub Write(ctx As HttpListenerContext, text As String, contentType As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(text)
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub
End Module
