Imports System.Xml.Serialization

''' <summary>
''' The Nordea (Bxd) ApplicationRequest envelope, serialized with XmlSerializer in the schema's
''' element order; only the fields that NordeaApplicationRequest fills.
''' </summary>
<Global.System.SerializableAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://bxd.fi/xmldata/"),
 Global.System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://bxd.fi/xmldata/", IsNullable:=False)>
Public Class ApplicationRequest

    Public Property CustomerId As String

    Public Property Command As String

    Public Property Timestamp As Date

    Public Property Environment As String

    Public Property TargetId As String

    Public Property SoftwareId As String

    Public Property FileType As String

    <XmlElement(DataType:="base64Binary")>
    Public Property Content As Byte()

End Class
