' Extends the IPWorks Echo component so each BytesTransferred event stores its byte count in a
' shared field that all instances overwrite, logging any failure as an error.
Imports nsoftware.IPWorks

Public Class clsEcho
    Inherits nsoftware.IPWorks.Echo
    Public Shared byteReceived As Integer

    Private Sub OnBytesTransferredHandler(ByVal sender As Object, ByVal e As Echo.BytesTransferredEventArgs) Handles MyClass.BytesTransferred
        Try
            byteReceived = e.BytesTransferred
        Catch ex As Exception
            LogMessage(">>> ERROR in OnBytesTransferredHandler: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Class
