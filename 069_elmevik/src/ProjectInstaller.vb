Imports System.ComponentModel

Partial Public Class ProjectInstaller
    Private Function GetContextParameter(ByVal myKey As String) As String
        Try
            ' An absent key gives Nothing, so ToString throws and the catch turns it into an empty
            ' string.
            Return Context.Parameters(myKey).ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)
        'if username is not empty add it to serviceprocessinstaller1   
        Dim strUsername As String = GetContextParameter("username")
        Dim strPassword As String = GetContextParameter("password")
        ' A user account needs both values non-empty; either one missing falls back to
        ' LocalSystem.
        If strUsername <> "" And strPassword <> "" Then
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.User
            ServiceProcessInstaller1.Username = strUsername
            ServiceProcessInstaller1.Password = strPassword
        Else
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.LocalSystem
        End If
    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

End Class
