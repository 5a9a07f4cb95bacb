Imports System.ComponentModel
Imports System.ServiceProcess
Imports System.Configuration.Install
Imports System.Threading


<System.ComponentModel.RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Installer overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ServiceProcessInstaller1 = New System.ServiceProcess.ServiceProcessInstaller()
        Me.ServiceInstaller1 = New System.ServiceProcess.ServiceInstaller()
        '
        'ServiceProcessInstaller1
        '
        Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        Me.ServiceProcessInstaller1.Password = Nothing
        Me.ServiceProcessInstaller1.Username = Nothing
        '
        'ServiceInstaller1
        '
        Me.ServiceInstaller1.Description = "Obterel Supervisor"
        Me.ServiceInstaller1.DisplayName = "Obterel Supervisor"
        Me.ServiceInstaller1.ServiceName = "tellarel"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        Me.ServiceInstaller1.StartType = System.ServiceProcess.ServiceStartMode.Automatic
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub

    ''' <summary>
    ''' Runs after the install has committed, so the service already exists for sc to configure. Any
    ''' error is swallowed so a failure here does not fail the installer.
    ''' </summary>
    Private Sub ProjectInstaller_Committed(ByVal sender As Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles Me.Committed
        Try
            Using svcControl As New Process()
                'First make a process to call the sc.exe file that resets the failed service control
                svcControl.StartInfo.FileName = "sc"
                ' sc needs the space after each "=". The failure action restarts the service after
                ' 120000 ms (two minutes), and reset= 0 sets the failure-count reset period to
                ' zero seconds.
                svcControl.StartInfo.Arguments = "failure " + Me.ServiceInstaller1.ServiceName + " reset= 0 actions= restart/120000"
                svcControl.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                svcControl.Start()
                'Now, wait for svcControl to finish.
                svcControl.WaitForExit()
            End Using
        Catch ex As Exception
            'An error occured executing the statement. At the very least, don't let the installer crash
        End Try
    End Sub

End Class

Public Class Supervisor
    Inherits System.ServiceProcess.ServiceBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ' The main entry point for the process
    <MTAThread()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ServicesToRun = New System.ServiceProcess.ServiceBase() {New Supervisor}

        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CanShutdown = True
        Me.ServiceName = "tellarel"
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        Dim objThread As Thread
        objThread = New Thread(AddressOf modMain.StartServer)
        ' As a background thread, it does not keep the process alive on its own.
        objThread.IsBackground = True
        objThread.Priority = System.Threading.ThreadPriority.Normal
        objThread.Start()
    End Sub

    Protected Overrides Sub OnStop()
        MyBase.OnStop()

        ' Clearing gRunning is the stop request, and OnStop returns only after the wait below.
        gRunning = False

        ' Polls every 50 ms, with no time limit, until gStopped becomes true.
        While Not gStopped
            gRunning = False
            Thread.Sleep(50)
        End While

        Call Log("Supervisor Daemon stopped", LogMessageEnum.eNormal)

    End Sub

    Protected Overrides Sub OnShutdown()
        MyBase.OnShutdown()

        ' Set before gRunning is cleared, so it is already true when the stop is requested.
        bShutdown = True
        gRunning = False

        While Not gStopped
            gRunning = False
            Thread.Sleep(50)
        End While

        Call Log("Supervisor Daemon stopped", LogMessageEnum.eNormal)

    End Sub

End Class
