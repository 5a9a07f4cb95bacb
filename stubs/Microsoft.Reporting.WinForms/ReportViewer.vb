' Stand-in for the ReportViewer control (Microsoft.Reporting.WinForms): a server report is rendered through the report server's URL access (GET ReportServerUrl?ReportPath&rs:Command=Render&rs:Format=...), its formats come from the server's execution web service.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Namespace Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local = 0
        Remote = 1
    End Enum

    Public Class ReportParameter
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public Property Name As String
        Public ReadOnly Property Values As New StringCollection
    End Class

    Public Class Warning
        Friend Sub New(ByVal message As String)
            Me.Message = message
        End Sub
        Public ReadOnly Property Message As String
    End Class

    Public Class RenderingExtension
        Friend Sub New(ByVal name As String, ByVal localizedName As String)
            Me.Name = name
            Me.LocalizedName = localizedName
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property LocalizedName As String
    End Class

    Public Class ReportServerCredentials
        Public Property NetworkCredentials As ICredentials
    End Class

    Public Class ServerReport
        Private Const ExecutionNs As String = "http://schemas.microsoft.com/sqlserver/2005/06/30/reporting/reportingservices"
        Private ReadOnly lParameters As New List(Of ReportParameter)

        Public Property ReportServerUrl As Uri
        Public Property ReportPath As String = ""
        Public ReadOnly Property ReportServerCredentials As New ReportServerCredentials

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                lParameters.RemoveAll(Function(x) x.Name = p.Name)
                lParameters.Add(p)
            Next
        End Sub

        ''' <summary>The server's render formats, from its execution web service (ReportExecution2005.asmx).</summary>
        Public Function ListRenderingExtensions() As RenderingExtension()
            Using client As WebClient = NewClient()
                client.Headers(HttpRequestHeader.ContentType) = "text/xml; charset=utf-8"
                client.Headers("SOAPAction") = ExecutionNs & "/ListRenderingExtensions"
                Dim request As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                    "<ListRenderingExtensions xmlns=""" & ExecutionNs & """ /></soap:Body></soap:Envelope>"
                Dim response As String = client.UploadString(ReportServerUrl.GetLeftPart(UriPartial.Path).TrimEnd("/"c) & "/ReportExecution2005.asmx", request)
                Dim ns As XNamespace = ExecutionNs
                Return XDocument.Parse(response).Descendants(ns + "Extension").
                    Select(Function(e) New RenderingExtension(CStr(e.Element(ns + "Name")), CStr(e.Element(ns + "LocalizedName")))).ToArray()
            End Using
        End Function

        ''' <summary>Asks the report server to render the report; an HTTP error is thrown as a WebException.</summary>
        Public Function Render(ByVal format As String, ByVal deviceInfo As String, ByRef mimeType As String, ByRef encoding As String, ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Dim query As New StringBuilder(Uri.EscapeUriString(ReportPath))
            query.Append("&rs:Command=Render&rs:Format=").Append(Uri.EscapeDataString(format))
            For Each p As ReportParameter In lParameters
                For Each v As String In p.Values
                    query.Append("&"c).Append(Uri.EscapeDataString(p.Name)).Append("="c).Append(Uri.EscapeDataString(v))
                Next
            Next
            Using client As WebClient = NewClient()
                Dim bytes As Byte() = client.DownloadData(ReportServerUrl.GetLeftPart(UriPartial.Path) & "?" & query.ToString())
                mimeType = client.ResponseHeaders(HttpResponseHeader.ContentType)
                encoding = ""
                fileNameExtension = ""
                streams = New String() {}
                warnings = New Warning() {}
                Return bytes
            End Using
        End Function

        Private Function NewClient() As WebClient
            Dim client As New WebClient
            If ReportServerCredentials.NetworkCredentials IsNot Nothing Then
                client.Credentials = ReportServerCredentials.NetworkCredentials
            Else
                client.UseDefaultCredentials = True
            End If
            Return client
        End Function
    End Class

    Public Class ReportViewer
        Implements IDisposable

        Public Property ProcessingMode As ProcessingMode = ProcessingMode.Local
        Public ReadOnly Property ServerReport As New ServerReport

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
