' Declares a WCF service contract whose three operations each take a supplier plus string
' arguments and return a string.
Imports System.ServiceModel

<ServiceContract()>
Public Interface IMelvomexLicense

    <OperationContract()>
    Function CheckLicense(supplier As String, value As String) As String

    <OperationContract()>
    Function BlockLicense(supplier As String, value As String) As String

    ''' <summary>
    ''' Only this operation takes an extra data argument.
    ''' </summary>
    <OperationContract()>
    Function DownloadLicense(supplier As String, data As String, value As String) As String
End Interface
