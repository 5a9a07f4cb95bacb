''' <summary>
''' Plain holder for a local path string, a last-modified date and a content length.
''' </summary>
Public Class clsGetURL
    Property WeblogLocal As String
    Property lastModified As Date
    Property contentLength As Long
End Class
