''' <summary>
''' Network identity of this computer; RunMainEventLoop logs the domain the daemon runs in.
''' </summary>
Friend Class NetworkInformation

    Friend Shared ReadOnly Property LocalComputer As NetworkInformation
        Get
            Return New NetworkInformation
        End Get
    End Property

    ''' <summary>
    ''' The domain (or, outside a domain, the computer) of the account the process runs as.
    ''' </summary>
    Friend ReadOnly Property DomainName As String
        Get
            Return Environment.UserDomainName
        End Get
    End Property

End Class
