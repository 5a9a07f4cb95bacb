' Client proxy for a remote Copy SOAP service that copies documents to destination URLs and reads
' an item's fields and content bytes. SharePointCopy offers each of its three operations in three
' calling styles: a blocking call, a Begin/End pair built on IAsyncResult, and an event-based
' Async method whose completion is raised as an event carrying a typed EventArgs. All three styles
' send the request parameters as an object array in declaration order. They read back an object
' array whose slot 0 is the UInteger status and whose later slots are the outputs, so the indices
' used when unpacking must match the operation's signature. CopyResult and FieldInformation are
' the XML-serialized payload types carried in those arrays.
Imports System.Web.Services.Protocols
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Builds on SoapHttpClientProtocol, which turns each call into a document/literal SOAP envelope,
''' and the binding attribute ties the methods below to the CopySoap binding of the service
''' namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="CopySoap", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class SharePointCopy
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each completion delegate is created on first use by its Async method and then reused for
    ''' that operation, forwarding the InvokeAsync outcome to the matching On...Completed handler.
    ''' </summary>
    Private CopyIntoItemsLocalOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CopyIntoItemsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetItemOperationCompleted As System.Threading.SendOrPostCallback
    
    Public Sub New()
        MyBase.New
        ' Requests go to localhost unless the caller assigns Url to the real endpoint before the
        ' first call.
        Me.Url = "http://localhost"
    End Sub
    
    ''' <summary>
    ''' These events are raised only by the Async methods, on the context that was current when the
    ''' Async call started, as arranged by the base InvokeAsync.
    ''' </summary>
    Public Event CopyIntoItemsLocalCompleted As CopyIntoItemsLocalCompletedEventHandler
    
    Public Event CopyIntoItemsCompleted As CopyIntoItemsCompletedEventHandler
    
    Public Event GetItemCompleted As GetItemCompletedEventHandler
    
    ''' <summary>
    ''' Invoke finds this attribute by looking up the method name passed to it, so renaming the
    ''' method without also changing the string passed to Invoke breaks the call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/CopyIntoItemsLocal", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CopyIntoItemsLocal(ByVal SourceUrl As String, ByVal DestinationUrls() As String, ByRef Results() As CopyResult) As UInteger
        ' Only SourceUrl and DestinationUrls are sent. For example, a response unpacked as {0UI, a
        ' two-element CopyResult array} returns 0 and sets Results to that two-element array.
        Dim invokeResults() As Object = Me.Invoke("CopyIntoItemsLocal", New Object() {SourceUrl, DestinationUrls})
        Results = CType(invokeResults(1),CopyResult())
        Return CType(invokeResults(0),UInteger)
    End Function
    
    ''' <summary>
    ''' This starts the same request without blocking, and callback and asyncState are passed
    ''' through unchanged. The returned IAsyncResult must be handed to EndCopyIntoItemsLocal to get
    ''' the outputs.
    ''' </summary>
    Public Function BeginCopyIntoItemsLocal(ByVal SourceUrl As String, ByVal DestinationUrls() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CopyIntoItemsLocal", New Object() {SourceUrl, DestinationUrls}, callback, asyncState)
    End Function
    
    Public Function EndCopyIntoItemsLocal(ByVal asyncResult As System.IAsyncResult, ByRef Results() As CopyResult) As UInteger
        ' EndInvoke waits for completion if needed and rethrows any transport or SOAP fault before
        ' yielding the same array layout as the blocking call.
        Dim invokeResults() As Object = Me.EndInvoke(asyncResult)
        Results = CType(invokeResults(1),CopyResult())
        Return CType(invokeResults(0),UInteger)
    End Function
    
    Public Overloads Sub CopyIntoItemsLocalAsync(ByVal SourceUrl As String, ByVal DestinationUrls() As String)
        ' This overload passes no userState, so the completion event carries Nothing in UserState.
        Me.CopyIntoItemsLocalAsync(SourceUrl, DestinationUrls, Nothing)
    End Sub
    
    Public Overloads Sub CopyIntoItemsLocalAsync(ByVal SourceUrl As String, ByVal DestinationUrls() As String, ByVal userState As Object)
        ' Creating the delegate lazily keeps one delegate per proxy instance instead of allocating
        ' a new one on every call.
        If (Me.CopyIntoItemsLocalOperationCompleted Is Nothing) Then
            Me.CopyIntoItemsLocalOperationCompleted = AddressOf Me.OnCopyIntoItemsLocalOperationCompleted
        End If
        ' InvokeAsync returns at once, and when the response or an error arrives the cached
        ' delegate receives an InvokeCompletedEventArgs, which
        ' OnCopyIntoItemsLocalOperationCompleted turns into the public event.
        Me.InvokeAsync("CopyIntoItemsLocal", New Object() {SourceUrl, DestinationUrls}, Me.CopyIntoItemsLocalOperationCompleted, userState)
    End Sub
    
    Private Sub OnCopyIntoItemsLocalOperationCompleted(ByVal arg As Object)
        ' CopyIntoItemsLocalCompletedEvent is the hidden backing field that Visual Basic creates
        ' for the event. When no handler is attached, the outcome, including any error, is dropped
        ' without notice.
        If (Not (Me.CopyIntoItemsLocalCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error and Cancelled are passed on unconverted, and unpacking waits for the
            ' EventArgs properties. A failed call therefore raises the event normally and throws
            ' only when a handler reads Result or Results.
            RaiseEvent CopyIntoItemsLocalCompleted(Me, New CopyIntoItemsLocalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Besides the URLs, this operation sends Fields and the raw Stream bytes, and the base64Binary
    ''' data type makes the serializer write the byte array as base64 text inside its XML element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/CopyIntoItems", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CopyIntoItems(ByVal SourceUrl As String, ByVal DestinationUrls() As String, ByVal Fields() As FieldInformation, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Stream() As Byte, ByRef Results() As CopyResult) As UInteger
        ' The slots must stay in the order SourceUrl, DestinationUrls, Fields, Stream because they
        ' are mapped to parameters by position. The response still holds only the status and
        ' Results.
        Dim invokeResults() As Object = Me.Invoke("CopyIntoItems", New Object() {SourceUrl, DestinationUrls, Fields, Stream})
        Results = CType(invokeResults(1),CopyResult())
        Return CType(invokeResults(0),UInteger)
    End Function
    
    Public Function BeginCopyIntoItems(ByVal SourceUrl As String, ByVal DestinationUrls() As String, ByVal Fields() As FieldInformation, ByVal Stream() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin and Async build the same four-element array as CopyIntoItems, so all three styles
        ' send an identical request.
        Return Me.BeginInvoke("CopyIntoItems", New Object() {SourceUrl, DestinationUrls, Fields, Stream}, callback, asyncState)
    End Function
    
    Public Function EndCopyIntoItems(ByVal asyncResult As System.IAsyncResult, ByRef Results() As CopyResult) As UInteger
        ' The unpacking matches CopyIntoItems, with the status in slot 0 and the CopyResult array
        ' in slot 1.
        Dim invokeResults() As Object = Me.EndInvoke(asyncResult)
        Results = CType(invokeResults(1),CopyResult())
        Return CType(invokeResults(0),UInteger)
    End Function
    
    Public Overloads Sub CopyIntoItemsAsync(ByVal SourceUrl As String, ByVal DestinationUrls() As String, ByVal Fields() As FieldInformation, ByVal Stream() As Byte)
        Me.CopyIntoItemsAsync(SourceUrl, DestinationUrls, Fields, Stream, Nothing)
    End Sub
    
    Public Overloads Sub CopyIntoItemsAsync(ByVal SourceUrl As String, ByVal DestinationUrls() As String, ByVal Fields() As FieldInformation, ByVal Stream() As Byte, ByVal userState As Object)
        If (Me.CopyIntoItemsOperationCompleted Is Nothing) Then
            Me.CopyIntoItemsOperationCompleted = AddressOf Me.OnCopyIntoItemsOperationCompleted
        End If
        Me.InvokeAsync("CopyIntoItems", New Object() {SourceUrl, DestinationUrls, Fields, Stream}, Me.CopyIntoItemsOperationCompleted, userState)
    End Sub
    
    Private Sub OnCopyIntoItemsOperationCompleted(ByVal arg As Object)
        If (Not (Me.CopyIntoItemsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CopyIntoItemsCompleted(Me, New CopyIntoItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetItem", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetItem(ByVal Url As String, ByRef Fields() As FieldInformation, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef Stream() As Byte) As UInteger
        ' GetItem sends only Url and gets back three slots. For a response unpacked as {0UI, three
        ' FieldInformation, 1024 bytes}, Fields receives the three entries, Stream receives the
        ' 1024-byte array, and the call returns 0.
        Dim results() As Object = Me.Invoke("GetItem", New Object() {Url})
        Fields = CType(results(1),FieldInformation())
        Stream = CType(results(2),Byte())
        Return CType(results(0),UInteger)
    End Function
    
    Public Function BeginGetItem(ByVal Url As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only Url goes out here, and Fields and Stream are available only from EndGetItem.
        Return Me.BeginInvoke("GetItem", New Object() {Url}, callback, asyncState)
    End Function
    
    Public Function EndGetItem(ByVal asyncResult As System.IAsyncResult, ByRef Fields() As FieldInformation, ByRef Stream() As Byte) As UInteger
        ' This unpacks the same three slots as GetItem and should be called once for each
        ' IAsyncResult returned by BeginGetItem.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Fields = CType(results(1),FieldInformation())
        Stream = CType(results(2),Byte())
        Return CType(results(0),UInteger)
    End Function
    
    Public Overloads Sub GetItemAsync(ByVal Url As String)
        Me.GetItemAsync(Url, Nothing)
    End Sub
    
    Public Overloads Sub GetItemAsync(ByVal Url As String, ByVal userState As Object)
        If (Me.GetItemOperationCompleted Is Nothing) Then
            Me.GetItemOperationCompleted = AddressOf Me.OnGetItemOperationCompleted
        End If
        ' Completion is routed through OnGetItemOperationCompleted to GetItemCompleted, whose args
        ' expose Fields and Stream as properties instead of ByRef parameters.
        Me.InvokeAsync("GetItem", New Object() {Url}, Me.GetItemOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetItemOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetItemCompleted(Me, New GetItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the protected base CancelAsync to make it public. It cancels the pending Async call
    ''' that was started with the same userState object, and that call's completion event then
    ''' reports Cancelled.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
End Class

''' <summary>
''' Entry type of the Results array returned by both copy operations, holding a code, a message and
''' a destination URL. Each property is written as an XML attribute of the element rather than as a
''' child element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class CopyResult
    
    Private errorCodeField As CopyErrorCode
    
    Private errorMessageField As String
    
    Private destinationUrlField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ErrorCode() As CopyErrorCode
        Get
            Return Me.errorCodeField
        End Get
        Set
            Me.errorCodeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ErrorMessage() As String
        Get
            Return Me.errorMessageField
        End Get
        Set
            Me.errorMessageField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DestinationUrl() As String
        Get
            Return Me.destinationUrlField
        End Get
        Set
            Me.destinationUrlField = value
        End Set
    End Property
End Class

''' <summary>
''' Describes one field of an item, sent with CopyIntoItems and returned by GetItem. Every property
''' maps to an XML attribute, so Value always travels as a string whatever Type holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class FieldInformation
    
    Private typeField As FieldType
    
    Private displayNameField As String
    
    Private internalNameField As String
    
    Private idField As System.Guid
    
    Private valueField As String
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Type() As FieldType
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property InternalName() As String
        Get
            Return Me.internalNameField
        End Get
        Set
            Me.internalNameField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Id() As System.Guid
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

''' <summary>
''' Typed view over the InvokeCompletedEventArgs of a CopyIntoItemsLocalAsync call, which keeps the
''' raw results array as received and casts a slot only when a property is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CopyIntoItemsLocalCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private MYresults() As Object
    
    ''' <summary>
    ''' Declared Friend so that only code in this assembly, such as the proxy's completion handler,
    ''' can construct it. The base class stores the error, cancel flag and user state.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.MYresults = results
    End Sub
    
    Public ReadOnly Property Result() As UInteger
        Get
            ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when one
            ' is set, or an InvalidOperationException when the call was cancelled, so handlers
            ' should test Error and Cancelled before reading Result.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.MYresults(0),UInteger)
        End Get
    End Property
    
    Public ReadOnly Property Results() As CopyResult()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.MYresults(1),CopyResult())
        End Get
    End Property
End Class

''' <summary>
''' Same layout as the CopyIntoItemsLocal args, because both copy operations answer with a status
''' and a CopyResult array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CopyIntoItemsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private MYresults() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.MYresults = results
    End Sub
    
    Public ReadOnly Property Result() As UInteger
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.MYresults(0),UInteger)
        End Get
    End Property
    
    Public ReadOnly Property Results() As CopyResult()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.MYresults(1),CopyResult())
        End Get
    End Property
End Class

''' <summary>
''' Completion args for GetItemAsync that expose the three response slots in the same order GetItem
''' unpacks them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetItemCompletedEventArgs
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
    ''' Like Result, this throws before indexing when the call failed or was cancelled.
    ''' </summary>
    Public ReadOnly Property Fields() As FieldInformation()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),FieldInformation())
        End Get
    End Property
    
    ''' <summary>
    ''' Stream returns the array held in the results rather than a copy, and all handlers of one
    ''' event share this args object, so a change made by one handler is seen by the others.
    ''' </summary>
    Public ReadOnly Property Stream() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),Byte())
        End Get
    End Property
End Class
