' Stand-in for AWSSDK.Glacier: the Glacier REST API calls the code makes, signed with AWS Signature V4 (credentials and regions from AWSSDK.Core).
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Text

Namespace Amazon.Glacier.Model

    Public Class DescribeJobRequest
        Public Property AccountId As String = "-"
        Public Property VaultName As String
        Public Property JobId As String
    End Class

    Public Class DescribeJobResponse
        Public Property JobId As String
        Public Property Action As String
        Public Property Completed As Boolean
        Public Property StatusCode As String
        Public Property StatusMessage As String
    End Class

    Public Class JobParameters
        Public Property Type As String
        Public Property ArchiveId As String
        Public Property SNSTopic As String
    End Class

    Public Class InitiateJobRequest
        Public Property AccountId As String = "-"
        Public Property VaultName As String
        Public Property JobParameters As JobParameters
    End Class

    Public Class InitiateJobResponse
        Public Property JobId As String
    End Class

    Public Class GetJobOutputRequest
        Public Property AccountId As String = "-"
        Public Property VaultName As String
        Public Property JobId As String
    End Class

    Public Class GetJobOutputResponse
        Public Property Body As IO.Stream
    End Class

End Namespace

Namespace Amazon.Glacier

    Public Class AmazonGlacierClient
        Implements IDisposable

        Private ReadOnly _credentials As Amazon.Runtime.ImmutableCredentials
        Private ReadOnly _region As Amazon.RegionEndpoint
        Private ReadOnly _endpoint As Uri
        Private ReadOnly _http As New HttpClient() With {.Timeout = Threading.Timeout.InfiniteTimeSpan}

        Public Sub New(ByVal awsAccessKeyId As String, ByVal awsSecretAccessKey As String, ByVal region As Amazon.RegionEndpoint)
            _credentials = New Amazon.Runtime.ImmutableCredentials(awsAccessKeyId, awsSecretAccessKey, Nothing)
            _region = region
            ' The SDK's own endpoint override variables point the client at another host (e.g. a local test server).
            Dim url As String = Environment.GetEnvironmentVariable("AWS_ENDPOINT_URL_GLACIER")
            If String.IsNullOrEmpty(url) Then url = Environment.GetEnvironmentVariable("AWS_ENDPOINT_URL")
            If String.IsNullOrEmpty(url) Then url = "https://glacier." & region.SystemName & ".amazonaws.com"
            _endpoint = New Uri(url.TrimEnd("/"c))
        End Sub

        Public Function DescribeJob(ByVal request As Model.DescribeJobRequest) As Model.DescribeJobResponse
            Dim values = ReadJson(Send("GET", VaultPath(request.AccountId, request.VaultName) & "/jobs/" & Uri.EscapeDataString(request.JobId), Nothing, Nothing))
            Dim value = Function(k As String) As Object
                            Dim o As Object = Nothing
                            values.TryGetValue(k, o)
                            Return o
                        End Function
            Return New Model.DescribeJobResponse With {
                .JobId = CStr(value("JobId")),
                .Action = CStr(value("Action")),
                .Completed = CBool(If(value("Completed"), False)),
                .StatusCode = CStr(value("StatusCode")),
                .StatusMessage = CStr(value("StatusMessage"))}
        End Function

        ''' <summary>Starts an inventory-retrieval or archive-retrieval job; the job ID comes back in x-amz-job-id.</summary>
        Public Function InitiateJob(ByVal request As Model.InitiateJobRequest) As Model.InitiateJobResponse
            Dim p As Model.JobParameters = If(request.JobParameters, New Model.JobParameters)
            Dim body As New Dictionary(Of String, Object) From {{"Type", p.Type}}
            If Not String.IsNullOrEmpty(p.ArchiveId) Then body("ArchiveId") = p.ArchiveId
            If Not String.IsNullOrEmpty(p.SNSTopic) Then body("SNSTopic") = p.SNSTopic
            Dim json As Byte() = Encoding.UTF8.GetBytes(New System.Web.Script.Serialization.JavaScriptSerializer().Serialize(body))
            Using response = Send("POST", VaultPath(request.AccountId, request.VaultName) & "/jobs", json, Nothing)
                Return New Model.InitiateJobResponse With {.JobId = Header(response, "x-amz-job-id")}
            End Using
        End Function

        ''' <summary>The output of a completed job: the inventory (JSON) or the archive's bytes.</summary>
        Public Function GetJobOutput(ByVal request As Model.GetJobOutputRequest) As Model.GetJobOutputResponse
            Dim response = Send("GET", VaultPath(request.AccountId, request.VaultName) & "/jobs/" & Uri.EscapeDataString(request.JobId) & "/output", Nothing, Nothing)
            Return New Model.GetJobOutputResponse With {.Body = response.Content.ReadAsStreamAsync().GetAwaiter().GetResult()}
        End Function

        Friend Sub CreateVault(ByVal vaultName As String)
            Send("PUT", VaultPath("-", vaultName), New Byte() {}, Nothing).Dispose()
        End Sub

        Friend Sub DeleteVault(ByVal vaultName As String)
            Send("DELETE", VaultPath("-", vaultName), Nothing, Nothing).Dispose()
        End Sub

        Friend Sub DeleteArchive(ByVal vaultName As String, ByVal archiveId As String)
            Send("DELETE", VaultPath("-", vaultName) & "/archives/" & Uri.EscapeDataString(archiveId), Nothing, Nothing).Dispose()
        End Sub

        ''' <summary>Uploads one archive in a single request, with its SHA-256 tree hash; returns the archive ID.</summary>
        Friend Function UploadArchive(ByVal vaultName As String, ByVal description As String, ByVal body As Byte()) As String
            Dim headers As New Dictionary(Of String, String) From {{"x-amz-sha256-tree-hash", Hex(TreeHash(body))}}
            If Not String.IsNullOrEmpty(description) Then headers("x-amz-archive-description") = description
            Using response = Send("POST", VaultPath("-", vaultName) & "/archives", body, headers)
                Return Header(response, "x-amz-archive-id")
            End Using
        End Function

        Private Shared Function VaultPath(ByVal accountId As String, ByVal vaultName As String) As String
            Return "/" & Uri.EscapeDataString(If(String.IsNullOrEmpty(accountId), "-", accountId)) & "/vaults/" & Uri.EscapeDataString(vaultName)
        End Function

        Private Shared Function ReadJson(ByVal response As HttpResponseMessage) As Dictionary(Of String, Object)
            Using response
                Dim json As String = response.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                Return CType(New System.Web.Script.Serialization.JavaScriptSerializer().DeserializeObject(json), Dictionary(Of String, Object))
            End Using
        End Function

        Private Shared Function Header(ByVal response As HttpResponseMessage, ByVal name As String) As String
            Dim values As IEnumerable(Of String) = Nothing
            If response.Headers.TryGetValues(name, values) Then Return values.First()
            Return Nothing
        End Function

        ''' <summary>
        ''' Sends one request signed with AWS Signature V4 (service "glacier") and returns the response. A status
        ''' other than 2xx becomes an AmazonServiceException with the service's answer.
        ''' </summary>
        Private Function Send(ByVal method As String, ByVal path As String, ByVal body As Byte(), ByVal headers As Dictionary(Of String, String)) As HttpResponseMessage
            Dim now As DateTime = DateTime.UtcNow
            Dim amzDate As String = now.ToString("yyyyMMdd'T'HHmmss'Z'")
            Dim day As String = now.ToString("yyyyMMdd")
            Dim payloadHash As String = Hex(SHA256.Create().ComputeHash(If(body, New Byte() {})))
            Dim signed As New SortedDictionary(Of String, String)(StringComparer.Ordinal) From {
                {"host", _endpoint.Authority}, {"x-amz-content-sha256", payloadHash}, {"x-amz-date", amzDate}, {"x-amz-glacier-version", "2012-06-01"}}
            If headers IsNot Nothing Then
                For Each h In headers
                    signed(h.Key.ToLowerInvariant()) = h.Value
                Next
            End If
            Dim canonicalHeaders As String = String.Concat(signed.Select(Function(h) h.Key & ":" & h.Value.Trim() & vbLf))
            Dim signedHeaders As String = String.Join(";", signed.Keys)
            Dim canonicalRequest As String = method & vbLf & path & vbLf & "" & vbLf & canonicalHeaders & vbLf & signedHeaders & vbLf & payloadHash
            Dim scope As String = day & "/" & _region.SystemName & "/glacier/aws4_request"
            Dim toSign As String = "AWS4-HMAC-SHA256" & vbLf & amzDate & vbLf & scope & vbLf & Hex(SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(canonicalRequest)))
            Dim key As Byte() = Encoding.UTF8.GetBytes("AWS4" & _credentials.SecretKey)
            For Each part In {day, _region.SystemName, "glacier", "aws4_request"}
                key = New HMACSHA256(key).ComputeHash(Encoding.UTF8.GetBytes(part))
            Next
            Dim signature As String = Hex(New HMACSHA256(key).ComputeHash(Encoding.UTF8.GetBytes(toSign)))

            Dim msg As New HttpRequestMessage(New HttpMethod(method), New Uri(_endpoint, path))
            For Each h In signed
                If h.Key <> "host" Then msg.Headers.TryAddWithoutValidation(h.Key, h.Value)
            Next
            msg.Headers.TryAddWithoutValidation("Authorization", "AWS4-HMAC-SHA256 Credential=" & _credentials.AccessKey & "/" & scope & ", SignedHeaders=" & signedHeaders & ", Signature=" & signature)
            If body IsNot Nothing Then msg.Content = New ByteArrayContent(body)
            Dim response = _http.SendAsync(msg).GetAwaiter().GetResult()
            If Not response.IsSuccessStatusCode Then
                Dim text As String = response.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                response.Dispose()
                Throw New Amazon.Runtime.AmazonServiceException("Glacier " & CInt(response.StatusCode).ToString & ": " & text)
            End If
            Return response
        End Function

        ''' <summary>The SHA-256 tree hash Glacier asks for: hashes of 1 MiB chunks, combined pairwise up to one.</summary>
        Private Shared Function TreeHash(ByVal data As Byte()) As Byte()
            Dim level As New List(Of Byte())
            Using sha = SHA256.Create()
                For offset As Integer = 0 To Math.Max(data.Length - 1, 0) Step 1048576
                    level.Add(sha.ComputeHash(data, offset, Math.Min(1048576, data.Length - offset)))
                Next
                While level.Count > 1
                    Dim up As New List(Of Byte())
                    For i As Integer = 0 To level.Count - 1 Step 2
                        up.Add(If(i + 1 < level.Count, sha.ComputeHash(level(i).Concat(level(i + 1)).ToArray()), level(i)))
                    Next
                    level = up
                End While
            End Using
            Return level(0)
        End Function

        Private Shared Function Hex(ByVal bytes As Byte()) As String
            Return String.Concat(bytes.Select(Function(b) b.ToString("x2")))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _http.Dispose()
        End Sub
    End Class

End Namespace
