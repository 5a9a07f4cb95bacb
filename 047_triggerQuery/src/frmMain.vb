' Shared remote-server fields; comClass.RemoteServer sets lRemoteServer and serverSessionID,
' defaulting to localhost.
Imports System.Net.Sockets

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    Friend Shared server As Object = Nothing
    Friend Shared lRemoteServer As String = "localhost"
    Friend Shared serverSessionID As String = ""

End Class
