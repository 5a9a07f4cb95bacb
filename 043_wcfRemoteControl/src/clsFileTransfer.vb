''' <summary>
''' Describes one file transfer: file path, remote IP and status text.
''' </summary>
<Runtime.InteropServices.ComVisible(False)> Friend Class clsFileTransfer
    Public strFilePath As String = ""
    Public strRemoteIP As String = ""
    Public strStatus As String = ""
End Class
