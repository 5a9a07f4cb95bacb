' Holds fixed identity strings as read-only properties: company, registry license key name and
' service name. It also holds a settable application ID, application data text and a DBO flag,
' which callers fill in.
Imports System.Data.Common
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

<ComVisible(False)> Friend Class ProductInfo
	Private lCompany As String = "Obterel AB"
	Private lLicenseHive As String = "Obterel" 'Name of License Key in registry
	Private lServiceName As String = "quavinor"
	''' <summary>
	''' VB runs field initializers in declaration order, so lLicenseHive is already set here and
	''' ProductNameShort starts equal to it.
	''' </summary>
	Public ProductNameShort As String = lLicenseHive
	Private lApplicationID As String
	Private lApplicationDATA As String
	''' <summary>
	''' DBO stays False until a caller sets it through the property.
	''' </summary>
	Private lDBO As Boolean = False

	Friend Property DBO() As Boolean
		Get
			Return lDBO
		End Get
		Set(ByVal value As Boolean)
			lDBO = value
		End Set
	End Property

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
		Get
			Return lApplicationDATA
		End Get
		Set(ByVal value As String)
			lApplicationDATA = value
		End Set
	End Property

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
			Dim e As String = lCompany
			Return e
		End Get
	End Property
End Class
