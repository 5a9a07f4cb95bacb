''' <summary>
''' Windows service whose start, stop and shutdown events each delegate to the matching
''' modCommonDaemons routine.
''' </summary>
Public Class serviceFSTD20

    Protected Overrides Sub OnStart(ByVal args() As String)
        modCommonDaemons.Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        modCommonDaemons.Service_OnStop()
    End Sub

    Protected Overrides Sub OnShutdown()
        modCommonDaemons.Service_OnShutdown()
    End Sub

End Class
