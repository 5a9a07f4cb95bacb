''' <summary>
''' Uses ServiceName dorrivel7, the same name the installer registers. CanShutdown is True so that
''' OnShutdown runs when the machine shuts down.
''' </summary>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD17
    Inherits System.ServiceProcess.ServiceBase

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

    'Required by Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        'serviceFSTD
        Me.CanShutdown = True
        Me.ServiceName = "dorrivel7"

    End Sub

    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' The control manager waits for this call to return before treating the service as running, so
    ''' lengthy work in Service_OnStart delays the start or makes it time out.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)

        '-------------------------------------------------
        ' Additional initialization:
        '-------------------------------------------------
        Service_OnStart()

        '-------------------------------------------------

    End Sub

    Protected Overrides Sub OnStop()

        '-------------------------------------------------
        ' Additional shutdown:
        '-------------------------------------------------
        Service_OnStop()
        '-------------------------------------------------

    End Sub

    ''' <summary>
    ''' On machine shutdown this runs instead of OnStop.
    ''' </summary>
    Protected Overrides Sub OnShutdown()

        '-------------------------------------------------
        ' Additional shutdown:
        '-------------------------------------------------
        Service_OnShutdown()
        '-------------------------------------------------

    End Sub

    <STAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Shared Sub Main()

        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one NT Service may run within the same process.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD17}

        ' Blocks until every listed service has stopped, and works only when the service control
        ' manager launches the process.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)

    End Sub

End Class
