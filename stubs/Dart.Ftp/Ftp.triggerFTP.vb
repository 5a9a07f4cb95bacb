' Stand-in for PowerTCP Dart.Ftp: the session and component members that the triggerFTP setup form's designer and run module use.
Imports System.ComponentModel

Namespace Dart.Ftp

    ''' <summary>Kept for the caller; the FluentFTP client takes its timeouts from Ftp.Timeout.</summary>
    Public Class SocketOption
        Public Property ReceiveTimeout As Integer
        Public Property SendTimeout As Integer
    End Class

    Partial Public Class TcpBase
        Public ReadOnly Property SocketOption As New SocketOption
    End Class

    Partial Public Class IPEndPoint
        ''' <summary>Kept for the caller; the connection goes to HostNameOrAddress.</summary>
        Public Property Address As Net.IPAddress
    End Class

    ''' <summary>The connection part of a session: its proxy and local end points.</summary>
    Public Class TcpSession
        Public ReadOnly Property Proxy As New Proxy
        ''' <summary>Kept for the caller; the system picks the local end points.</summary>
        Public Property LocalEndPoint As New IPEndPoint("", 0)
    End Class

    Partial Public Class Session
        Inherits TcpSession
        ''' <summary>Kept for the caller; the system picks the local end points.</summary>
        Public Property DataLocalEndPoint As New IPEndPoint("", 0)
    End Class

    ''' <summary>The session of an Ftp.</summary>
    Public Class FtpSession
        Inherits Session
    End Class

    Public Class ComponentBase
        ''' <summary>Kept for the caller; every call runs in the caller's thread.</summary>
        Public Property SynchronizingObject As ISynchronizeInvoke
    End Class

    Partial Public Class Ftp
        Inherits ComponentBase

        Public Sub New()
        End Sub

        ''' <summary>As a form's designer creates it: the end points start empty for the designer to fill in.</summary>
        Public Sub New(ByVal container As IContainer)
            Session.RemoteEndPoint = New IPEndPoint("", 21)
            Session.Proxy.RemoteEndPoint = New IPEndPoint("", 0)
        End Sub
    End Class

End Namespace
