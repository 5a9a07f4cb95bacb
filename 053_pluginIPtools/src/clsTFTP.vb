' Extends the IPWorks Tftp component the same way: each BytesTransferred event overwrites one
' shared byte count, and a failure is logged as an error.
Imports nsoftware.IPWorks

Public Class clsTFTP
    Inherits Tftp
    Public Shared byteReceived As Integer

    Private Sub OnBytesTransferredHandler(ByVal sender As Object, ByVal e As Tftp.BytesTransferredEventArgs) Handles MyClass.BytesTransferred
        Try
            byteReceived = e.BytesTransferred
        Catch ex As Exception
            LogMessage(">>> ERROR in OnBytesTransferredHandler: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Class
