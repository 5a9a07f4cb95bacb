' Plain stand-in for the remote-desktop client control this window hosted: it tries the server's RDP port, and no RDP logon can be made here.
Imports System.Net.Sockets

''' <summary>
''' GetRDPstatus fills server, port, username, password and serverType, shows the window and pumps
''' messages until bDone; myRDPstatus then holds "LoginOK", "AuthenticationFailed" or another
''' status, which is logged.
''' </summary>
Public Class frmRDPstatus

    Friend server As String = ""
    Friend port As String = "3389"
    Friend username As String = ""
    Friend password As String = ""
    Friend serverType As String = ""

    Friend myRDPstatus As String = ""
    Friend bDone As Boolean = False

    Private Sub frmRDPstatus_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            lblStatus.Text = "Connecting to " & server & ":" & port & " ....."
            lblStatus.Refresh()

            Using client As New TcpClient
                If Not client.ConnectAsync(server, Integer.Parse(port)).Wait(10000) Then
                    myRDPstatus = "ConnectionTimeout"
                    Exit Sub
                End If
            End Using

            ' The server answers on its RDP port, but without the remote-desktop client no logon
            ' is tried.
            myRDPstatus = "NoRDPClient"
        Catch ex As Exception
            myRDPstatus = "ConnectionFailed: " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message)
        Finally
            bDone = True
        End Try
    End Sub

End Class
