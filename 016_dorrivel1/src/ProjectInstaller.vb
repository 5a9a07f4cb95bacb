' Registers the program as a Windows service for the install framework. The designer setup names
' the service, sets two services it depends on, and defaults it to the LocalSystem account. Just
' before installation, a username and password from the install context can switch it to run under
' that user account instead.
Imports System
Imports System.ComponentModel
Imports System.Collections
Imports System.Configuration.Install
Imports System.ServiceProcess

<RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    Public Sub New()
        MyBase.New()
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
        Me.ServiceInstaller1.Description = "Obterel Daemon #11"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #11"
        Me.ServiceInstaller1.ServiceName = "dorrivel1"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub

    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    ''' <summary>
    ''' A missing key gives Nothing, whose ToString throws; the catch turns that and any other
    ''' failure into an empty string, so callers only test for empty.
    ''' </summary>
    Private Function GetContextParameter(ByVal myKey As String) As String
        Try
            Return Context.Parameters(myKey).ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Account settings changed here still apply, because the child installers run after this step.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(ByVal savedState As IDictionary)
        MyBase.OnBeforeInstall(savedState)

        ' hole die Parameter aus AssemblyName.exe.InstallLog
        Dim myUsername As String = GetContextParameter("username")
        Dim myPassword As String = GetContextParameter("password")

        ' Both values must be non-empty; supplying only one falls back to LocalSystem.
        If myUsername <> "" And myPassword <> "" Then
            Me.ServiceProcessInstaller1.Account = ServiceAccount.User
            Me.ServiceProcessInstaller1.Username = myUsername
            Me.ServiceProcessInstaller1.Password = myPassword
        Else
            ' kein Account angegeben? Dann LocalSystem
            Me.ServiceProcessInstaller1.Account = ServiceAccount.LocalSystem
        End If
    End Sub ' OnBeforeInstall
End Class
