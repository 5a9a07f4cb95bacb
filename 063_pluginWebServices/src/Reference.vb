' Holds the data classes and async-completion argument classes that a SOAP client uses to read
' site, web, list, folder and change replies from a remote web service. The underscore-prefixed
' classes are plain property bags: XmlSerializer fills them from reply elements in the service's
' namespace and writes their elements in the sequence that each Order value sets. The classes
' ending in CompletedEventArgs carry the outcome of an asynchronous call as an Object array,
' together with the error, cancel and user-state values kept by AsyncCompletedEventArgs. Each
' typed getter first checks for failure and then casts one fixed slot of that array. Several
' getters return arrays of the property bags, so reply data passes from XML into those bags and
' reaches callers through the event args.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' Every data class here carries this attribute set. Serializable lets runtime formatters copy the
''' private fields. DebuggerStepThrough makes the debugger skip the accessors. DesignerCategory
''' "code" opens the file in the code editor rather than a designer. XmlType places the type in the
''' service's SOAP namespace; reply elements in any other namespace are not matched, and the
''' properties they would have filled keep their default values.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sSiteMetadata

    ''' <summary>
    ''' A Date field cannot be Nothing. If the reply omits this element, the value stays
    ''' DateTime.MinValue (1 January 0001, midnight), so any "no date" test must compare against
    ''' that value.
    ''' </summary>
    Private lastModifiedField As Date

    ''' <summary>
    ''' Mapped to its own element and kept separate from lastModifiedField; nothing in the class
    ''' derives one from the other or keeps the two in step.
    ''' </summary>
    Private lastModifiedForceRecrawlField As Date

    ''' <summary>
    ''' Booleans read as False when the element is absent, so a missing flag cannot be told apart
    ''' from an explicit false.
    ''' </summary>
    Private smallSiteField As Boolean

    ''' <summary>
    ''' String fields stay Nothing when the element is missing, and stay an empty string when the
    ''' element is present but empty.
    ''' </summary>
    Private portalUrlField As String

    ''' <summary>
    ''' Kept as plain text. No GUID parsing or format check happens here, so a malformed value
    ''' passes through unchanged to whoever reads UserProfileGUID.
    ''' </summary>
    Private userProfileGUIDField As String

    Private validSecurityInfoField As Boolean

    ''' <summary>
    ''' Order values 0 to 5 fix the sequence in which XmlSerializer writes these elements:
    ''' LastModified first, ValidSecurityInfo last. Once any member of a class carries Order, every
    ''' serialized member must carry one, so a property added without it makes the serializer reject
    ''' the type when it is built.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property LastModifiedForceRecrawl() As Date
        Get
            Return Me.lastModifiedForceRecrawlField
        End Get
        Set
            Me.lastModifiedForceRecrawlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property SmallSite() As Boolean
        Get
            Return Me.smallSiteField
        End Get
        Set
            Me.smallSiteField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property PortalUrl() As String
        Get
            Return Me.portalUrlField
        End Get
        Set
            Me.portalUrlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property UserProfileGUID() As String
        Get
            Return Me.userProfileGUIDField
        End Get
        Set
            Me.userProfileGUIDField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer reads xs:boolean text through XmlConvert rules, so "true" or "1" gives True
    ''' and "false" or "0" gives False. Any other text fails the whole deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property ValidSecurityInfo() As Boolean
        Get
            Return Me.validSecurityInfoField
        End Get
        Set
            Me.validSecurityInfoField = value
        End Set
    End Property
End Class

''' <summary>
''' Describes one entry of the list array returned through
''' SiteDataGetListCollectionCompletedEventArgs.vLists. It uses the same serialization attributes as
''' the other data classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sList

    ''' <summary>
    ''' The only identifier in this class besides PermId; Title and Description are display text and
    ''' nothing here treats them as keys.
    ''' </summary>
    Private internalNameField As String

    Private titleField As String

    Private descriptionField As String

    Private baseTypeField As String

    Private baseTemplateField As String

    Private defaultViewUrlField As String

    ''' <summary>
    ''' This is a String, while _sListMetadata and _sSiteMetadata hold the same-named element as
    ''' Date. XmlSerializer copies the text as it is, so an odd date string does not fail
    ''' deserialization, and any date parsing is left to the caller.
    ''' </summary>
    Private lastModifiedField As String

    Private permIdField As String

    Private inheritedSecurityField As Boolean

    Private allowAnonymousAccessField As Boolean

    Private anonymousViewListItemsField As Boolean

    ''' <summary>
    ''' Integer maps to xs:int. A non-numeric or out-of-range value fails the whole reply, and an
    ''' absent element leaves 0.
    ''' </summary>
    Private readSecurityField As Integer

    ''' <summary>
    ''' Twelve elements ordered 0 to 11. Inserting a property between two others needs every later
    ''' Order renumbered, or two members share a number and the serializer rejects the type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property InternalName() As String
        Get
            Return Me.internalNameField
        End Get
        Set
            Me.internalNameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property Title() As String
        Get
            Return Me.titleField
        End Get
        Set
            Me.titleField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property BaseType() As String
        Get
            Return Me.baseTypeField
        End Get
        Set
            Me.baseTypeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property BaseTemplate() As String
        Get
            Return Me.baseTemplateField
        End Get
        Set
            Me.baseTemplateField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property DefaultViewUrl() As String
        Get
            Return Me.defaultViewUrlField
        End Get
        Set
            Me.defaultViewUrlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property LastModified() As String
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property PermId() As String
        Get
            Return Me.permIdField
        End Get
        Set
            Me.permIdField = value
        End Set
    End Property

    ''' <summary>
    ''' The three Boolean security flags follow the XmlConvert parsing and default-False rules
    ''' described on _sSiteMetadata.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
    Public Property InheritedSecurity() As Boolean
        Get
            Return Me.inheritedSecurityField
        End Get
        Set
            Me.inheritedSecurityField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
    Public Property AllowAnonymousAccess() As Boolean
        Get
            Return Me.allowAnonymousAccessField
        End Get
        Set
            Me.allowAnonymousAccessField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
    Public Property AnonymousViewListItems() As Boolean
        Get
            Return Me.anonymousViewListItemsField
        End Get
        Set
            Me.anonymousViewListItemsField = value
        End Set
    End Property

    ''' <summary>
    ''' Last element in the sequence. Extending the class means starting new members at Order 12.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
    Public Property ReadSecurity() As Integer
        Get
            Return Me.readSecurityField
        End Get
        Set
            Me.readSecurityField = value
        End Set
    End Property
End Class

''' <summary>
''' A three-string record returned as the vProperties array of SiteDataGetListCompletedEventArgs.
''' Type is kept as text and is never mapped to a .NET type here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sProperty

    Private nameField As String

    Private titleField As String

    Private typeField As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property Title() As String
        Get
            Return Me.titleField
        End Get
        Set
            Me.titleField = value
        End Set
    End Property

    ''' <summary>
    ''' The property is named Type but returns a String. Code that reflects over it must not confuse
    ''' it with System.Type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
End Class

''' <summary>
''' List details returned through SiteDataGetListCompletedEventArgs.sListMetadata. Unlike _sList it
''' has no InternalName or PermId, and it adds Author, LastModifiedForceRecrawl, ValidSecurityInfo
''' and Permissions, with LastModified typed as Date.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sListMetadata

    Private titleField As String

    Private descriptionField As String

    Private baseTypeField As String

    Private baseTemplateField As String

    Private defaultViewUrlField As String

    ''' <summary>
    ''' The type here is Date, so copying between this class and _sList needs explicit parsing or
    ''' formatting for LastModified. A missing element leaves DateTime.MinValue.
    ''' </summary>
    Private lastModifiedField As Date

    Private lastModifiedForceRecrawlField As Date

    Private authorField As String

    Private validSecurityInfoField As Boolean

    Private inheritedSecurityField As Boolean

    Private allowAnonymousAccessField As Boolean

    Private anonymousViewListItemsField As Boolean

    ''' <summary>
    ''' Same xs:int mapping as _sList.ReadSecurity: non-numeric text fails deserialization, and
    ''' absence gives 0.
    ''' </summary>
    Private readSecurityField As Integer

    ''' <summary>
    ''' Held as an opaque string. No parsing or splitting of the permission text is done anywhere in
    ''' these classes.
    ''' </summary>
    Private permissionsField As String

    ''' <summary>
    ''' Fourteen elements ordered 0 to 13, with Title first because this class has no InternalName
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property Title() As String
        Get
            Return Me.titleField
        End Get
        Set
            Me.titleField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property BaseType() As String
        Get
            Return Me.baseTypeField
        End Get
        Set
            Me.baseTypeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property BaseTemplate() As String
        Get
            Return Me.baseTemplateField
        End Get
        Set
            Me.baseTemplateField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property DefaultViewUrl() As String
        Get
            Return Me.defaultViewUrlField
        End Get
        Set
            Me.defaultViewUrlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property LastModifiedForceRecrawl() As Date
        Get
            Return Me.lastModifiedForceRecrawlField
        End Get
        Set
            Me.lastModifiedForceRecrawlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property Author() As String
        Get
            Return Me.authorField
        End Get
        Set
            Me.authorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
    Public Property ValidSecurityInfo() As Boolean
        Get
            Return Me.validSecurityInfoField
        End Get
        Set
            Me.validSecurityInfoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
    Public Property InheritedSecurity() As Boolean
        Get
            Return Me.inheritedSecurityField
        End Get
        Set
            Me.inheritedSecurityField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
    Public Property AllowAnonymousAccess() As Boolean
        Get
            Return Me.allowAnonymousAccessField
        End Get
        Set
            Me.allowAnonymousAccessField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
    Public Property AnonymousViewListItems() As Boolean
        Get
            Return Me.anonymousViewListItemsField
        End Get
        Set
            Me.anonymousViewListItemsField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
    Public Property ReadSecurity() As Integer
        Get
            Return Me.readSecurityField
        End Get
        Set
            Me.readSecurityField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
    Public Property Permissions() As String
        Get
            Return Me.permissionsField
        End Get
        Set
            Me.permissionsField = value
        End Set
    End Property
End Class

''' <summary>
''' A single reply entry made of a URL, a timestamp and an IsFolder flag. Arrays of it arrive as
''' EnumerateFolderCompletedEventArgs.vUrls and GetWebCompletedEventArgs.vFPUrls.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sFPUrl

    ''' <summary>
    ''' Stored exactly as received. No normalising, escaping or relative-to-absolute resolution
    ''' takes place here.
    ''' </summary>
    Private urlField As String

    Private lastModifiedField As Date

    Private isFolderField As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property Url() As String
        Get
            Return Me.urlField
        End Get
        Set
            Me.urlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property

    ''' <summary>
    ''' When this element is absent the flag reads False, so such an entry is treated as not a
    ''' folder.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property IsFolder() As Boolean
        Get
            Return Me.isFolderField
        End Get
        Set
            Me.isFolderField = value
        End Set
    End Property
End Class

''' <summary>
''' Per-list entry in GetWebCompletedEventArgs.vLists. It identifies the list by InternalName and
''' carries only a timestamp and an IsEmpty flag, not the fuller _sList fields.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sListWithTime

    Private internalNameField As String

    Private lastModifiedField As Date

    Private isEmptyField As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property InternalName() As String
        Get
            Return Me.internalNameField
        End Get
        Set
            Me.internalNameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property

    ''' <summary>
    ''' Default False, so a reply that omits the element presents the list as non-empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property IsEmpty() As Boolean
        Get
            Return Me.isEmptyField
        End Get
        Set
            Me.isEmptyField = value
        End Set
    End Property
End Class

''' <summary>
''' The largest data class, with twenty elements ordered 0 to 19. It is returned through
''' GetWebCompletedEventArgs.sWebMetadata.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sWebMetadata

    ''' <summary>
    ''' The web identifier is kept as a string, unlike Language, which is numeric; no conversion to
    ''' Guid is attempted.
    ''' </summary>
    Private webIDField As String

    Private titleField As String

    Private descriptionField As String

    Private authorField As String

    ''' <summary>
    ''' UInteger maps to xs:unsignedInt, so values from 0 to 4294967295 load. A negative number in
    ''' the reply fails deserialization, and an absent element gives 0.
    ''' </summary>
    Private languageField As UInteger

    Private lastModifiedField As Date

    Private lastModifiedForceRecrawlField As Date

    ''' <summary>
    ''' NoIndex is a String, not a Boolean, so XmlSerializer accepts any text. Callers must compare
    ''' the text themselves; "true" here is not turned into True.
    ''' </summary>
    Private noIndexField As String

    Private validSecurityInfoField As Boolean

    Private inheritedSecurityField As Boolean

    Private allowAnonymousAccessField As Boolean

    Private anonymousViewListItemsField As Boolean

    Private permissionsField As String

    ''' <summary>
    ''' A Boolean flag that, like the others here, reads False when the element is absent.
    ''' </summary>
    Private externalSecurityField As Boolean

    ''' <summary>
    ''' The three category strings and CategoryBucketID are held as text, independently of one
    ''' another. Nothing checks that CategoryIdPath contains CategoryId.
    ''' </summary>
    Private categoryIdField As String

    Private categoryNameField As String

    Private categoryIdPathField As String

    Private isBucketWebField As Boolean

    Private usedInAutocatField As Boolean

    Private categoryBucketIDField As String

    ''' <summary>
    ''' WebID is at Order 0, ahead of Title. Moving it changes the element sequence the serializer
    ''' writes for every member after it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property WebID() As String
        Get
            Return Me.webIDField
        End Get
        Set
            Me.webIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property Title() As String
        Get
            Return Me.titleField
        End Get
        Set
            Me.titleField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property Author() As String
        Get
            Return Me.authorField
        End Get
        Set
            Me.authorField = value
        End Set
    End Property

    ''' <summary>
    ''' Placed at Order 4, between Author and LastModified, so its element must appear at that
    ''' position in the sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property Language() As UInteger
        Get
            Return Me.languageField
        End Get
        Set
            Me.languageField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property LastModifiedForceRecrawl() As Date
        Get
            Return Me.lastModifiedForceRecrawlField
        End Get
        Set
            Me.lastModifiedForceRecrawlField = value
        End Set
    End Property

    ''' <summary>
    ''' The XML element name matches the property name, NoIndex, because no ElementName is given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property NoIndex() As String
        Get
            Return Me.noIndexField
        End Get
        Set
            Me.noIndexField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
    Public Property ValidSecurityInfo() As Boolean
        Get
            Return Me.validSecurityInfoField
        End Get
        Set
            Me.validSecurityInfoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
    Public Property InheritedSecurity() As Boolean
        Get
            Return Me.inheritedSecurityField
        End Get
        Set
            Me.inheritedSecurityField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
    Public Property AllowAnonymousAccess() As Boolean
        Get
            Return Me.allowAnonymousAccessField
        End Get
        Set
            Me.allowAnonymousAccessField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
    Public Property AnonymousViewListItems() As Boolean
        Get
            Return Me.anonymousViewListItemsField
        End Get
        Set
            Me.anonymousViewListItemsField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
    Public Property Permissions() As String
        Get
            Return Me.permissionsField
        End Get
        Set
            Me.permissionsField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
    Public Property ExternalSecurity() As Boolean
        Get
            Return Me.externalSecurityField
        End Get
        Set
            Me.externalSecurityField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
    Public Property CategoryId() As String
        Get
            Return Me.categoryIdField
        End Get
        Set
            Me.categoryIdField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
    Public Property CategoryName() As String
        Get
            Return Me.categoryNameField
        End Get
        Set
            Me.categoryNameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
    Public Property CategoryIdPath() As String
        Get
            Return Me.categoryIdPathField
        End Get
        Set
            Me.categoryIdPathField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
    Public Property IsBucketWeb() As Boolean
        Get
            Return Me.isBucketWebField
        End Get
        Set
            Me.isBucketWebField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
    Public Property UsedInAutocat() As Boolean
        Get
            Return Me.usedInAutocatField
        End Get
        Set
            Me.usedInAutocatField = value
        End Set
    End Property

    ''' <summary>
    ''' Last of the twenty members. A new property must take Order 20 or later, or the sequence
    ''' breaks.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
    Public Property CategoryBucketID() As String
        Get
            Return Me.categoryBucketIDField
        End Get
        Set
            Me.categoryBucketIDField = value
        End Set
    End Property
End Class

''' <summary>
''' A web entry holding a URL and a time. It is returned as the vWebs array of both
''' GetSiteCompletedEventArgs and GetWebCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class _sWebWithTime

    Private urlField As String

    Private lastModifiedField As Date

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property Url() As String
        Get
            Return Me.urlField
        End Get
        Set
            Me.urlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property
End Class

''' <summary>
''' Outcome of the site-and-web lookup. Slot 0 is the UInteger result, and slots 1 and 2 are the
''' site and web strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetSiteAndWebCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot positions are fixed by the getters below: the return value sits at index 0, followed by
    ''' each output value in order. The array reference is stored as given, not copied.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in this assembly can build these args. The base constructor records
    ''' exception, cancelled and userState, which RaiseExceptionIfNecessary later reads.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UInteger
        Get
            ' This check runs before indexing. If the call failed, it throws a
            ' TargetInvocationException with the recorded error as the inner exception. If the
            ' call was cancelled, it throws InvalidOperationException. No slot is read after an
            ' unsuccessful call.
            Me.RaiseExceptionIfNecessary
            ' CType from Object compiles to a runtime conversion. A Nothing slot gives 0, a boxed
            ' UInteger unboxes, and a value that cannot be converted throws InvalidCastException.
            Return CType(Me.results(0),UInteger)
        End Get
    End Property

    Public ReadOnly Property strSite() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot is returned as Nothing. If the array has fewer than two elements, the
            ' index throws IndexOutOfRangeException.
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property strWeb() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Outcome of the site query, spread over six slots: result, site metadata, the web array, two
''' single strings and a string array of groups.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetSiteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Six slots are expected. Any getter whose index is beyond the array's length throws
    ''' IndexOutOfRangeException instead of returning Nothing.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UInteger)
        End Get
    End Property

    ''' <summary>
    ''' A reference cast. The slot must hold an _sSiteMetadata or Nothing, otherwise
    ''' InvalidCastException is thrown.
    ''' </summary>
    Public ReadOnly Property sSiteMetadata() As _sSiteMetadata
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),_sSiteMetadata)
        End Get
    End Property

    ''' <summary>
    ''' The cast returns the same array object that is stored in the slot. Changes a handler makes
    ''' to its elements are therefore seen by every later read of vWebs.
    ''' </summary>
    Public ReadOnly Property vWebs() As _sWebWithTime()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),_sWebWithTime())
        End Get
    End Property

    ''' <summary>
    ''' strUsers and strGroups are single strings, while vGroups at slot 5 is an array. Each is cast
    ''' independently and never derived from the others.
    ''' </summary>
    Public ReadOnly Property strUsers() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property strGroups() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(4),String)
        End Get
    End Property

    ''' <summary>
    ''' A Nothing slot gives Nothing, not an empty array, so callers that loop over vGroups must
    ''' test for Nothing first.
    ''' </summary>
    Public ReadOnly Property vGroups() As String()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(5),String())
        End Get
    End Property
End Class

''' <summary>
''' Outcome of the web query, using eight slots: result, web metadata, three entry arrays, a roles
''' string and two string arrays.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetWebCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Eight slots in the order the getters index them, 0 through 7. Reordering outputs on the
    ''' calling side would silently hand each getter the wrong value or trigger
    ''' InvalidCastException.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UInteger)
        End Get
    End Property

    ''' <summary>
    ''' Slot 1 holds the _sWebMetadata whose twenty properties were filled by XmlSerializer from the
    ''' reply.
    ''' </summary>
    Public ReadOnly Property sWebMetadata() As _sWebMetadata
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),_sWebMetadata)
        End Get
    End Property

    Public ReadOnly Property vWebs() As _sWebWithTime()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),_sWebWithTime())
        End Get
    End Property

    ''' <summary>
    ''' Holds _sListWithTime entries, not _sList. Code expecting full list details must use
    ''' SiteDataGetListCollectionCompletedEventArgs instead.
    ''' </summary>
    Public ReadOnly Property vLists() As _sListWithTime()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(3),_sListWithTime())
        End Get
    End Property

    ''' <summary>
    ''' The same entry type as EnumerateFolderCompletedEventArgs.vUrls, so both can be handled by
    ''' one routine.
    ''' </summary>
    Public ReadOnly Property vFPUrls() As _sFPUrl()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(4),_sFPUrl())
        End Get
    End Property

    ''' <summary>
    ''' strRoles is a single string, while the users and groups for roles come as two separate
    ''' arrays at slots 6 and 7. Nothing here pairs their elements.
    ''' </summary>
    Public ReadOnly Property strRoles() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(5),String)
        End Get
    End Property

    Public ReadOnly Property vRolesUsers() As String()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(6),String())
        End Get
    End Property

    ''' <summary>
    ''' This is the last slot. An array shorter than eight elements throws IndexOutOfRangeException
    ''' here even when every earlier getter works.
    ''' </summary>
    Public ReadOnly Property vRolesGroups() As String()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(7),String())
        End Get
    End Property
End Class

''' <summary>
''' Outcome of a single-list query: result, list metadata and an array of properties.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SiteDataGetListCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Plays the same role as the results field in the sibling classes but has its own name, so any
    ''' new getter in this class must read MYresults.
    ''' </summary>
    Private MYresults() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.MYresults = results
    End Sub

    ''' <summary>
    ''' Checks for failure first and then casts slot 0 to UInteger; a Nothing slot gives 0.
    ''' </summary>
    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.MYresults(0),UInteger)
        End Get
    End Property

    Public ReadOnly Property sListMetadata() As _sListMetadata
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.MYresults(1),_sListMetadata)
        End Get
    End Property

    ''' <summary>
    ''' A reference cast to an _sProperty array. A Nothing slot returns Nothing, not an empty array.
    ''' </summary>
    Public ReadOnly Property vProperties() As _sProperty()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.MYresults(2),_sProperty())
        End Get
    End Property
End Class

''' <summary>
''' Only one slot is used. Here Result is a String rather than the UInteger most sibling classes
''' return, so callers get the reply body as text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SiteDataGetListItemsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' The text is returned as is. Any XML or other structure it holds must be parsed by the
    ''' caller.
    ''' </summary>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Outcome of a folder enumeration: result code at slot 0, entry array at slot 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class EnumerateFolderCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UInteger)
        End Get
    End Property

    ''' <summary>
    ''' Each entry's IsFolder flag, default False when absent, is the only way to tell folders from
    ''' other entries in this array.
    ''' </summary>
    Public ReadOnly Property vUrls() As _sFPUrl()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),_sFPUrl())
        End Get
    End Property
End Class

''' <summary>
''' Outcome of an attachment query: result code and a string array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAttachmentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UInteger)
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored string array itself, or Nothing if slot 1 is empty.
    ''' </summary>
    Public ReadOnly Property vAttachments() As String()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String())
        End Get
    End Property
End Class

''' <summary>
''' Outcome of a URL-splitting call. Result is a Boolean, and four identifier strings follow in
''' slots 1 to 4.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetURLSegmentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' CType from Object to Boolean gives False for a Nothing slot, so a missing value
            ' cannot be told apart from an explicit False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    ''' <summary>
    ''' The four identifiers are read independently. A False Result does not stop these getters from
    ''' returning whatever the slots hold.
    ''' </summary>
    Public ReadOnly Property strWebID() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property strBucketID() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property

    Public ReadOnly Property strListID() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property strItemID() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(4),String)
        End Get
    End Property
End Class

''' <summary>
''' Outcome of the list-collection query: result code and an array of full _sList entries.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SiteDataGetListCollectionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UInteger)
        End Get
    End Property

    ''' <summary>
    ''' Each element carries twelve properties, including LastModified as unparsed text.
    ''' </summary>
    Public ReadOnly Property vLists() As _sList()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),_sList())
        End Get
    End Property
End Class

''' <summary>
''' Outcome of a content query. Both the result and lastItemIdOnPage are strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetContentCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property

    ''' <summary>
    ''' Returned as text from slot 1. Nothing here parses it or feeds it back into another call.
    ''' </summary>
    Public ReadOnly Property lastItemIdOnPage() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property
End Class

''' <summary>
''' Outcome of a URL-to-site lookup: result code, then two strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetSiteUrlCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UInteger)
        End Get
    End Property

    ''' <summary>
    ''' siteUrl sits at slot 1 and siteId at slot 2. Swapping the output order on the calling side
    ''' would swap these values without any error.
    ''' </summary>
    Public ReadOnly Property siteUrl() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property siteId() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Outcome of a change query, using four slots: result text, two change identifiers and a
''' continuation flag.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetChangesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property

    ''' <summary>
    ''' LastChangeId and CurrentChangeId are separate slots, 1 and 2, each cast to String. No
    ''' relation between them is enforced here.
    ''' </summary>
    Public ReadOnly Property LastChangeId() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property CurrentChangeId() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property

    Public ReadOnly Property moreChanges() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Follows the Boolean conversion rule: a Nothing slot reads False, so a missing value
            ' looks the same as "no more changes".
            Return CType(Me.results(3),Boolean)
        End Get
    End Property
End Class

''' <summary>
''' Has only a Result slot, a String, unlike GetChangesCompletedEventArgs, which exposes four slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetChangesExCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Uses the same failure check and slot-0 string cast as the other String results; a
            ' Nothing slot returns Nothing.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class
