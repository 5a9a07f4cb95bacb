Imports System.Windows.Forms

<Runtime.InteropServices.ComVisible(False)> Friend Class clsConfiguration

    ''' <summary>
    ''' Resolves to a Logging subfolder under the application's startup directory when each instance
    ''' is constructed.
    ''' </summary>
    Public Logdir As String = Application.StartupPath & "\Logging"
    Public ValidationServerOption As String = "LOCAL"
    Public RemoteLoginServerName As String = ""
    Public RemoteLoginServerPort As String = ""
    Public RemoteControlFileTransferPassword As String = ""

End Class
