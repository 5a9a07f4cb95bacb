' Registers this program as a Windows service at install time: the constructor builds a process
' installer and a service installer and adds both to Installers, and OnBeforeInstall picks the run
' account from the install context just before installation. Supplying both username and password
' as install parameters makes the service run as that user; otherwise it runs as LocalSystem.
Imports System.Configuration.Install
Imports System.ServiceProcess

<System.ComponentModel.RunInstallerAttribute(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.ServiceInstaller1.Description = "Obterel Daemon #10"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #10"
        Me.ServiceInstaller1.ServiceName = "dorrivel0"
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
            ' A missing key gives Nothing, so ToString throws and the catch returns an empty
            ' string, which OnBeforeInstall treats as not supplied.
            GetContextParameter = Context.Parameters.Item(myKey).ToString
        Catch ex As Exception
            GetContextParameter = ""
        End Try
    End Function

    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)
        Dim myUsername As String = GetContextParameter("username")
        Dim myPassword As String = GetContextParameter("password")
        ' Both values must be non-empty; a username without a password falls back to LocalSystem.
        If myUsername <> "" And myPassword <> "" Then
            ServiceProcessInstaller1.Account = ServiceAccount.User
            ServiceProcessInstaller1.Username = myUsername
            ServiceProcessInstaller1.Password = myPassword
        Else
            ServiceProcessInstaller1.Account = ServiceAccount.LocalSystem
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

End Class
