' Configures which account the service runs under at install time. Before installing, it reads the
' username and password install parameters. If both are non-empty, the service runs as that user;
' otherwise it runs as LocalSystem.
Imports System.ComponentModel
Imports System.Configuration.Install

Public Class ProjectInstaller

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    Private Function GetContextParameter(myKey As String) As String

        Try
            ' A missing key makes Parameters return Nothing, so ToString throws and the Catch
            ' turns that into an empty string.
            Return Me.Context.Parameters(myKey).ToString()
        Catch e As Exception
            GetContextParameter = ""
        End Try

    End Function

    Protected Overrides Sub OnBeforeInstall(savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)
        Dim runAsUser As String
        Dim runAsPassword As String
        runAsUser = GetContextParameter("username")
        runAsPassword = GetContextParameter("password")
        If runAsUser <> "" And runAsPassword <> "" Then
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.User
            ServiceProcessInstaller1.Username = runAsUser
            ServiceProcessInstaller1.Password = runAsPassword
        Else
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.LocalSystem
        End If
    End Sub

End Class
