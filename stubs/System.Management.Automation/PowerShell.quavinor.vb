' Stand-in for System.Management.Automation.PowerShell, the named script parameters the engine passes (AddParameter); with no PowerShell engine here Invoke still refuses the script.
Namespace System.Management.Automation

    Partial Public NotInheritable Class PowerShell
        Private ReadOnly _parameters As New Dictionary(Of String, Object)

        Public Function AddParameter(parameterName As String, value As Object) As PowerShell
            _parameters(parameterName) = value
            Return Me
        End Function
    End Class

End Namespace
