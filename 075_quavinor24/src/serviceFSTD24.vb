Imports System.ServiceProcess

''' <summary>
''' ServiceName here must match the installer's ServiceName, or the control manager cannot tie this
''' process to the registered service.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD24
    Inherits System.ServiceProcess.ServiceBase

#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'UserService overrides dispose to clean up the component list.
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

    'The main entry point for the process
    <STAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        'More than one NT Service may run within the same process.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD24}

        ' Blocks until every listed service has stopped.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'serviceFSTD24
        '
        Me.CanShutdown = True
        Me.ServiceName = "quavinor24"

    End Sub

#End Region

    Protected Overrides Sub OnStart(ByVal args() As String)
        modCommonDaemons.Service_OnStart()

    End Sub

    Protected Overrides Sub OnStop()
        modCommonDaemons.Service_OnStop()

    End Sub

    ''' <summary>
    ''' Called only because CanShutdown is True; at system shutdown OnStop is not called, so this is
    ''' the only stop path then.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        modCommonDaemons.Service_OnShutdown()

    End Sub


End Class
