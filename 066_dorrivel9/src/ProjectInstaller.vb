' Picks the service's run-as account at install time: OnBeforeInstall reads the "username" and
' "password" installer parameters and runs the service as that user when both are present,
' otherwise as LocalSystem.
Imports System.ComponentModel
Imports System.Configuration.Install
Public Class ProjectInstaller

    Public Sub New()
        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A missing key, or any failure reading it, yields an empty string, which OnBeforeInstall
    ''' treats as not supplied.
    ''' </summary>
    Private Function GetContextParameter(myKey As String) As String
        Try
            GetContextParameter = Context.Parameters(myKey).ToString
        Catch ex As Exception
            GetContextParameter = ""
        End Try
    End Function

    Protected Overrides Sub OnBeforeInstall(savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)

        Dim myUsername As String = GetContextParameter("username")
        Dim myPassword As String = GetContextParameter("password")

        ' Both values must be non-empty, so a username without a password still falls back to
        ' LocalSystem.
        If (myUsername <> "") And (myPassword <> "") Then
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.User
            ServiceProcessInstaller1.Username = myUsername
            ServiceProcessInstaller1.Password = myPassword
        Else
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.LocalSystem
        End If
    End Sub
End Class
