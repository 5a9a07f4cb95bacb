' Stand-in for AWSSDK.Glacier: DescribeJob over the Glacier REST API, signed with AWS Signature V4 (credentials and regions from AWSSDK.Core).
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

End Namespace

Namespace Amazon.Glacier

    Public Class AmazonGlacierClient
        Implements IDisposable

        Private ReadOnly _credentials As Amazon.Runtime.ImmutableCredentials
        Private ReadOnly _region As Amazon.RegionEndpoint
        Private ReadOnly _endpoint As Uri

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
            Dim path As String = "/" & Uri.EscapeDataString(request.AccountId) & "/vaults/" & Uri.EscapeDataString(request.VaultName) & "/jobs/" & Uri.EscapeDataString(request.JobId)
            Dim json As String = Send("GET", path)
            Dim values = CType(New System.Web.Script.Serialization.JavaScriptSerializer().DeserializeObject(json), Dictionary(Of String, Object))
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

        Private Function Send(ByVal method As String, ByVal path As String) As String
            Dim now As DateTime = DateTime.UtcNow
            Dim amzDate As String = now.ToString("yyyyMMdd'T'HHmmss'Z'")
            Dim day As String = now.ToString("yyyyMMdd")
            Dim host As String = _endpoint.Authority
            Dim payloadHash As String = Hex(SHA256.Create().ComputeHash(New Byte() {}))
            Dim canonicalHeaders As String = "host:" & host & vbLf & "x-amz-date:" & amzDate & vbLf & "x-amz-glacier-version:2012-06-01" & vbLf
            Dim signedHeaders As String = "host;x-amz-date;x-amz-glacier-version"
            Dim canonicalRequest As String = method & vbLf & path & vbLf & "" & vbLf & canonicalHeaders & vbLf & signedHeaders & vbLf & payloadHash
            Dim scope As String = day & "/" & _region.SystemName & "/glacier/aws4_request"
            Dim toSign As String = "AWS4-HMAC-SHA256" & vbLf & amzDate & vbLf & scope & vbLf & Hex(SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(canonicalRequest)))
            Dim key As Byte() = Encoding.UTF8.GetBytes("AWS4" & _credentials.SecretKey)
            For Each part In {day, _region.SystemName, "glacier", "aws4_request"}
                key = New HMACSHA256(key).ComputeHash(Encoding.UTF8.GetBytes(part))
            Next
            Dim signature As String = Hex(New HMACSHA256(key).ComputeHash(Encoding.UTF8.GetBytes(toSign)))

            Using client As New HttpClient()
                Dim msg As New HttpRequestMessage(New HttpMethod(method), New Uri(_endpoint, path))
                msg.Headers.TryAddWithoutValidation("x-amz-date", amzDate)
                msg.Headers.TryAddWithoutValidation("x-amz-glacier-version", "2012-06-01")
                msg.Headers.TryAddWithoutValidation("Authorization", "AWS4-HMAC-SHA256 Credential=" & _credentials.AccessKey & "/" & scope & ", SignedHeaders=" & signedHeaders & ", Signature=" & signature)
                Dim response = client.SendAsync(msg).GetAwaiter().GetResult()
                Dim body As String = response.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                If Not response.IsSuccessStatusCode Then Throw New Amazon.Runtime.AmazonServiceException("Glacier " & CInt(response.StatusCode).ToString & ": " & body)
                Return body
            End Using
        End Function

        Private Shared Function Hex(ByVal bytes As Byte()) As String
            Return String.Concat(bytes.Select(Function(b) b.ToString("x2")))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
