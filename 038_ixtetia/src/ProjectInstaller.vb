''' <summary>
''' Registers a Windows service named ixtetia, which depends on RpcSs and LanmanWorkstation and by
''' default runs under LocalSystem. Before installing, it reads optional username and password
''' install parameters and runs the service under that user account only when both are supplied.
''' </summary>
<System.ComponentModel.RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    Public Sub New()
        InitializeComponent()
    End Sub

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Me.ServiceInstaller1.Description = "Obterel Daemon #05"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #05"
        Me.ServiceInstaller1.ServiceName = "ixtetia"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub
    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    Private Function GetContextParameter(myKey As String) As String
        Try
            ' If the key is missing or the lookup fails, the exception is caught and an empty
            ' string is returned, which OnBeforeInstall treats as not supplied.
            GetContextParameter = Context.Parameters.Item(myKey).ToString()
        Catch ex As Exception
            GetContextParameter = ""
        End Try
    End Function


    Protected Overrides Sub OnBeforeInstall(savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)
        Dim myUsername As String = GetContextParameter("username")
        Dim myPassword As String = GetContextParameter("password")
        ' Both values must be non-empty. For example, a username given with no password still
        ' installs under LocalSystem.
        If myUsername <> "" And myPassword <> "" Then
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.User
            ServiceProcessInstaller1.Username = myUsername
            ServiceProcessInstaller1.Password = myPassword
        Else
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.LocalSystem
        End If
    End Sub


End Class
