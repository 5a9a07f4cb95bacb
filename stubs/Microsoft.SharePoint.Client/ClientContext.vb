' Stand-in for the SharePoint client object model (CSOM): File.OpenBinaryDirect is a plain HTTP GET; no SharePoint Online sign-in and no client.svc query service here.
Imports System.Net

Namespace Microsoft.SharePoint.Client

    Public Class ClientContext
        Implements IDisposable

        Public ReadOnly Property Url As String
        Public Property Credentials As ICredentials

        Public Sub New(ByVal webFullUrl As String)
            Url = webFullUrl
        End Sub

        Public Sub Load(Of T)(ByVal clientObject As T)
        End Sub

        ''' <summary>The client.svc query service is not available: every query is refused.</summary>
        Public Sub ExecuteQuery()
            Throw New NotSupportedException("The SharePoint client object model query service is not available.")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>SharePoint Online sign-in: not available here, so no authentication cookie is ever issued.</summary>
    Public Class SharePointOnlineCredentials
        Implements ICredentials

        Public ReadOnly Property UserName As String

        Public Sub New(ByVal username As String, ByVal password As System.Security.SecureString)
            UserName = username
        End Sub

        Public Function GetAuthenticationCookie(ByVal url As Uri) As String
            Return Nothing
        End Function

        Public Function GetCredential(ByVal uri As Uri, ByVal authType As String) As NetworkCredential Implements ICredentials.GetCredential
            Return Nothing
        End Function
    End Class

    Public Class FileInformation
        Public Property Stream As IO.Stream
    End Class

    Public Class File

        ''' <summary>GETs the file at serverRelativeUrl on the context's host with the context's credentials.</summary>
        Public Shared Function OpenBinaryDirect(ByVal context As ClientContext, ByVal serverRelativeUrl As String) As FileInformation
            Dim request As HttpWebRequest = CType(WebRequest.Create(New Uri(New Uri(context.Url), serverRelativeUrl)), HttpWebRequest)
            request.Credentials = context.Credentials
            Dim content As New IO.MemoryStream
            Using response As WebResponse = request.GetResponse(), body As IO.Stream = response.GetResponseStream()
                body.CopyTo(content)
            End Using
            content.Position = 0
            Return New FileInformation With {.Stream = content}
        End Function
    End Class

End Namespace
