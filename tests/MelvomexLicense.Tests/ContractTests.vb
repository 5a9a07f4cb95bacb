Imports System.ServiceModel.Description
Imports Xunit

Public Class ContractTests
    ' The activation clients (003 frmActivate, 012 modMain) call these operations by name over SOAP.
    <Fact>
    Public Sub ContractKeepsTheOperationNamesItsClientsCall()
        Dim contract = ContractDescription.GetContract(GetType(MelvomexLicense.IMelvomexLicense))
        Dim names = contract.Operations.Select(Function(o) o.Name).OrderBy(Function(n) n).ToArray()
        Assert.Equal({"BlockLicense", "CheckLicense", "DownloadLicense"}, names)
        Assert.Equal("IMelvomexLicense", contract.Name)
    End Sub
End Class
