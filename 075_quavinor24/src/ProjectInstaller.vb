' Registers the Windows service named quavinor24, and the installer tool runs it because of the
' RunInstaller attribute. The constructor builds a process installer and a service installer that
' default to LocalSystem and depend on RpcSs and LanmanWorkstation. Just before installing, the
' install-time username and password parameters may switch the process to a user account.
Imports System.ServiceProcess

<System.ComponentModel.RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ServiceProcessInstaller1 = New System.ServiceProcess.ServiceProcessInstaller()
        Me.ServiceInstaller1 = New System.ServiceProcess.ServiceInstaller()
        '
        'ServiceProcessInstaller1
        '
        Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        Me.ServiceProcessInstaller1.Password = Nothing
        Me.ServiceProcessInstaller1.Username = Nothing
        '
        'ServiceInstaller1
        '
        Me.ServiceInstaller1.Description = "Obterel Daemon #24"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #24"
        Me.ServiceInstaller1.ServiceName = "quavinor24"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub

    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    Private Function GetContextParameter(ByVal myKey As String) As String
        Try
            ' A key that is absent from the parameters yields Nothing, so ToString throws, and the
            ' catch turns that, like any other failure, into an empty string.
            Return Context.Parameters(myKey).ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)

        Dim username As String = GetContextParameter("username")
        Dim password As String = GetContextParameter("password")

        ' Both values must be non-empty, so a username given with an empty password falls back to
        ' LocalSystem.
        If username <> "" And password <> "" Then

            ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.User
            ServiceProcessInstaller1.Username = username
            ServiceProcessInstaller1.Password = password
        Else
            ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

End Class
