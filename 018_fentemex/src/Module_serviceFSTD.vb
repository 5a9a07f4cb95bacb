Imports System.ServiceProcess
Imports System.ComponentModel
Imports System.Configuration.Install

''' <summary>
''' RunInstaller(True) lets InstallUtil find this installer and run it during install.
''' </summary>
<System.ComponentModel.RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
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
        Me.ServiceInstaller1.Description = "Obterel Daemon #25"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #25"
        Me.ServiceInstaller1.ServiceName = "fentemex"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub
    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    Private Function GetContextParameter(ByVal myKey As String) As String
        ' check Command Line /key="value" pairs.
        Dim retValue As String
        Try
            ' A key that was not passed yields Nothing, so ToString throws. The catch turns that
            ' into an empty string, which the caller treats as absent.
            retValue = Context.Parameters(myKey).ToString()
        Catch ex As Exception
            retValue = ""
        End Try
        Return retValue
    End Function

    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)
        Dim uname As String = GetContextParameter("username")
        Dim pword As String = GetContextParameter("password")
        ' Both values must be non-empty to switch to a user account. If only one is supplied, the
        ' service keeps LocalSystem. The values come from install command-line pairs such as
        ' /username=... /password=...
        If uname <> "" And pword <> "" Then
            Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.User
            Me.ServiceProcessInstaller1.Username = uname
            Me.ServiceProcessInstaller1.Password = pword
        Else
            Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        End If
    End Sub

End Class

''' <summary>
''' ServiceName here must match the installer's ServiceName "fentemex", or the installed service will
''' not map to this class.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD25
    Inherits System.ServiceProcess.ServiceBase

#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'UserService overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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

    ' The main entry point for the process
    <System.STAThread(), System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one NT Service may run within the same process. To add
        ' another service to this process, change the following line to
        ' create a second service object. For example,
        '
        '   ServicesToRun = New System.ServiceProcess.ServiceBase () {New Service1, New MySecondUserService}
        '
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD25()}

        ' Blocks, handing control to the Service Control Manager until every service in the array
        ' has stopped.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'serviceFSTD25
        '
        Me.CanShutdown = True
        Me.ServiceName = "fentemex"

    End Sub

#End Region


    ''' <summary>
    ''' Start arguments are ignored; startup is delegated to the shared daemon routine.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        modCommonDaemons.Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        modCommonDaemons.Service_OnStop()
    End Sub

    ''' <summary>
    ''' This runs at system shutdown only because InitializeComponent sets CanShutdown to True.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        modCommonDaemons.Service_OnShutdown()
    End Sub

End Class
