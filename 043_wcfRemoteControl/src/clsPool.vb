''' <summary>
''' Describes a named daemon pool, its layout and label strings, its setup and cleaning flags, and
''' which user session has it in use.
''' </summary>
<Runtime.InteropServices.ComVisible(False)> Friend Class clsPool

    Public varName As String = ""
    Public varDaemons As String = ""
    Public varClean As Boolean = False
    Public varRootPosition As String = ""
    Public varDaemonPositions As String = ""
    Public varDaemonLabels As String = ""
    Public varInitialized As Boolean = False
    Public inUse As Boolean = False
    Public Username As String = ""
    Public SessionID As String = ""

End Class
