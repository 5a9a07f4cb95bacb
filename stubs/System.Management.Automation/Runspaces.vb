' Stand-in for Windows PowerShell remoting (System.Management.Automation): no PowerShell engine and no WinRM here; a remote runspace posts each command with its parameters as JSON to the connection URI (Basic credentials) and reads back JSON output objects, or the error text of a failed request.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Web.Script.Serialization

Namespace System.Management.Automation

    Public NotInheritable Class PSCredential
        Public Sub New(userName As String, password As SecureString)
            Me.UserName = userName
            Me.Password = password
        End Sub
        Public ReadOnly Property UserName As String
        Public ReadOnly Property Password As SecureString
    End Class

    Public Class ErrorRecord
        Public Sub New(exception As Exception)
            Me.Exception = exception
        End Sub
        Public ReadOnly Property Exception As Exception
    End Class

    Public Class PSPropertyInfo
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class PSObject
        Public ReadOnly Property Properties As New Dictionary(Of String, PSPropertyInfo)(StringComparer.OrdinalIgnoreCase)
    End Class

End Namespace

Namespace System.Management.Automation.Runspaces

    Public Enum AuthenticationMechanism
        [Default] = 0
        Basic = 1
        Negotiate = 2
        Kerberos = 5
    End Enum

    Public MustInherit Class RunspaceConnectionInfo
    End Class

    Public NotInheritable Class WSManConnectionInfo
        Inherits RunspaceConnectionInfo
        Public Sub New(uri As Uri, shellUri As String, credential As PSCredential)
            ConnectionUri = uri
            Me.ShellUri = shellUri
            Me.Credential = credential
        End Sub
        Public ReadOnly Property ConnectionUri As Uri
        Public ReadOnly Property ShellUri As String
        Public ReadOnly Property Credential As PSCredential
        Public Property AuthenticationMechanism As AuthenticationMechanism = AuthenticationMechanism.Default
    End Class

    Public NotInheritable Class RunspaceFactory
        Public Shared Function CreateRunspace(connectionInfo As RunspaceConnectionInfo) As Runspace
            Return New Runspace(CType(connectionInfo, WSManConnectionInfo))
        End Function
    End Class

    Public Class Runspace
        Implements IDisposable
        Friend ReadOnly Connection As WSManConnectionInfo
        Private _open As Boolean

        Friend Sub New(connection As WSManConnectionInfo)
            Me.Connection = connection
        End Sub

        ''' <summary>Checks the endpoint answers and takes the credentials (an empty command list).</summary>
        Public Sub Open()
            Post(New Dictionary(Of String, Object) From {{"shell", Connection.ShellUri}, {"command", ""}})
            _open = True
        End Sub

        Public Function CreatePipeline() As Pipeline
            If Not _open Then Throw New InvalidOperationException("The runspace is not open.")
            Return New Pipeline(Me)
        End Function

        ''' <summary>Posts a request; a 401 fails like a refused remote connection, other failures come back as the error text.</summary>
        Friend Function Post(body As Dictionary(Of String, Object)) As String
            Dim request As HttpWebRequest = CType(WebRequest.Create(Connection.ConnectionUri), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/json"
            If Connection.Credential IsNot Nothing AndAlso Connection.AuthenticationMechanism <> AuthenticationMechanism.Kerberos Then
                Dim password As String = Runtime.InteropServices.Marshal.PtrToStringUni(Runtime.InteropServices.Marshal.SecureStringToGlobalAllocUnicode(Connection.Credential.Password))
                request.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(Connection.Credential.UserName & ":" & password))
            Else
                request.UseDefaultCredentials = True
            End If
            Dim data As Byte() = Encoding.UTF8.GetBytes(New JavaScriptSerializer().Serialize(body))
            Using s As Stream = request.GetRequestStream()
                s.Write(data, 0, data.Length)
            End Using
            Try
                Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            Catch ex As WebException When ex.Response IsNot Nothing AndAlso CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.Unauthorized
                Throw New Exception("Connecting to remote server " & Connection.ConnectionUri.Host & " failed with the following error message : Access is denied.", ex)
            End Try
        End Function

        Public Sub Close()
            _open = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class CommandParameter
        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
    End Class

    Public NotInheritable Class CommandParameterCollection
        Inherits Collection(Of CommandParameter)
        Public Overloads Sub Add(name As String, value As Object)
            Add(New CommandParameter(name, value))
        End Sub
    End Class

    Public NotInheritable Class Command
        Public Sub New(command As String)
            CommandText = command
        End Sub
        Public ReadOnly Property CommandText As String
        Public ReadOnly Property Parameters As New CommandParameterCollection
    End Class

    Public NotInheritable Class CommandCollection
        Inherits Collection(Of Command)
    End Class

    ''' <summary>The error records of the last Invoke, read one at a time.</summary>
    Public Class PipelineReader(Of T)
        Friend ReadOnly Items As New Queue(Of T)
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function Read() As T
            Return If(Items.Count > 0, Items.Dequeue(), Nothing)
        End Function
    End Class

    Public Class Pipeline
        Implements IDisposable
        Private ReadOnly _runspace As Runspace
        Public ReadOnly Property Commands As New CommandCollection
        Public ReadOnly Property [Error] As New PipelineReader(Of Object)

        Friend Sub New(runspace As Runspace)
            _runspace = runspace
        End Sub

        ''' <summary>Runs each command on the endpoint; a failed one leaves its error record in Error.</summary>
        Public Function Invoke() As Collection(Of PSObject)
            Dim output As New Collection(Of PSObject)
            For Each c As Command In Commands
                Dim parameters As New Dictionary(Of String, Object)
                For Each p As CommandParameter In c.Parameters
                    parameters(p.Name) = If(TypeOf p.Value Is SecureString, "********", p.Value)
                Next
                Try
                    Dim reply As Object = New JavaScriptSerializer().DeserializeObject(_runspace.Post(New Dictionary(Of String, Object) From {{"shell", _runspace.Connection.ShellUri}, {"command", c.CommandText}, {"parameters", parameters}}))
                    For Each item As Object In If(TryCast(reply, Object()), New Object() {})
                        Dim o As New PSObject
                        For Each kv As KeyValuePair(Of String, Object) In CType(item, Dictionary(Of String, Object))
                            o.Properties(kv.Key) = New PSPropertyInfo With {.Name = kv.Key, .Value = kv.Value}
                        Next
                        output.Add(o)
                    Next
                Catch ex As WebException When ex.Response IsNot Nothing
                    Using reader As New StreamReader(ex.Response.GetResponseStream())
                        [Error].Items.Enqueue(New ErrorRecord(New Exception(reader.ReadToEnd().Trim())))
                    End Using
                End Try
            Next
            Return output
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
