' A service for the ServicesControl tests: run by mono-service, it writes "started" and "stopped" into the file
' PLUGINWINDOWS_SVC_STATE names.
Imports System.ServiceProcess

Public Class TestService
    Inherits ServiceBase

    Public Shared Sub Main()
        ServiceBase.Run(New TestService)
    End Sub

    Protected Overrides Sub OnStart(args() As String)
        IO.File.WriteAllText(Environment.GetEnvironmentVariable("PLUGINWINDOWS_SVC_STATE"), "started")
    End Sub

    Protected Overrides Sub OnStop()
        IO.File.WriteAllText(Environment.GetEnvironmentVariable("PLUGINWINDOWS_SVC_STATE"), "stopped")
    End Sub
End Class
