' Registers and runs a Windows service named "calvonex". The installer's constructor builds a
' process installer and a service installer that default to the LocalSystem account. Just before
' install, it switches to a user account when both "username" and "password" install parameters
' are given. The service class hands start, stop and shutdown notices to Service_OnStart,
' Service_OnStop and Service_OnShutdown, and Main runs one instance of it.
Imports System
Imports System.ServiceProcess
Imports System.Diagnostics
Imports System.ComponentModel
Imports System.Configuration.Install


''' <summary>
''' The RunInstaller attribute lets the install tools find and run this class.
''' </summary>
<RunInstaller(True)> Public Class ProjectInstaller
    Inherits Installer
    Private components As System.ComponentModel.IContainer


    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (Me.components Is Nothing) Then
                    Me.components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ServiceProcessInstaller1 = New System.ServiceProcess.ServiceProcessInstaller
        Me.ServiceInstaller1 = New System.ServiceProcess.ServiceInstaller
        '
        'ServiceProcessInstaller1
        '
        Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        Me.ServiceProcessInstaller1.Password = Nothing
        Me.ServiceProcessInstaller1.Username = Nothing
        '
        'ServiceInstaller1
        '
        Me.ServiceInstaller1.Description = "Obterel Daemon #29"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #29"
        Me.ServiceInstaller1.ServiceName = "calvonex"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub

    ''' <summary>
    ''' Returns the named install parameter, or "" when it is absent or reading it throws, so a
    ''' missing value and an empty one are treated alike.
    ''' </summary>
    Private Function GetContextParameter(ByVal myKey As String) As String
        Try
            GetContextParameter = Context.Parameters.Item(myKey).ToString
        Catch ex As Exception
            GetContextParameter = ""
        End Try
    End Function

    ''' <summary>
    ''' Runs before the service is registered, so the account set here replaces the LocalSystem
    ''' default from InitializeComponent.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)

        'get parameters
        Dim username = GetContextParameter("username")
        Dim password = GetContextParameter("password")


        ' Both values must be non-empty. For example, a username with no password keeps
        ' LocalSystem and ignores the username.
        If username <> "" And password <> "" Then
            'specify account
            Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.User
            Me.ServiceProcessInstaller1.Username = username
            Me.ServiceProcessInstaller1.Password = password
        Else
            'default login
            Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        End If

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub

End Class

''' <summary>
''' Its ServiceName, "calvonex", matches the name the installer registers for this service.
''' </summary>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Public Class serviceFSTD29
    Inherits System.ServiceProcess.ServiceBase
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows.Forms Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        'init the common code
        Service_OnStart()

    End Sub

    Protected Overrides Sub OnStop()
        'stop common code
        Service_OnStop()
    End Sub

    ''' <summary>
    ''' Windows calls this only because CanShutdown is set to True in InitializeComponent.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        'shutdown
        Service_OnShutdown()
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (Me.components Is Nothing) Then
                    Me.components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' The main entry point for the process
    <STAThread()> <System.Diagnostics.DebuggerNonUserCode()> Public Shared Sub Main()
        ' Run blocks while the service runs and returns after it stops.
        System.ServiceProcess.ServiceBase.Run(New System.ServiceProcess.ServiceBase() {New serviceFSTD29})
    End Sub

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'serviceFSTD29
        '
        Me.CanShutdown = True
        Me.ServiceName = "calvonex"

    End Sub

End Class
