''' <summary>
''' Windows service host for dorrivel0. Its ServiceName is kept equal to
''' ServiceInstaller1.ServiceName in ProjectInstaller.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD10
    Inherits System.ServiceProcess.ServiceBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'UserService overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <STAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one NT Service may run within the same process. To add
        ' another service to this process, change the following line to
        ' create a second service object.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD10}

        ' Blocks until every service in the array has stopped.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'serviceFSTD10
        '
        Me.CanShutdown = True
        Me.ServiceName = "dorrivel0"

    End Sub

#End Region

    ''' <summary>
    ''' Startup arguments from the service manager are ignored.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        Service_OnStop()
    End Sub

    ''' <summary>
    ''' Called at system shutdown only because CanShutdown is set to True in InitializeComponent.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        Service_OnShutdown()
    End Sub

End Class
