' Stand-in for the online activation server (IMelvomexLicense over SOAP/HTTP): every call is refused.
Imports System.ServiceModel

''' <summary>
''' The clients (003 frmActivate, 012 modMain) reach the server as "http://" &amp; OnlineCheckURL with a
''' BasicHttpBinding. Whatever they send, the answer is the refusal they know: no answer starts with
''' "LICENSE_OK", and a download returns an "ERROR" text instead of a licence pack.
''' </summary>
Public Class MelvomexLicenseServer
    Implements MelvomexLicense.IMelvomexLicense

    Public Const REFUSED As String = "ERROR_INVALID_LICENSE_INFO"
    Public Const DEFAULT_ADDRESS As String = "http://127.0.0.1:8733/service/License.svc"

    Public Function CheckLicense(supplier As String, value As String) As String Implements MelvomexLicense.IMelvomexLicense.CheckLicense
        Return REFUSED
    End Function

    Public Function BlockLicense(supplier As String, value As String) As String Implements MelvomexLicense.IMelvomexLicense.BlockLicense
        Return REFUSED
    End Function

    Public Function DownloadLicense(supplier As String, data As String, value As String) As String Implements MelvomexLicense.IMelvomexLicense.DownloadLicense
        Return REFUSED
    End Function

    ''' <summary>
    ''' Opens the service at an http address such as DEFAULT_ADDRESS; the clients' OnlineCheckURL is
    ''' that address without "http://".
    ''' </summary>
    Public Shared Function Start(ByVal strAddress As String) As ServiceHost
        Dim host As New ServiceHost(GetType(MelvomexLicenseServer), New Uri(strAddress))
        host.AddServiceEndpoint(GetType(MelvomexLicense.IMelvomexLicense), New BasicHttpBinding(BasicHttpSecurityMode.None), "")
        host.Open()
        Return host
    End Function

    Public Shared Sub Main(ByVal args() As String)
        Dim host As ServiceHost = Start(If(args.Length > 0, args(0), DEFAULT_ADDRESS))
        Console.WriteLine("Licence server stand-in listening on " & host.BaseAddresses(0).ToString)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Class
