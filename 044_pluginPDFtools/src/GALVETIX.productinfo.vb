' Holds fixed naming strings exposed through read-only properties, plus application fields that
' are only stored and handed back.
Imports System
Imports System.Runtime.InteropServices

<ComVisibleAttribute(False)> Friend Class ProductInfo

  Private lCompany As String = "Obterel AB"
  Private lLicenseHive As String = "Obterel"
  Private lServiceName As String = "quavinor"

  ''' <summary>
  ''' Field initializers run in declaration order, so lLicenseHive is already set and this public
  ''' field starts equal to LicenseHive.
  ''' </summary>
  Public ProductNameShort As String = lLicenseHive

  Friend Property DBO() As Boolean
  Friend ReadOnly Property LicenseHive() As String
    Get
      Return lLicenseHive
    End Get
  End Property
  Friend ReadOnly Property ServiceName() As String
    Get
      Return lServiceName
    End Get
  End Property
  Friend Property ApplicationDATA() As String

  Private lApplicationID As String

  Friend Property ApplicationID() As String
    Get
      Return lApplicationID
    End Get
    Set(ByVal value As String)
      lApplicationID = value
    End Set
  End Property

  Friend ReadOnly Property Company() As String
    Get
      Dim Temp As String = lCompany
      Return Temp
    End Get
  End Property

End Class
