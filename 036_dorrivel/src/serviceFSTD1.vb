''' <summary>
''' ServiceName set in InitializeComponent must stay equal to ServiceInstaller1.ServiceName in
''' ProjectInstaller, "dorrivel", because that is the name the service is registered under.
''' </summary>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD1
    Inherits System.ServiceProcess.ServiceBase

#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()

        ' This call is required by the Component Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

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

        ' More than one NT Service may run within the same process. To add
        ' another service to this process, change the following line to
        ' create a second service object.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD1}

        ' Blocks until every service in the array has stopped, and the process ends when it
        ' returns.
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
        ' serviceFSTD1
        '
        Me.CanShutdown = True
        Me.ServiceName = "dorrivel"

    End Sub

#End Region

    Protected Overrides Sub OnStart(ByVal args() As String)
        ' Start the daemon. The service will not run until this method returns
        ' if it is started without "net start" command
        Service_OnStart()

    End Sub

    Protected Overrides Sub OnStop()
        ' Tear down the daemon when the service stops.
        Service_OnStop()
    End Sub
    ''' <summary>
    ''' Called only because CanShutdown is True, so a system shutdown runs Service_OnShutdown rather
    ''' than Service_OnStop.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        ' Executed when the system shuts down.
        Service_OnShutdown()
    End Sub

End Class
