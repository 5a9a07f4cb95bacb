' Stand-in for MailBee.NET (AfterLogic): the licence key holder and the shared enum; mail work is handed to MailKit/MimeKit.
Namespace MailBee

    ''' <summary>The component licence key. The stand-in keeps it and asks nothing of it.</summary>
    Public NotInheritable Class [Global]
        Public Shared Property LicenseKey As String = ""
    End Class

    Public Enum AuthenticationMethods
        Auto = 0
    End Enum

    Friend Module Server
        ''' <summary>"host" or "host:port"; ports 993/995 connect with SSL, others in plain text.</summary>
        Friend Function Options(server As String, defaultPort As Integer, ByRef host As String, ByRef port As Integer) As MailKit.Security.SecureSocketOptions
            host = server.Trim()
            port = defaultPort
            Dim i As Integer = host.LastIndexOf(":"c)
            If i > 0 AndAlso host.IndexOf(":"c) = i Then
                port = Integer.Parse(host.Substring(i + 1))
                host = host.Substring(0, i)
            End If
            Return If(port = 993 OrElse port = 995, MailKit.Security.SecureSocketOptions.SslOnConnect, MailKit.Security.SecureSocketOptions.None)
        End Function
    End Module

End Namespace
