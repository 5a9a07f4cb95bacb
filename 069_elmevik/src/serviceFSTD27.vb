Public Class serviceFSTD27

    '********************************************* Methods which must begin here
    Protected Overrides Sub OnStart(ByVal args() As String)
        ' Start arguments are not passed on.
        Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        Service_OnStop()
    End Sub
    ''' <summary>
    ''' Called only because the designer sets CanShutdown to True.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        Service_OnShutdown()
    End Sub
    '********************************************* End Methods must start before here.
End Class
