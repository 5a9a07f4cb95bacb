Imports System.Security.Cryptography
Imports System.ServiceModel

<Runtime.InteropServices.ComVisible(False)> Friend Class clsClient

    ''' <summary>
    ''' Runs once for each new instance, so every client gets its own value from GetUniqueKey.
    ''' </summary>
    Public SessionID As String = GetUniqueKey()
    Public clientComputer As String
    Public Account As clsUserRights = Nothing
    Public LogFile As String = ""
    Public logSize As Long = 0
    ''' <summary>
    ''' Starts at the moment the instance is created.
    ''' </summary>
    Public lastActivity As Date = Date.Now

End Class
