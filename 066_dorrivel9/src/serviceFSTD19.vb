Public Class serviceFSTD19

    Protected Overrides Sub OnStart(ByVal args() As String)
        ' A service must do any initialization tasks or any time-consuming
        ' tasks in this method to prevent time-outs.
        Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        ' Tear-down procedures that must occur to stop the service.
        Service_OnStop()
    End Sub

    ''' <summary>
    ''' This runs only because CanShutdown is set. On system shutdown it runs instead of OnStop.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        ' Code for handling the system shutdown
        Service_OnShutdown()
    End Sub

End Class
