''' <summary>
''' Holds one syslog record as a plain data object that XmlSerializer turns into and reads back from
''' an XML element named SyslogEntry with no namespace. Each public property wraps one private field
''' with no checks or conversion. All values are kept as text except the hasdata flag, which is a
''' Boolean.
''' </summary>
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)>
Public Class SyslogEntry
    ''' <summary>
    ''' The string fields start as Nothing. XmlSerializer leaves out a child element whose string is
    ''' Nothing, and a missing element leaves the field Nothing after reading.
    ''' </summary>
    Private sourceField As String

    Private hostnameField As String

    Private messageField As String

    Private facilityField As String

    ''' <summary>
    ''' The facility and severity codes are kept as strings, so nothing here parses them or checks
    ''' their range. Any text is written and read back unchanged, and callers must convert it
    ''' themselves.
    ''' </summary>
    Private facilitycodeField As String

    Private severityField As String
    Private severitycodeField As String

    ''' <summary>
    ''' The timestamp is plain text; this class applies no date format or parsing.
    ''' </summary>
    Private timestampField As String

    ''' <summary>
    ''' The False initializer means a new entry, or one read from XML without a hasdata element,
    ''' reports False until it is set.
    ''' </summary>
    Private hasdataField As Boolean = False

    ''' <summary>
    ''' With Unqualified form and an empty root namespace, each element name is exactly the property
    ''' name, case included. Renaming a property therefore changes the XML it reads and writes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property hasdata() As Boolean
        Get
            Return Me.hasdataField
        End Get
        Set(value As Boolean)
            Me.hasdataField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property source() As String
        Get
            Return Me.sourceField
        End Get
        Set(value As String)
            Me.sourceField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property hostname() As String
        Get
            Return Me.hostnameField
        End Get
        Set(value As String)
            Me.hostnameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property message() As String
        Get
            Return Me.messageField
        End Get
        Set(value As String)
            Me.messageField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property facility() As String
        Get
            Return Me.facilityField
        End Get
        Set(value As String)
            Me.facilityField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property facilitycode() As String
        Get
            Return Me.facilitycodeField
        End Get
        Set(value As String)
            Me.facilitycodeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property severity() As String
        Get
            Return Me.severityField
        End Get
        Set(value As String)
            Me.severityField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property severitycode() As String
        Get
            Return Me.severitycodeField
        End Get
        Set(value As String)
            Me.severitycodeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property timestamp() As String
        Get
            Return Me.timestampField
        End Get
        Set(value As String)
            Me.timestampField = value
        End Set
    End Property
End Class
