Imports System.ServiceProcess

''' <summary>
''' Each control request is handed to the shared routines in modCommonDaemons, so this class holds
''' no worker logic.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class serviceFSTD13
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Start parameters in args are not passed on.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        modCommonDaemons.Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        modCommonDaemons.Service_OnStop()
    End Sub

    ''' <summary>
    ''' Called only when CanShutdown is True; at system shutdown OnStop is not called.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        modCommonDaemons.Service_OnShutdown()
    End Sub

    'UserService overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.STAThread()>
    <System.Diagnostics.DebuggerNonUserCode()>
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one NT Service may run within the same process.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD13}

        ' Blocks until every service in the array has stopped.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        '
        'serviceFSTD13
        '
        Me.CanShutdown = True
        Me.ServiceName = "elvetix"

    End Sub

End Class
