''' <summary>
''' Records a daemon instance and whether a user session has it in use.
''' </summary>
<Runtime.InteropServices.ComVisible(False)> Friend Class clsDaemon

    Public Instance As String = ""
    Public inUse As Boolean = False
    Public Username As String = ""
    Public SessionID As String = ""


End Class
