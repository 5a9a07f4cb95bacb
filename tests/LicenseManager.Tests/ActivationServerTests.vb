Imports System.Net
Imports System.Net.Sockets
Imports System.ServiceModel
Imports Xunit

Public Class ActivationServerTests

    ''' <summary>
    ''' The clients (003 frmActivate, 012 modMain) reach the server at "http://" &amp; OnlineCheckURL
    ''' with a BasicHttpBinding; here the URL setting points at this machine.
    ''' </summary>
    <Fact>
    Public Sub TheLicenceServerStandInRefusesCheckAndDownload()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()

        Dim info As New LicenseManager.ProductInfo
        info.OnlineCheckURL = "127.0.0.1:" & port & "/service/License.svc"
        Dim host As ServiceHost = MelvomexLicenseServer.MelvomexLicenseServer.Start("http://" & info.OnlineCheckURL)
        Try
            Dim factory As New ChannelFactory(Of MelvomexLicense.IMelvomexLicense)(New BasicHttpBinding(BasicHttpSecurityMode.None), New EndpointAddress("http://" & info.OnlineCheckURL))
            Dim client As MelvomexLicense.IMelvomexLicense = factory.CreateChannel

            Assert.False(client.CheckLicense("Melvomex", "check").StartsWith("LICENSE_OK"))
            Assert.StartsWith("ERROR", client.DownloadLicense("Melvomex", "request", info.OnlineCheckKey))
            factory.Close()
        Finally
            host.Close()
        End Try
    End Sub

End Class
