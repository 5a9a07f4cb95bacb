' Stand-in for nsoftware IPWorks Echo (an ECHO, RFC 862, client): only what 053's clsEcho uses, its BytesTransferred
' event; nothing here sends, so the event is not raised.
Namespace nsoftware.IPWorks

    Public Class Echo
        Public Event BytesTransferred(sender As Object, e As BytesTransferredEventArgs)
        Public Class BytesTransferredEventArgs
            Inherits EventArgs
            Public Property BytesTransferred As Long
        End Class
    End Class

End Namespace
