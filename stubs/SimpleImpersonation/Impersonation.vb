' Stand-in for SimpleImpersonation: there is no LogonUser here, so RunAsUser runs the action as the current user.
Namespace SimpleImpersonation

    Public Enum LogonType
        Interactive = 2
        Network = 3
        Batch = 4
        Service = 5
        Unlock = 7
        NetworkCleartext = 8
        NewCredentials = 9
    End Enum

    Public NotInheritable Class UserCredentials
        Public Sub New(ByVal domain As String, ByVal username As String, ByVal password As String)
            Me.Domain = domain
            Me.Username = username
        End Sub
        Public ReadOnly Property Domain As String
        Public ReadOnly Property Username As String
    End Class

    Public NotInheritable Class Impersonation
        Public Shared Sub RunAsUser(ByVal credentials As UserCredentials, ByVal logonType As LogonType, ByVal action As Action)
            action()
        End Sub
    End Class

End Namespace
