''' <summary>
''' The remote-control service "quavinorrc": starts modMain.Main on its own thread, as the daemon hosts start
''' the engine; a stop ends its listener loop and waits until it has stopped.
''' </summary>
Public Class serviceRC
    Inherits System.ServiceProcess.ServiceBase

    Public Sub New()
        Me.ServiceName = "quavinorrc"
        Me.CanShutdown = True
    End Sub

    Shared Sub Main()
        System.ServiceProcess.ServiceBase.Run(New serviceRC)
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        Dim mainThread As New Threading.Thread(AddressOf modMain.Main)
        mainThread.Start()
    End Sub

    Protected Overrides Sub OnStop()
        gRunning = False
        Do Until gStopped
            Threading.Thread.Sleep(250)
        Loop
    End Sub

    Protected Overrides Sub OnShutdown()
        OnStop()
    End Sub
End Class
