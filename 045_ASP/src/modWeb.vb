' The MIME type lookup that the ticket and payment-analyze downloads call, kept by the file manager.
Friend Module modWeb

    Friend Function GetMimeType(ByVal extension As String) As String
        Return FileManager.GetMimeType(extension)
    End Function

End Module
