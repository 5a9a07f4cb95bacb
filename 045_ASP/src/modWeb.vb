' The decompiled page classes (045_ASP/pages, AppPages.dll) read the hidden-string accessors kept here.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("AppPages")>

' The MIME type lookup that the ticket and payment-analyze downloads call, kept by the file manager.
Friend Module modWeb

    Friend Function GetMimeType(ByVal extension As String) As String
        Return FileManager.GetMimeType(extension)
    End Function

End Module
