' Holds one error record, linking an error ID and timestamp to a workflow, command, message and
' log file.
Imports System.Runtime.InteropServices
<ComVisible(False)>
Class clsErrorList
    Public ErrorID As String = ""
    Public Timestamp As String = ""
    Public WorkflowName As String = ""
    Public Command As String = ""
    Public ErrorMessage As String = ""
    Public Logfile As String = ""
End Class
