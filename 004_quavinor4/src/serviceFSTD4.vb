<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD4
    Inherits System.ServiceProcess.ServiceBase

  Protected Overrides Sub OnStart(ByVal args() As String)
    modCommonDaemons.Service_OnStart()
  End Sub

  Protected Overrides Sub OnStop()
    modCommonDaemons.Service_OnStop()
  End Sub

  ''' <summary>
  ''' Windows calls this only because CanShutdown is True. Without it, the daemon gets no notice
  ''' when the machine shuts down.
  ''' </summary>
  Protected Overrides Sub OnShutdown()
    modCommonDaemons.Service_OnShutdown()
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

    ' The main entry point for the process
    <STAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' This instance uses the ServiceName set in InitializeComponent, which matches the name
        ' the installer registers.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD4}

        ' Blocks while the service runs. It only works when the service control manager launches
        ' the process.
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
        'serviceFSTD4
        '
        Me.CanShutdown = True
        Me.ServiceName = "quavinor4"

    End Sub

End Class
