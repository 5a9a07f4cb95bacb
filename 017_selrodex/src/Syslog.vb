Imports System.ServiceProcess
Imports System.Runtime.InteropServices

Public Class Syslog
    Inherits System.ServiceProcess.ServiceBase
#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()

        ' This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'The service overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' The main entry point for the process
    <MTAThread()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ServicesToRun = New System.ServiceProcess.ServiceBase() {New Syslog}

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
        ' Syslog
        ' 
        Me.CanShutdown = True
        Me.ServiceName = "selrodex"

    End Sub

#End Region

    Protected Overrides Sub OnStart(ByVal args() As String)

        ' OnStart has to return promptly, so the server runs on its own thread.
        Dim gthread = New System.Threading.Thread(AddressOf StartServer)
        ' A background thread does not keep the process alive.
        gthread.IsBackground = True
        gthread.Priority = Threading.ThreadPriority.Normal
        gthread.Start()

    End Sub

    Protected Overrides Sub OnStop()

        gRunning = False

        ' Blocks until the server thread sets gStopped; with no timeout, OnStop returns only after
        ' that.
        While gStopped = False

            gRunning = False
            Threading.Thread.Sleep(50)

        End While

        Log("Syslog Daemon stopped", LogMessageEnum.eNormal)

    End Sub

    Protected Overrides Sub OnShutdown()

        MyBase.OnShutdown()

        gRunning = False

        ' Shutdown does not call OnStop, so the same stop sequence is repeated here; it only runs
        ' because CanShutdown is True.
        While gStopped = False

            gRunning = False
            Threading.Thread.Sleep(50)

        End While

        Log("Syslog Daemon stopped", LogMessageEnum.eNormal)

    End Sub

End Class
