' The description of a Windows service, which the services page shows beside its status.
Partial Public Class Services

    Private Function GetServiceDescription(ByVal strServiceName As String) As String

        Return CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & _
                                        strServiceName, "Description", ""))

    End Function

End Class
