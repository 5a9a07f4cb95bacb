Imports System.ComponentModel

''' <summary>
''' RunInstaller(True) lets InstallUtil find and run this installer from the assembly.
''' </summary>
<RunInstaller(True)> Public Class ProjectInstaller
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

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.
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
        Me.ServiceInstaller1.Description = "Obterel Daemon #02"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #02"
        Me.ServiceInstaller1.ServiceName = "quavinor2"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub
    Friend WithEvents ServiceProcessInstaller1 As ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As ServiceProcess.ServiceInstaller

    ''' <summary>
    ''' Returns "" when the key is absent or the context is missing, so callers test for "" instead
    ''' of catching.
    ''' </summary>
    Private Function GetContextParameter(myKey As String) As String
        Try
            GetContextParameter = Context.Parameters(myKey).ToString
        Catch ex As Exception
            GetContextParameter = ""
        End Try
    End Function

    ''' <summary>
    ''' The account is chosen here, before the base install registers the service, so the choice
    ''' takes effect.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)

        'check for user quiet install settings
        Dim myUsername As String = GetContextParameter("username")
        Dim myPassword As String = GetContextParameter("password")

        ' Both values are required; if either is missing the service runs as LocalSystem.
        If (myUsername <> "" And myPassword <> "") Then
            Me.ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.User
            Me.ServiceProcessInstaller1.Username = myUsername
            Me.ServiceProcessInstaller1.Password = myPassword
        Else
            Me.ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.LocalSystem
        End If

    End Sub


    Public Sub New()
        MyBase.New()
        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub
End Class
