' Stand-in for nsoftware IPWorks Http: HTTP GET through the framework's HttpWebRequest.
Imports System.IO
Imports System.Net
Imports System.Text

Namespace nsoftware.IPWorks

    Public Enum HttpFollowRedirects
        frNever = 0
        frAlways = 1
    End Enum

    Public Class HttpStartTransferEventArgs
        Inherits EventArgs
    End Class
    Public Class HttpEndTransferEventArgs
        Inherits EventArgs
    End Class
    Public Class HttpErrorEventArgs
        Inherits EventArgs
        Public Property Description As String
    End Class

    Public Class Http
        Implements IDisposable
        Public Event OnStartTransfer(sender As Object, e As HttpStartTransferEventArgs)
        Public Event OnEndTransfer(sender As Object, e As HttpEndTransferEventArgs)
        Public Event OnError(sender As Object, e As HttpErrorEventArgs)
        Private ReadOnly _config As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property FollowRedirects As HttpFollowRedirects = HttpFollowRedirects.frNever
        ''' <summary>Most bytes kept in TransferredData (0: all).</summary>
        Public Property TransferredDataLimit As Long
        ''' <summary>Seconds (0: none).</summary>
        Public Property Timeout As Integer = 60
        Public ReadOnly Property TransferredData As String = ""

        Public Function Config(setting As String) As String
            Dim i As Integer = setting.IndexOf("="c)
            If i < 0 Then Return If(_config.ContainsKey(setting), _config(setting), "")
            _config(setting.Substring(0, i).Trim()) = setting.Substring(i + 1).Trim()
            Return ""
        End Function

        ''' <summary>Fetches url; a status of 400 or above fails with the server's status line.</summary>
        Public Sub [Get](url As String)
            _TransferredData = ""
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            request.AllowAutoRedirect = FollowRedirects = HttpFollowRedirects.frAlways
            If Timeout > 0 Then request.Timeout = Timeout * 1000 : request.ReadWriteTimeout = Timeout * 1000
            Dim response As HttpWebResponse
            Try
                response = CType(request.GetResponse(), HttpWebResponse)
            Catch ex As WebException When ex.Response IsNot Nothing
                Dim failed As HttpWebResponse = CType(ex.Response, HttpWebResponse)
                Dim text As String = CInt(failed.StatusCode) & " " & failed.StatusDescription
                failed.Close()
                Throw New WebException(text, ex, ex.Status, Nothing)
            End Try
            Using response
                RaiseEvent OnStartTransfer(Me, New HttpStartTransferEventArgs)
                Using body As Stream = response.GetResponseStream(), buffer As New MemoryStream
                    body.CopyTo(buffer)
                    Dim bytes As Byte() = buffer.ToArray()
                    If TransferredDataLimit > 0 AndAlso bytes.Length > TransferredDataLimit Then Array.Resize(bytes, CInt(TransferredDataLimit))
                    ' the charset the server names, else UTF-8
                    Dim enc As Encoding = Encoding.UTF8
                    Dim i As Integer = If(response.ContentType, "").ToLower().IndexOf("charset=")
                    Try
                        If i >= 0 Then enc = Encoding.GetEncoding(response.ContentType.Substring(i + 8).Split(";"c)(0).Trim(""""c, " "c))
                    Catch ex As ArgumentException
                    End Try
                    _TransferredData = enc.GetString(bytes)
                End Using
                RaiseEvent OnEndTransfer(Me, New HttpEndTransferEventArgs)
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
