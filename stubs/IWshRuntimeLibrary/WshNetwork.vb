' Stand-in for the Windows Script Host network object (WScript.Network): there is no Windows networking here, so a connection is a record of this process, kept until it is removed.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

<ProgId("WScript.Network")>
Public Class WshNetwork

    ' local name ("Z:"), or the UNC path of a connection without a drive letter -> UNC path
    Private Shared ReadOnly Connections As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Connects RemoteName (\\server\share), as LocalName when one is given, else without a drive letter.</summary>
    Public Sub MapNetworkDrive(ByVal LocalName As String, ByVal RemoteName As String, Optional ByRef UpdateProfile As Object = Nothing, Optional ByRef UserName As Object = Nothing, Optional ByRef Password As Object = Nothing)
        If Not Regex.IsMatch(RemoteName, "^\\\\[^\\]+\\[^\\]+") Then Throw New COMException("The network name cannot be found.", &H80070043)
        If LocalName <> "" AndAlso Not Regex.IsMatch(LocalName, "^[A-Za-z]:$") Then Throw New COMException("The specified device name is invalid.", &H800704B0)
        Dim sKey As String = If(LocalName <> "", LocalName, RemoteName)
        SyncLock Connections
            If Connections.ContainsKey(sKey) Then Throw New COMException("The local device name is already in use.", &H80070055)
            Connections.Add(sKey, RemoteName)
        End SyncLock
    End Sub

    ''' <summary>Removes the connection of a drive letter, or one made to a UNC path without a drive letter.</summary>
    Public Sub RemoveNetworkDrive(ByVal Name As String, Optional ByRef Force As Object = Nothing, Optional ByRef UpdateProfile As Object = Nothing)
        SyncLock Connections
            If Not Connections.Remove(Name) Then Throw New COMException("This network connection does not exist.", &H800708CA)
        End SyncLock
    End Sub

End Class
