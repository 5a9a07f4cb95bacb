Imports System.CodeDom.Compiler
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://bxd.fi/xmldata/"),  _
 Global.System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://bxd.fi/xmldata/", IsNullable:=false)>  _
Public Class StandardXmlEnvelope
    Inherits Object
    
    Private descriptionField As String
    
    Private filenameField As String
    
    Private timestampField As Date
    
    Private contentField() As Byte
    
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
    
    Public Property Filename() As String
        Get
            Return Me.filenameField
        End Get
        Set
            Me.filenameField = value
        End Set
    End Property
    
    Public Property Timestamp() As Date
        Get
            Return Me.timestampField
        End Get
        Set
            Me.timestampField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
    Public Property Content() As Byte()
        Get
            Return Me.contentField
        End Get
        Set
            Me.contentField = value
        End Set
    End Property
End Class


<ComImport(),  _
 InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown),  _
 GuidAttribute("00000016-0000-0000-C000-000000000046")>  _
Interface IOleMessageFilter
    
    <PreserveSig()>  _
    Function HandleInComingCall(ByVal dwCallType As Integer, ByVal hTaskCaller As IntPtr, ByVal dwTickCount As Integer, ByVal lpInterfaceInfo As IntPtr) As Integer
    
    <PreserveSig()>  _
    Function RetryRejectedCall(ByVal hTaskCallee As IntPtr, ByVal dwTickCount As Integer, ByVal dwRejectType As Integer) As Integer

    <PreserveSig()>  _
    Function MessagePending(ByVal hTaskCallee As IntPtr, ByVal dwTickCount As Integer, ByVal dwPendingType As Integer) As Integer
    
End Interface


<GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#", IncludeInSchema:=false)>  _
Public Enum ItemsChoiceType2
    
    <System.Xml.Serialization.XmlEnumAttribute("##any:")>  _
    Item
    
    KeyName
    
    KeyValue
    
    MgmtData
    
    PGPData
    
    RetrievalMethod
    
    SPKIData
    
    X509Data
End Enum

<GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#", IncludeInSchema:=false)>  _
Public Enum ItemsChoiceType1
    
    <System.Xml.Serialization.XmlEnumAttribute("##any:")>  _
    Item
    
    PGPKeyID
    
    PGPKeyPacket
End Enum

<GeneratedCodeAttribute("xsd", "4.0.30319.33440"),  _
 SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#", IncludeInSchema:=false)>  _
Public Enum ItemsChoiceType

    <System.Xml.Serialization.XmlEnumAttribute("##any:")>  _
    Item
    
    X509CRL
    
    X509Certificate
    
    X509IssuerSerial
    
    X509SKI
    
    X509SubjectName
End Enum

Friend Enum PENDINGMSG
    PENDINGMSG_CANCELCALL = 0
    PENDINGMSG_WAITNOPROCESS = 1
    PENDINGMSG_WAITDEFPROCESS = 2
End Enum

Friend Enum SERVERCALL
    SERVERCALL_ISHANDLED = 0
    SERVERCALL_REJECTED = 1
    SERVERCALL_RETRYLATER = 2
End Enum
