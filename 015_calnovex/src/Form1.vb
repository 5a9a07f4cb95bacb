Option Explicit On

Imports System.Configuration.Install
Imports System.ServiceProcess
Imports pluginTools
Imports System.Diagnostics

Partial Public Class ProjectInstaller

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A missing key makes the lookup yield Nothing, and ToString then throws. The catch turns that
    ''' into "", so absent and empty parameters read the same.
    ''' </summary>
    Private Function GetContextParameter(ByVal myKey As String) As String
        Try
            Return Context.Parameters(myKey).ToString
        Catch e As Exception
            Return ""
        End Try
    End Function

#Region "InstallLog"
    ''' <summary>
    ''' This runs before the child installers, so the account chosen here is the one the service is
    ''' registered with.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(savedState As IDictionary)
        MyBase.OnBeforeInstall(savedState)
        Dim username As String = GetContextParameter("username")
        Dim password As String = GetContextParameter("password")
        ' A missing or empty user name or password falls back to LocalSystem, so a user name alone
        ' never switches the account.
        If username <> "" And password <> "" Then
            ServiceProcessInstaller1.Account = ServiceAccount.User
            ServiceProcessInstaller1.Username = username
            ServiceProcessInstaller1.Password = password
        Else
            ServiceProcessInstaller1.Account = ServiceAccount.LocalSystem
        End If


    End Sub

#End Region

End Class

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD26
    Inherits System.ServiceProcess.ServiceBase

    'Service overrides dispose to clean up the component list.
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

    ' The main entry point for the process
    <STAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one NT Service may run within the same process. To add
        ' another service to this process, change the following line to
        ' create a second service object.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD26}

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
        'serviceFSTD26
        '
        Me.CanShutdown = True
        Me.ServiceName = "calnovex"

    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        Service_OnStop()
    End Sub

    ''' <summary>
    ''' This is only called because InitializeComponent sets CanShutdown to True.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        Service_OnShutdown()
    End Sub

End Class
