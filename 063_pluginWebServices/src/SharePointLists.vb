' Wraps the remote Lists SOAP web service in one client class, SharePointLists, so each remote
' operation can be called like an ordinary method. Each operation comes in three calling styles
' built on the SoapHttpClientProtocol base class. The first is a blocking call through Invoke. The
' second is a Begin/End pair through BeginInvoke and EndInvoke. The third is an event-based
' XxxAsync call through InvokeAsync, whose reply reaches a private On...OperationCompleted handler
' that raises a public ...Completed event. The only state an instance holds is the endpoint Url,
' one lazily created completion delegate per operation, and the event subscriber lists. Callers
' must point Url at a real service before any call, and for the event style should attach the
' handler before starting the call.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' The binding attribute ties the class to the ListsSoap binding in the service namespace. The base
''' class reads it together with each method's SoapDocumentMethod attribute to build request
''' envelopes, so changing the binding name or namespace changes what goes on the wire.
''' DebuggerStepThrough makes the debugger step over these thin wrappers instead of into them, so
''' breakpoints belong in calling code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ListsSoap", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class SharePointLists
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Completion delegate for the event-style GetList call. It starts as Nothing, is created on
    ''' the first GetListAsync call, and is reused by every later call on this instance. There is
    ''' exactly one such field per operation, each used only by its own XxxAsync method.
    ''' </summary>
    Private GetListOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListAndViewOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' DeleteList returns nothing, yet it still needs its own delegate, because its handler must
    ''' raise DeleteListCompleted with the error and cancel flag.
    ''' </summary>
    Private DeleteListOperationCompleted As System.Threading.SendOrPostCallback

    Private AddListOperationCompleted As System.Threading.SendOrPostCallback

    Private AddListFromFeatureOperationCompleted As System.Threading.SendOrPostCallback

    Private UpdateListOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListCollectionOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListItemsOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListItemChangesOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListItemChangesWithKnowledgeOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListItemChangesSinceTokenOperationCompleted As System.Threading.SendOrPostCallback

    Private UpdateListItemsOperationCompleted As System.Threading.SendOrPostCallback

    Private UpdateListItemsWithKnowledgeOperationCompleted As System.Threading.SendOrPostCallback

    Private AddDiscussionBoardItemOperationCompleted As System.Threading.SendOrPostCallback

    Private AddWikiPageOperationCompleted As System.Threading.SendOrPostCallback

    Private GetVersionCollectionOperationCompleted As System.Threading.SendOrPostCallback

    Private AddAttachmentOperationCompleted As System.Threading.SendOrPostCallback

    Private GetAttachmentCollectionOperationCompleted As System.Threading.SendOrPostCallback

    Private DeleteAttachmentOperationCompleted As System.Threading.SendOrPostCallback

    Private CheckOutFileOperationCompleted As System.Threading.SendOrPostCallback

    Private UndoCheckOutOperationCompleted As System.Threading.SendOrPostCallback

    Private CheckInFileOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListContentTypesOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListContentTypesAndPropertiesOperationCompleted As System.Threading.SendOrPostCallback

    Private GetListContentTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private CreateContentTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private UpdateContentTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private DeleteContentTypeOperationCompleted As System.Threading.SendOrPostCallback

    Private UpdateContentTypeXmlDocumentOperationCompleted As System.Threading.SendOrPostCallback

    Private UpdateContentTypesXmlDocumentOperationCompleted As System.Threading.SendOrPostCallback

    Private DeleteContentTypeXmlDocumentOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Last of the per-operation delegate fields. An instance that never uses the event style keeps
    ''' all of them Nothing, so the blocking and Begin/End styles allocate no completion delegates.
    ''' </summary>
    Private ApplyContentTypeToListOperationCompleted As System.Threading.SendOrPostCallback

    ''' <summary>
    ''' Builds a client aimed at the local machine and leaves the base class's other settings
    ''' (credentials, timeout, proxy) at their defaults. Set Url to the Lists service address, and
    ''' usually Credentials, before the first call, or every request goes to the local host.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Each request is posted to whatever Url holds when that request is sent, so changing Url
        ' later affects only calls started afterwards.
        Me.Url = "http://localhost"
    End Sub

    ''' <summary>
    ''' Raised once per finished GetListAsync call. It runs on the synchronization context that was
    ''' current when the call was started, or on a pool thread if there was none, so a UI handler
    ''' can touch controls directly. Handlers should look at the error and cancel values passed in
    ''' before trusting the result.
    ''' </summary>
    Public Event GetListCompleted As GetListCompletedEventHandler

    Public Event GetListAndViewCompleted As GetListAndViewCompletedEventHandler

    ''' <summary>
    ''' Carries no result because DeleteList returns nothing; only the error, the cancel flag and
    ''' the user state reach the handler.
    ''' </summary>
    Public Event DeleteListCompleted As DeleteListCompletedEventHandler

    Public Event AddListCompleted As AddListCompletedEventHandler

    Public Event AddListFromFeatureCompleted As AddListFromFeatureCompletedEventHandler

    Public Event UpdateListCompleted As UpdateListCompletedEventHandler

    Public Event GetListCollectionCompleted As GetListCollectionCompletedEventHandler

    ''' <summary>
    ''' Like the other result-bearing events, its args are built from the raw results array;
    ''' unpacking the returned node is left to the args class, not done in this file.
    ''' </summary>
    Public Event GetListItemsCompleted As GetListItemsCompletedEventHandler

    Public Event GetListItemChangesCompleted As GetListItemChangesCompletedEventHandler

    Public Event GetListItemChangesWithKnowledgeCompleted As GetListItemChangesWithKnowledgeCompletedEventHandler

    Public Event GetListItemChangesSinceTokenCompleted As GetListItemChangesSinceTokenCompletedEventHandler

    Public Event UpdateListItemsCompleted As UpdateListItemsCompletedEventHandler

    Public Event UpdateListItemsWithKnowledgeCompleted As UpdateListItemsWithKnowledgeCompletedEventHandler

    Public Event AddDiscussionBoardItemCompleted As AddDiscussionBoardItemCompletedEventHandler

    Public Event AddWikiPageCompleted As AddWikiPageCompletedEventHandler

    Public Event GetVersionCollectionCompleted As GetVersionCollectionCompletedEventHandler

    Public Event AddAttachmentCompleted As AddAttachmentCompletedEventHandler

    Public Event GetAttachmentCollectionCompleted As GetAttachmentCollectionCompletedEventHandler

    ''' <summary>
    ''' One of two events here without a result payload (the other is DeleteListCompleted), so
    ''' handlers learn only success, failure or cancellation.
    ''' </summary>
    Public Event DeleteAttachmentCompleted As DeleteAttachmentCompletedEventHandler

    Public Event CheckOutFileCompleted As CheckOutFileCompletedEventHandler

    Public Event UndoCheckOutCompleted As UndoCheckOutCompletedEventHandler

    Public Event CheckInFileCompleted As CheckInFileCompletedEventHandler

    Public Event GetListContentTypesCompleted As GetListContentTypesCompletedEventHandler

    Public Event GetListContentTypesAndPropertiesCompleted As GetListContentTypesAndPropertiesCompletedEventHandler

    Public Event GetListContentTypeCompleted As GetListContentTypeCompletedEventHandler

    Public Event CreateContentTypeCompleted As CreateContentTypeCompletedEventHandler

    Public Event UpdateContentTypeCompleted As UpdateContentTypeCompletedEventHandler

    Public Event DeleteContentTypeCompleted As DeleteContentTypeCompletedEventHandler

    Public Event UpdateContentTypeXmlDocumentCompleted As UpdateContentTypeXmlDocumentCompletedEventHandler

    Public Event UpdateContentTypesXmlDocumentCompleted As UpdateContentTypesXmlDocumentCompletedEventHandler

    Public Event DeleteContentTypeXmlDocumentCompleted As DeleteContentTypeXmlDocumentCompletedEventHandler

    ''' <summary>
    ''' None of these events fire for the blocking or Begin/End styles; only the matching XxxAsync
    ''' methods lead to them.
    ''' </summary>
    Public Event ApplyContentTypeToListCompleted As ApplyContentTypeToListCompletedEventHandler

    ''' <summary>
    ''' The action string becomes the SOAPAction header. Literal use with the Wrapped style means
    ''' listName is written as a child element of a GetList element in the service namespace. The
    ''' Begin and Async variants find this same attribute through the operation name, so it governs
    ''' all three calling styles.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetList", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetList(ByVal listName As String) As System.Xml.XmlNode
        ' Invoke serializes the arguments in the order of this method's parameters, posts the
        ' envelope to Url, and blocks until the reply is parsed. A SOAP fault surfaces here as a
        ' SoapException and a transport failure as a WebException.
        Dim results() As Object = Me.Invoke("GetList", New Object() {listName})
        ' Element 0 of the returned array is the operation's return value. If the reply carried no
        ' result element, the cast yields Nothing instead of failing, so callers should check
        ' before walking the node.
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    ''' <summary>
    ''' Starts the same request without blocking the caller. callback runs on a background thread
    ''' rather than the caller's context when the reply arrives, and asyncState comes back through
    ''' the IAsyncResult.
    ''' </summary>
    Public Function BeginGetList(ByVal listName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetList", New Object() {listName}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Call this once with the IAsyncResult from BeginGetList. It waits if the reply has not
    ''' arrived yet, and it rethrows any fault or transport error that happened in the background.
    ''' </summary>
    Public Function EndGetList(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    ''' <summary>
    ''' Forwards with a user state of Nothing, so several calls started this way all reach the
    ''' GetListCompleted handler with the same Nothing state and cannot be told apart there.
    ''' </summary>
    Public Overloads Sub GetListAsync(ByVal listName As String)
        Me.GetListAsync(listName, Nothing)
    End Sub

    Public Overloads Sub GetListAsync(ByVal listName As String, ByVal userState As Object)
        ' Creates the delegate only on the first call per instance; later calls, even overlapping
        ' ones, share it.
        If (Me.GetListOperationCompleted Is Nothing) Then
            Me.GetListOperationCompleted = AddressOf Me.OnGetListOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context, sends the request in the
        ' background, and later posts the cached delegate back to that context with an
        ' InvokeCompletedEventArgs. userState is returned with that result and is also the key
        ' that CancelAsync uses to find this pending call.
        Me.InvokeAsync("GetList", New Object() {listName}, Me.GetListOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Runs when an event-style GetList call finishes. It passes the results array, error, cancel
    ''' flag and user state unchanged into GetListCompletedEventArgs.
    ''' </summary>
    Private Sub OnGetListOperationCompleted(ByVal arg As Object)
        ' GetListCompletedEvent is the hidden backing field Visual Basic creates for the event.
        ' Testing it skips building args when nobody is subscribed, so a reply that arrives with
        ' no handler attached is simply dropped.
        If (Not (Me.GetListCompletedEvent) Is Nothing) Then
            ' The base class passes an InvokeCompletedEventArgs boxed as Object, so this cast
            ' recovers its Results, Error, Cancelled and UserState values.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListCompleted(Me, New GetListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Same wrapped literal shape as GetList, with a second child element for viewName; the reply
    ''' is handed back as one XmlNode whose structure this class never inspects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListAndView", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListAndView(ByVal listName As String, ByVal viewName As String) As System.Xml.XmlNode
        ' Position matters: Invoke pairs slot 0 with listName and slot 1 with viewName by
        ' parameter order. Reordering the signature without the array, or the reverse, sends each
        ' value under the other element name.
        Dim results() As Object = Me.Invoke("GetListAndView", New Object() {listName, viewName})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListAndView(ByVal listName As String, ByVal viewName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListAndView", New Object() {listName, viewName}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns Nothing rather than throwing when the reply has no result element; a failed request
    ''' throws here instead.
    ''' </summary>
    Public Function EndGetListAndView(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListAndViewAsync(ByVal listName As String, ByVal viewName As String)
        Me.GetListAndViewAsync(listName, viewName, Nothing)
    End Sub

    ''' <summary>
    ''' userState travels with each call, which is how a handler tells apart several overlapping
    ''' GetListAndViewAsync calls that share one cached delegate.
    ''' </summary>
    Public Overloads Sub GetListAndViewAsync(ByVal listName As String, ByVal viewName As String, ByVal userState As Object)
        If (Me.GetListAndViewOperationCompleted Is Nothing) Then
            Me.GetListAndViewOperationCompleted = AddressOf Me.OnGetListAndViewOperationCompleted
        End If
        Me.InvokeAsync("GetListAndView", New Object() {listName, viewName}, Me.GetListAndViewOperationCompleted, userState)
    End Sub

    Private Sub OnGetListAndViewOperationCompleted(ByVal arg As Object)
        ' If no handler is attached when the call finishes, the reply is discarded, so attach
        ' GetListAndViewCompleted before calling GetListAndViewAsync.
        If (Not (Me.GetListAndViewCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListAndViewCompleted(Me, New GetListAndViewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Declared as a Sub because the service's response has no result element, so there is no value
    ''' to unpack.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/DeleteList", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub DeleteList(ByVal listName As String)
        ' The returned array is ignored, but a fault or transport error still throws here, and
        ' that is the only sign of failure in this style.
        Me.Invoke("DeleteList", New Object() {listName})
    End Sub

    Public Function BeginDeleteList(ByVal listName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteList", New Object() {listName}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Still has to be called after BeginDeleteList even though it returns nothing, because this is
    ''' where a background failure is rethrown.
    ''' </summary>
    Public Sub EndDeleteList(ByVal asyncResult As System.IAsyncResult)
        Me.EndInvoke(asyncResult)
    End Sub

    Public Overloads Sub DeleteListAsync(ByVal listName As String)
        Me.DeleteListAsync(listName, Nothing)
    End Sub

    Public Overloads Sub DeleteListAsync(ByVal listName As String, ByVal userState As Object)
        If (Me.DeleteListOperationCompleted Is Nothing) Then
            Me.DeleteListOperationCompleted = AddressOf Me.OnDeleteListOperationCompleted
        End If
        Me.InvokeAsync("DeleteList", New Object() {listName}, Me.DeleteListOperationCompleted, userState)
    End Sub

    Private Sub OnDeleteListOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' No result exists, so plain System.ComponentModel.AsyncCompletedEventArgs is enough.
            ' DeleteListCompletedEventHandler must therefore accept that base args type.
            RaiseEvent DeleteListCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' templateID is an Integer and is written as an integer element; listName and description go
    ''' as text elements.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/AddList", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddList(ByVal listName As String, ByVal description As String, ByVal templateID As Integer) As System.Xml.XmlNode
        ' Arguments go in the order listName, description, templateID to match the parameter list.
        ' The returned node is the service's reply, passed back without parsing.
        Dim results() As Object = Me.Invoke("AddList", New Object() {listName, description, templateID})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    ''' <summary>
    ''' Takes the same three typed values plus callback and state, so templateID keeps its Integer
    ''' type across all three calling styles.
    ''' </summary>
    Public Function BeginAddList(ByVal listName As String, ByVal description As String, ByVal templateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AddList", New Object() {listName, description, templateID}, callback, asyncState)
    End Function

    Public Function EndAddList(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub AddListAsync(ByVal listName As String, ByVal description As String, ByVal templateID As Integer)
        Me.AddListAsync(listName, description, templateID, Nothing)
    End Sub

    Public Overloads Sub AddListAsync(ByVal listName As String, ByVal description As String, ByVal templateID As Integer, ByVal userState As Object)
        If (Me.AddListOperationCompleted Is Nothing) Then
            Me.AddListOperationCompleted = AddressOf Me.OnAddListOperationCompleted
        End If
        ' userState comes back unchanged in AddListCompletedEventArgs. That lets a caller that
        ' fires several AddListAsync calls match each completion to the list it asked for.
        Me.InvokeAsync("AddList", New Object() {listName, description, templateID}, Me.AddListOperationCompleted, userState)
    End Sub

    Private Sub OnAddListOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddListCompleted(Me, New AddListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' featureID is a System.Guid, which the serializer writes in its standard text form; the other
    ''' three values are as in AddList.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/AddListFromFeature", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddListFromFeature(ByVal listName As String, ByVal description As String, ByVal featureID As System.Guid, ByVal templateID As Integer) As System.Xml.XmlNode
        ' Four slots in declared order: listName, description, featureID, templateID. featureID
        ' sits at index 2, between the values AddList also takes, so an argument array copied from
        ' AddList needs it inserted there.
        Dim results() As Object = Me.Invoke("AddListFromFeature", New Object() {listName, description, featureID, templateID})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginAddListFromFeature(ByVal listName As String, ByVal description As String, ByVal featureID As System.Guid, ByVal templateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AddListFromFeature", New Object() {listName, description, featureID, templateID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Same XmlNode unpacking as EndAddList; a Guid that the service rejects shows up here as a
    ''' rethrown fault.
    ''' </summary>
    Public Function EndAddListFromFeature(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub AddListFromFeatureAsync(ByVal listName As String, ByVal description As String, ByVal featureID As System.Guid, ByVal templateID As Integer)
        Me.AddListFromFeatureAsync(listName, description, featureID, templateID, Nothing)
    End Sub

    Public Overloads Sub AddListFromFeatureAsync(ByVal listName As String, ByVal description As String, ByVal featureID As System.Guid, ByVal templateID As Integer, ByVal userState As Object)
        If (Me.AddListFromFeatureOperationCompleted Is Nothing) Then
            Me.AddListFromFeatureOperationCompleted = AddressOf Me.OnAddListFromFeatureOperationCompleted
        End If
        Me.InvokeAsync("AddListFromFeature", New Object() {listName, description, featureID, templateID}, Me.AddListFromFeatureOperationCompleted, userState)
    End Sub

    Private Sub OnAddListFromFeatureOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddListFromFeatureCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the whole results array to AddListFromFeatureCompletedEventArgs; reading
            ' element 0 is that class's job.
            RaiseEvent AddListFromFeatureCompleted(Me, New AddListFromFeatureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Four of the six arguments are XmlNode fragments, written into the request as they are. The
    ''' caller must build well-formed property and field XML, and listVersion travels as a string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/UpdateList", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateList(ByVal listName As String, ByVal listProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal listVersion As String) As System.Xml.XmlNode
        ' Six slots in the order listName, listProperties, newFields, updateFields, deleteFields,
        ' listVersion. The three field fragments share a type, so swapping them compiles and only
        ' shows in the service's behaviour.
        Dim results() As Object = Me.Invoke("UpdateList", New Object() {listName, listProperties, newFields, updateFields, deleteFields, listVersion})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    ''' <summary>
    ''' The same six values followed by callback and asyncState. The IAsyncResult returned here is
    ''' the only handle EndUpdateList accepts.
    ''' </summary>
    Public Function BeginUpdateList(ByVal listName As String, ByVal listProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal listVersion As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateList", New Object() {listName, listProperties, newFields, updateFields, deleteFields, listVersion}, callback, asyncState)
    End Function

    Public Function EndUpdateList(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub UpdateListAsync(ByVal listName As String, ByVal listProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal listVersion As String)
        Me.UpdateListAsync(listName, listProperties, newFields, updateFields, deleteFields, listVersion, Nothing)
    End Sub

    Public Overloads Sub UpdateListAsync(ByVal listName As String, ByVal listProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal listVersion As String, ByVal userState As Object)
        If (Me.UpdateListOperationCompleted Is Nothing) Then
            Me.UpdateListOperationCompleted = AddressOf Me.OnUpdateListOperationCompleted
        End If
        ' Same argument order as the blocking call; the reply node reaches the handler inside
        ' UpdateListCompletedEventArgs.
        Me.InvokeAsync("UpdateList", New Object() {listName, listProperties, newFields, updateFields, deleteFields, listVersion}, Me.UpdateListOperationCompleted, userState)
    End Sub

    Private Sub OnUpdateListOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateListCompleted(Me, New UpdateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Takes no arguments: the wrapped request is an empty GetListCollection element, and the reply
    ''' node is returned as received.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListCollection", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListCollection() As System.Xml.XmlNode
        ' New Object(-1) {} declares an array whose upper bound is -1, that is, zero elements.
        ' Invoke still needs an array, and its length has to match the method's zero parameters.
        Dim results() As Object = Me.Invoke("GetListCollection", New Object(-1) {})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListCollection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Passes the same empty array as the blocking call, followed only by callback and state.
        Return Me.BeginInvoke("GetListCollection", New Object(-1) {}, callback, asyncState)
    End Function

    Public Function EndGetListCollection(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListCollectionAsync()
        ' The two overloads differ only in the user state, since the operation has no other
        ' inputs.
        Me.GetListCollectionAsync(Nothing)
    End Sub

    Public Overloads Sub GetListCollectionAsync(ByVal userState As Object)
        If (Me.GetListCollectionOperationCompleted Is Nothing) Then
            Me.GetListCollectionOperationCompleted = AddressOf Me.OnGetListCollectionOperationCompleted
        End If
        ' A fresh empty argument array is built for each call rather than shared between calls.
        Me.InvokeAsync("GetListCollection", New Object(-1) {}, Me.GetListCollectionOperationCompleted, userState)
    End Sub

    Private Sub OnGetListCollectionOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListCollectionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListCollectionCompleted(Me, New GetListCollectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Seven arguments. listName and viewName are strings. query, viewFields and queryOptions are
    ''' XmlNode fragments. rowLimit and webID are strings, so any row count must be turned into text
    ''' by the caller.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListItems", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListItems(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal webID As String) As System.Xml.XmlNode
        ' Array order must follow the signature exactly. Three arguments share the XmlNode type
        ' and four share String, so a swap compiles and only shows in the service's reply.
        Dim results() As Object = Me.Invoke("GetListItems", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, webID})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListItems(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal webID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListItems", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, webID}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Rethrows a fault from the background request; otherwise returns the reply node unparsed, or
    ''' Nothing if it was missing.
    ''' </summary>
    Public Function EndGetListItems(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListItemsAsync(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal webID As String)
        Me.GetListItemsAsync(listName, viewName, query, viewFields, rowLimit, queryOptions, webID, Nothing)
    End Sub

    Public Overloads Sub GetListItemsAsync(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal webID As String, ByVal userState As Object)
        If (Me.GetListItemsOperationCompleted Is Nothing) Then
            Me.GetListItemsOperationCompleted = AddressOf Me.OnGetListItemsOperationCompleted
        End If
        ' The same seven values are packed again in the same order. The blocking, Begin and Async
        ' methods each build their own array, so a signature change has to be made in all of them
        ' together.
        Me.InvokeAsync("GetListItems", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, webID}, Me.GetListItemsOperationCompleted, userState)
    End Sub

    Private Sub OnGetListItemsOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListItemsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the reply for GetListItemsCompleted; skipped entirely when no handler is
            ' attached.
            RaiseEvent GetListItemsCompleted(Me, New GetListItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' since is passed as text, not a DateTime, so its format is up to the caller; viewFields and
    ''' contains are XML fragments.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListItemChanges", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListItemChanges(ByVal listName As String, ByVal viewFields As System.Xml.XmlNode, ByVal since As String, ByVal contains As System.Xml.XmlNode) As System.Xml.XmlNode
        ' Slots in order: listName, viewFields, since, contains; both XmlNode values sit at the
        ' odd indexes 1 and 3.
        Dim results() As Object = Me.Invoke("GetListItemChanges", New Object() {listName, viewFields, since, contains})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListItemChanges(ByVal listName As String, ByVal viewFields As System.Xml.XmlNode, ByVal since As String, ByVal contains As System.Xml.XmlNode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListItemChanges", New Object() {listName, viewFields, since, contains}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks element 0 as XmlNode, like the other change queries.
    ''' </summary>
    Public Function EndGetListItemChanges(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListItemChangesAsync(ByVal listName As String, ByVal viewFields As System.Xml.XmlNode, ByVal since As String, ByVal contains As System.Xml.XmlNode)
        Me.GetListItemChangesAsync(listName, viewFields, since, contains, Nothing)
    End Sub

    Public Overloads Sub GetListItemChangesAsync(ByVal listName As String, ByVal viewFields As System.Xml.XmlNode, ByVal since As String, ByVal contains As System.Xml.XmlNode, ByVal userState As Object)
        If (Me.GetListItemChangesOperationCompleted Is Nothing) Then
            Me.GetListItemChangesOperationCompleted = AddressOf Me.OnGetListItemChangesOperationCompleted
        End If
        ' The cached delegate sends the result to OnGetListItemChangesOperationCompleted, which
        ' raises GetListItemChangesCompleted.
        Me.InvokeAsync("GetListItemChanges", New Object() {listName, viewFields, since, contains}, Me.GetListItemChangesOperationCompleted, userState)
    End Sub

    Private Sub OnGetListItemChangesOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListItemChangesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListItemChangesCompleted(Me, New GetListItemChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The widest operation in the class with nine arguments. The first six match GetListItems
    ''' without webID, followed by syncScope as a string, knowledge as an XmlNode and contains as an
    ''' XmlNode.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListItemChangesWithKnowledge", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListItemChangesWithKnowledge(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode, ByVal contains As System.Xml.XmlNode) As System.Xml.XmlNode
        ' Nine slots ending with syncScope, knowledge, contains. The first six line up with the
        ' GetListItems order, so values built for that call fit the same positions.
        Dim results() As Object = Me.Invoke("GetListItemChangesWithKnowledge", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, syncScope, knowledge, contains})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    ''' <summary>
    ''' Eleven parameters: the nine request values, then callback and asyncState.
    ''' </summary>
    Public Function BeginGetListItemChangesWithKnowledge(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode, ByVal contains As System.Xml.XmlNode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListItemChangesWithKnowledge", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, syncScope, knowledge, contains}, callback, asyncState)
    End Function

    Public Function EndGetListItemChangesWithKnowledge(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListItemChangesWithKnowledgeAsync(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode, ByVal contains As System.Xml.XmlNode)
        Me.GetListItemChangesWithKnowledgeAsync(listName, viewName, query, viewFields, rowLimit, queryOptions, syncScope, knowledge, contains, Nothing)
    End Sub

    Public Overloads Sub GetListItemChangesWithKnowledgeAsync(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode, ByVal contains As System.Xml.XmlNode, ByVal userState As Object)
        If (Me.GetListItemChangesWithKnowledgeOperationCompleted Is Nothing) Then
            Me.GetListItemChangesWithKnowledgeOperationCompleted = AddressOf Me.OnGetListItemChangesWithKnowledgeOperationCompleted
        End If
        ' The delegate and userState are placed after the nine-element array, and the order inside
        ' the array is the same as in the blocking call.
        Me.InvokeAsync("GetListItemChangesWithKnowledge", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, syncScope, knowledge, contains}, Me.GetListItemChangesWithKnowledgeOperationCompleted, userState)
    End Sub

    Private Sub OnGetListItemChangesWithKnowledgeOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListItemChangesWithKnowledgeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListItemChangesWithKnowledgeCompleted(Me, New GetListItemChangesWithKnowledgeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' changeToken and contains follow the same six leading values as GetListItems. This class
    ''' keeps no token between calls, so a caller polling for changes must store whatever token it
    ''' wants to send next time.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListItemChangesSinceToken", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListItemChangesSinceToken(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal changeToken As String, ByVal contains As System.Xml.XmlNode) As System.Xml.XmlNode
        ' Eight slots; changeToken is at index 6 and contains at index 7.
        Dim results() As Object = Me.Invoke("GetListItemChangesSinceToken", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, changeToken, contains})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListItemChangesSinceToken(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal changeToken As String, ByVal contains As System.Xml.XmlNode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListItemChangesSinceToken", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, changeToken, contains}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the reply node, from which the caller reads anything it needs for the next round;
    ''' nothing is cached on the instance.
    ''' </summary>
    Public Function EndGetListItemChangesSinceToken(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListItemChangesSinceTokenAsync(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal changeToken As String, ByVal contains As System.Xml.XmlNode)
        Me.GetListItemChangesSinceTokenAsync(listName, viewName, query, viewFields, rowLimit, queryOptions, changeToken, contains, Nothing)
    End Sub

    Public Overloads Sub GetListItemChangesSinceTokenAsync(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal changeToken As String, ByVal contains As System.Xml.XmlNode, ByVal userState As Object)
        If (Me.GetListItemChangesSinceTokenOperationCompleted Is Nothing) Then
            Me.GetListItemChangesSinceTokenOperationCompleted = AddressOf Me.OnGetListItemChangesSinceTokenOperationCompleted
        End If
        Me.InvokeAsync("GetListItemChangesSinceToken", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, changeToken, contains}, Me.GetListItemChangesSinceTokenOperationCompleted, userState)
    End Sub

    Private Sub OnGetListItemChangesSinceTokenOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListItemChangesSinceTokenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the results for GetListItemChangesSinceTokenCompleted, along with the user
            ' state that identifies which polling call finished.
            RaiseEvent GetListItemChangesSinceTokenCompleted(Me, New GetListItemChangesSinceTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Two arguments: the list name and an updates fragment holding the batch of changes as XML
    ''' built by the caller.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/UpdateListItems", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateListItems(ByVal listName As String, ByVal updates As System.Xml.XmlNode) As System.Xml.XmlNode
        ' Slot 0 is listName and slot 1 is updates; the reply node comes back as received.
        Dim results() As Object = Me.Invoke("UpdateListItems", New Object() {listName, updates})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginUpdateListItems(ByVal listName As String, ByVal updates As System.Xml.XmlNode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateListItems", New Object() {listName, updates}, callback, asyncState)
    End Function

    ''' <summary>
    ''' A fault from the update batch is rethrown here, not at BeginUpdateListItems.
    ''' </summary>
    Public Function EndUpdateListItems(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub UpdateListItemsAsync(ByVal listName As String, ByVal updates As System.Xml.XmlNode)
        Me.UpdateListItemsAsync(listName, updates, Nothing)
    End Sub

    Public Overloads Sub UpdateListItemsAsync(ByVal listName As String, ByVal updates As System.Xml.XmlNode, ByVal userState As Object)
        If (Me.UpdateListItemsOperationCompleted Is Nothing) Then
            Me.UpdateListItemsOperationCompleted = AddressOf Me.OnUpdateListItemsOperationCompleted
        End If
        ' Returns at once. Request failures do not throw from here; they arrive in the error value
        ' handed to UpdateListItemsCompleted.
        Me.InvokeAsync("UpdateListItems", New Object() {listName, updates}, Me.UpdateListItemsOperationCompleted, userState)
    End Sub

    Private Sub OnUpdateListItemsOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateListItemsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateListItemsCompleted(Me, New UpdateListItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Extends UpdateListItems with syncScope (a string) and knowledge (an XmlNode), which come
    ''' after the two shared arguments.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/UpdateListItemsWithKnowledge", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateListItemsWithKnowledge(ByVal listName As String, ByVal updates As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode) As System.Xml.XmlNode
        ' Slots: listName, updates, syncScope, knowledge; the first two match UpdateListItems at
        ' the same indexes.
        Dim results() As Object = Me.Invoke("UpdateListItemsWithKnowledge", New Object() {listName, updates, syncScope, knowledge})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginUpdateListItemsWithKnowledge(ByVal listName As String, ByVal updates As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateListItemsWithKnowledge", New Object() {listName, updates, syncScope, knowledge}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Same unpacking as EndUpdateListItems.
    ''' </summary>
    Public Function EndUpdateListItemsWithKnowledge(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub UpdateListItemsWithKnowledgeAsync(ByVal listName As String, ByVal updates As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode)
        Me.UpdateListItemsWithKnowledgeAsync(listName, updates, syncScope, knowledge, Nothing)
    End Sub

    Public Overloads Sub UpdateListItemsWithKnowledgeAsync(ByVal listName As String, ByVal updates As System.Xml.XmlNode, ByVal syncScope As String, ByVal knowledge As System.Xml.XmlNode, ByVal userState As Object)
        If (Me.UpdateListItemsWithKnowledgeOperationCompleted Is Nothing) Then
            Me.UpdateListItemsWithKnowledgeOperationCompleted = AddressOf Me.OnUpdateListItemsWithKnowledgeOperationCompleted
        End If
        Me.InvokeAsync("UpdateListItemsWithKnowledge", New Object() {listName, updates, syncScope, knowledge}, Me.UpdateListItemsWithKnowledgeOperationCompleted, userState)
    End Sub

    Private Sub OnUpdateListItemsWithKnowledgeOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateListItemsWithKnowledgeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises UpdateListItemsWithKnowledgeCompleted with the raw results, the error, the
            ' cancel flag and the user state.
            RaiseEvent UpdateListItemsWithKnowledgeCompleted(Me, New UpdateListItemsWithKnowledgeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The XmlElement attribute makes the serializer write message as base64 text inside its
    ''' element. The bytes are carried as given, and the reply is an XmlNode.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/AddDiscussionBoardItem", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddDiscussionBoardItem(ByVal listName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal message() As Byte) As System.Xml.XmlNode
        ' Slots: listName, message; the byte array is boxed into the object array as a single
        ' element.
        Dim results() As Object = Me.Invoke("AddDiscussionBoardItem", New Object() {listName, message})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    ''' <summary>
    ''' The Begin, End and Async forms carry no attribute on message, but they reach the same
    ''' operation metadata through the name AddDiscussionBoardItem, so the base64 encoding applies
    ''' to them too.
    ''' </summary>
    Public Function BeginAddDiscussionBoardItem(ByVal listName As String, ByVal message() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AddDiscussionBoardItem", New Object() {listName, message}, callback, asyncState)
    End Function

    Public Function EndAddDiscussionBoardItem(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub AddDiscussionBoardItemAsync(ByVal listName As String, ByVal message() As Byte)
        Me.AddDiscussionBoardItemAsync(listName, message, Nothing)
    End Sub

    Public Overloads Sub AddDiscussionBoardItemAsync(ByVal listName As String, ByVal message() As Byte, ByVal userState As Object)
        If (Me.AddDiscussionBoardItemOperationCompleted Is Nothing) Then
            Me.AddDiscussionBoardItemOperationCompleted = AddressOf Me.OnAddDiscussionBoardItemOperationCompleted
        End If
        ' Same two-element array as the blocking call, plus the cached delegate and user state.
        Me.InvokeAsync("AddDiscussionBoardItem", New Object() {listName, message}, Me.AddDiscussionBoardItemOperationCompleted, userState)
    End Sub

    Private Sub OnAddDiscussionBoardItemOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddDiscussionBoardItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddDiscussionBoardItemCompleted(Me, New AddDiscussionBoardItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Takes strListName, a list-relative page address and the page content, all as strings; the
    ''' reply is an XmlNode.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/AddWikiPage", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddWikiPage(ByVal strListName As String, ByVal listRelPageUrl As String, ByVal wikiContent As String) As System.Xml.XmlNode
        ' Order: strListName, listRelPageUrl, wikiContent. The first parameter name differs from
        ' the listName used elsewhere, but it fills the same leading position.
        Dim results() As Object = Me.Invoke("AddWikiPage", New Object() {strListName, listRelPageUrl, wikiContent})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginAddWikiPage(ByVal strListName As String, ByVal listRelPageUrl As String, ByVal wikiContent As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AddWikiPage", New Object() {strListName, listRelPageUrl, wikiContent}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns Nothing if the reply has no result element; faults are rethrown.
    ''' </summary>
    Public Function EndAddWikiPage(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub AddWikiPageAsync(ByVal strListName As String, ByVal listRelPageUrl As String, ByVal wikiContent As String)
        Me.AddWikiPageAsync(strListName, listRelPageUrl, wikiContent, Nothing)
    End Sub

    Public Overloads Sub AddWikiPageAsync(ByVal strListName As String, ByVal listRelPageUrl As String, ByVal wikiContent As String, ByVal userState As Object)
        If (Me.AddWikiPageOperationCompleted Is Nothing) Then
            Me.AddWikiPageOperationCompleted = AddressOf Me.OnAddWikiPageOperationCompleted
        End If
        ' Three string slots in the same order, sent in the background with the cached delegate.
        Me.InvokeAsync("AddWikiPage", New Object() {strListName, listRelPageUrl, wikiContent}, Me.AddWikiPageOperationCompleted, userState)
    End Sub

    Private Sub OnAddWikiPageOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddWikiPageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddWikiPageCompleted(Me, New AddWikiPageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' All three identifiers, including the item ID, are strings, so a numeric ID must be formatted
    ''' by the caller (item 7 goes as "7").
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetVersionCollection", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetVersionCollection(ByVal strlistID As String, ByVal strlistItemID As String, ByVal strFieldName As String) As System.Xml.XmlNode
        ' Slots: strlistID, strlistItemID, strFieldName; the names differ in casing from the rest
        ' of the class but fill these positions in order.
        Dim results() As Object = Me.Invoke("GetVersionCollection", New Object() {strlistID, strlistItemID, strFieldName})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetVersionCollection(ByVal strlistID As String, ByVal strlistItemID As String, ByVal strFieldName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetVersionCollection", New Object() {strlistID, strlistItemID, strFieldName}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks the reply node; nothing about it is checked here.
    ''' </summary>
    Public Function EndGetVersionCollection(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetVersionCollectionAsync(ByVal strlistID As String, ByVal strlistItemID As String, ByVal strFieldName As String)
        Me.GetVersionCollectionAsync(strlistID, strlistItemID, strFieldName, Nothing)
    End Sub

    Public Overloads Sub GetVersionCollectionAsync(ByVal strlistID As String, ByVal strlistItemID As String, ByVal strFieldName As String, ByVal userState As Object)
        If (Me.GetVersionCollectionOperationCompleted Is Nothing) Then
            Me.GetVersionCollectionOperationCompleted = AddressOf Me.OnGetVersionCollectionOperationCompleted
        End If
        Me.InvokeAsync("GetVersionCollection", New Object() {strlistID, strlistItemID, strFieldName}, Me.GetVersionCollectionOperationCompleted, userState)
    End Sub

    Private Sub OnGetVersionCollectionOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetVersionCollectionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the results for GetVersionCollectionCompleted when a handler is attached.
            RaiseEvent GetVersionCollectionCompleted(Me, New GetVersionCollectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Returns a String rather than an XmlNode. The attribute on attachment makes the serializer
    ''' base64-encode the bytes, and it covers the Begin and Async forms through the shared
    ''' operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/AddAttachment", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddAttachment(ByVal listName As String, ByVal listItemID As String, ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal attachment() As Byte) As String
        ' Slots: listName, listItemID, fileName, attachment; listItemID is text like the other IDs
        ' in this class.
        Dim results() As Object = Me.Invoke("AddAttachment", New Object() {listName, listItemID, fileName, attachment})
        ' results(0) holds the string the service replies with; CType passes Nothing through if it
        ' is absent.
        Return CType(results(0),String)
    End Function

    Public Function BeginAddAttachment(ByVal listName As String, ByVal listItemID As String, ByVal fileName As String, ByVal attachment() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AddAttachment", New Object() {listName, listItemID, fileName, attachment}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Same String result as the blocking call, with any background failure rethrown first.
    ''' </summary>
    Public Function EndAddAttachment(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function

    Public Overloads Sub AddAttachmentAsync(ByVal listName As String, ByVal listItemID As String, ByVal fileName As String, ByVal attachment() As Byte)
        Me.AddAttachmentAsync(listName, listItemID, fileName, attachment, Nothing)
    End Sub

    Public Overloads Sub AddAttachmentAsync(ByVal listName As String, ByVal listItemID As String, ByVal fileName As String, ByVal attachment() As Byte, ByVal userState As Object)
        If (Me.AddAttachmentOperationCompleted Is Nothing) Then
            Me.AddAttachmentOperationCompleted = AddressOf Me.OnAddAttachmentOperationCompleted
        End If
        Me.InvokeAsync("AddAttachment", New Object() {listName, listItemID, fileName, attachment}, Me.AddAttachmentOperationCompleted, userState)
    End Sub

    Private Sub OnAddAttachmentOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddAttachmentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' AddAttachmentCompletedEventArgs receives the raw array whose element 0 is that
            ' returned string.
            RaiseEvent AddAttachmentCompleted(Me, New AddAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Sends one list name and one item ID, both as strings, and returns the reply node.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetAttachmentCollection", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAttachmentCollection(ByVal listName As String, ByVal listItemID As String) As System.Xml.XmlNode
        ' Slots: listName, listItemID.
        Dim results() As Object = Me.Invoke("GetAttachmentCollection", New Object() {listName, listItemID})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetAttachmentCollection(ByVal listName As String, ByVal listItemID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetAttachmentCollection", New Object() {listName, listItemID}, callback, asyncState)
    End Function

    Public Function EndGetAttachmentCollection(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetAttachmentCollectionAsync(ByVal listName As String, ByVal listItemID As String)
        Me.GetAttachmentCollectionAsync(listName, listItemID, Nothing)
    End Sub

    Public Overloads Sub GetAttachmentCollectionAsync(ByVal listName As String, ByVal listItemID As String, ByVal userState As Object)
        If (Me.GetAttachmentCollectionOperationCompleted Is Nothing) Then
            Me.GetAttachmentCollectionOperationCompleted = AddressOf Me.OnGetAttachmentCollectionOperationCompleted
        End If
        ' Packs the same two values, in the same order, for the background call.
        Me.InvokeAsync("GetAttachmentCollection", New Object() {listName, listItemID}, Me.GetAttachmentCollectionOperationCompleted, userState)
    End Sub

    Private Sub OnGetAttachmentCollectionOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAttachmentCollectionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetAttachmentCollectionCompleted(Me, New GetAttachmentCollectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Second operation declared as a Sub; its response carries no value, so only exceptions report
    ''' failure.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/DeleteAttachment", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub DeleteAttachment(ByVal listName As String, ByVal listItemID As String, ByVal url As String)
        ' Slots: listName, listItemID, url; the array Invoke returns is discarded.
        Me.Invoke("DeleteAttachment", New Object() {listName, listItemID, url})
    End Sub

    Public Function BeginDeleteAttachment(ByVal listName As String, ByVal listItemID As String, ByVal url As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteAttachment", New Object() {listName, listItemID, url}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Must be called to learn whether the background delete failed, since there is no return value
    ''' to check.
    ''' </summary>
    Public Sub EndDeleteAttachment(ByVal asyncResult As System.IAsyncResult)
        Me.EndInvoke(asyncResult)
    End Sub

    Public Overloads Sub DeleteAttachmentAsync(ByVal listName As String, ByVal listItemID As String, ByVal url As String)
        Me.DeleteAttachmentAsync(listName, listItemID, url, Nothing)
    End Sub

    Public Overloads Sub DeleteAttachmentAsync(ByVal listName As String, ByVal listItemID As String, ByVal url As String, ByVal userState As Object)
        If (Me.DeleteAttachmentOperationCompleted Is Nothing) Then
            Me.DeleteAttachmentOperationCompleted = AddressOf Me.OnDeleteAttachmentOperationCompleted
        End If
        Me.InvokeAsync("DeleteAttachment", New Object() {listName, listItemID, url}, Me.DeleteAttachmentOperationCompleted, userState)
    End Sub

    Private Sub OnDeleteAttachmentOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteAttachmentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Uses plain AsyncCompletedEventArgs because there is no result to carry.
            RaiseEvent DeleteAttachmentCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Returns a Boolean. checkoutToLocal and lastmodified are strings, not Boolean or DateTime, so
    ''' their text format is set by the caller.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/CheckOutFile", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckOutFile(ByVal pageUrl As String, ByVal checkoutToLocal As String, ByVal lastmodified As String) As Boolean
        ' Slots: pageUrl, checkoutToLocal, lastmodified.
        Dim results() As Object = Me.Invoke("CheckOutFile", New Object() {pageUrl, checkoutToLocal, lastmodified})
        ' CType unboxes the Boolean. If the element were missing, Visual Basic would turn Nothing
        ' into False, so False alone does not tell a refusal from an empty reply.
        Return CType(results(0),Boolean)
    End Function

    Public Function BeginCheckOutFile(ByVal pageUrl As String, ByVal checkoutToLocal As String, ByVal lastmodified As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckOutFile", New Object() {pageUrl, checkoutToLocal, lastmodified}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Same unboxing; when the request itself fails this throws instead of returning False.
    ''' </summary>
    Public Function EndCheckOutFile(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function

    Public Overloads Sub CheckOutFileAsync(ByVal pageUrl As String, ByVal checkoutToLocal As String, ByVal lastmodified As String)
        Me.CheckOutFileAsync(pageUrl, checkoutToLocal, lastmodified, Nothing)
    End Sub

    Public Overloads Sub CheckOutFileAsync(ByVal pageUrl As String, ByVal checkoutToLocal As String, ByVal lastmodified As String, ByVal userState As Object)
        If (Me.CheckOutFileOperationCompleted Is Nothing) Then
            Me.CheckOutFileOperationCompleted = AddressOf Me.OnCheckOutFileOperationCompleted
        End If
        Me.InvokeAsync("CheckOutFile", New Object() {pageUrl, checkoutToLocal, lastmodified}, Me.CheckOutFileOperationCompleted, userState)
    End Sub

    Private Sub OnCheckOutFileOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckOutFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' CheckOutFileCompletedEventArgs receives the array whose element 0 is the boxed
            ' Boolean.
            RaiseEvent CheckOutFileCompleted(Me, New CheckOutFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Single-argument call returning a Boolean; pageUrl is the only element in the wrapped
    ''' request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/UndoCheckOut", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UndoCheckOut(ByVal pageUrl As String) As Boolean
        Dim results() As Object = Me.Invoke("UndoCheckOut", New Object() {pageUrl})
        ' Unboxes the Boolean, with Nothing becoming False as for CheckOutFile.
        Return CType(results(0),Boolean)
    End Function

    Public Function BeginUndoCheckOut(ByVal pageUrl As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UndoCheckOut", New Object() {pageUrl}, callback, asyncState)
    End Function

    Public Function EndUndoCheckOut(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function

    Public Overloads Sub UndoCheckOutAsync(ByVal pageUrl As String)
        Me.UndoCheckOutAsync(pageUrl, Nothing)
    End Sub

    Public Overloads Sub UndoCheckOutAsync(ByVal pageUrl As String, ByVal userState As Object)
        If (Me.UndoCheckOutOperationCompleted Is Nothing) Then
            Me.UndoCheckOutOperationCompleted = AddressOf Me.OnUndoCheckOutOperationCompleted
        End If
        ' One-element array holding pageUrl, plus the cached delegate and user state.
        Me.InvokeAsync("UndoCheckOut", New Object() {pageUrl}, Me.UndoCheckOutOperationCompleted, userState)
    End Sub

    Private Sub OnUndoCheckOutOperationCompleted(ByVal arg As Object)
        If (Not (Me.UndoCheckOutCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UndoCheckOutCompleted(Me, New UndoCheckOutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' All three inputs are strings, including CheckinType, so any mode must be supplied as text.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/CheckInFile", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckInFile(ByVal pageUrl As String, ByVal comment As String, ByVal CheckinType As String) As Boolean
        ' Slots: pageUrl, comment, CheckinType.
        Dim results() As Object = Me.Invoke("CheckInFile", New Object() {pageUrl, comment, CheckinType})
        Return CType(results(0),Boolean)
    End Function

    Public Function BeginCheckInFile(ByVal pageUrl As String, ByVal comment As String, ByVal CheckinType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckInFile", New Object() {pageUrl, comment, CheckinType}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the unboxed Boolean or rethrows the background failure.
    ''' </summary>
    Public Function EndCheckInFile(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function

    Public Overloads Sub CheckInFileAsync(ByVal pageUrl As String, ByVal comment As String, ByVal CheckinType As String)
        Me.CheckInFileAsync(pageUrl, comment, CheckinType, Nothing)
    End Sub

    Public Overloads Sub CheckInFileAsync(ByVal pageUrl As String, ByVal comment As String, ByVal CheckinType As String, ByVal userState As Object)
        If (Me.CheckInFileOperationCompleted Is Nothing) Then
            Me.CheckInFileOperationCompleted = AddressOf Me.OnCheckInFileOperationCompleted
        End If
        Me.InvokeAsync("CheckInFile", New Object() {pageUrl, comment, CheckinType}, Me.CheckInFileOperationCompleted, userState)
    End Sub

    Private Sub OnCheckInFileOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckInFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw result for CheckInFileCompleted.
            RaiseEvent CheckInFileCompleted(Me, New CheckInFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' contentTypeId goes as a string element next to listName; the reply node is returned as
    ''' received.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListContentTypes", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListContentTypes(ByVal listName As String, ByVal contentTypeId As String) As System.Xml.XmlNode
        ' Slots: listName, contentTypeId.
        Dim results() As Object = Me.Invoke("GetListContentTypes", New Object() {listName, contentTypeId})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListContentTypes(ByVal listName As String, ByVal contentTypeId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListContentTypes", New Object() {listName, contentTypeId}, callback, asyncState)
    End Function

    Public Function EndGetListContentTypes(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListContentTypesAsync(ByVal listName As String, ByVal contentTypeId As String)
        Me.GetListContentTypesAsync(listName, contentTypeId, Nothing)
    End Sub

    Public Overloads Sub GetListContentTypesAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal userState As Object)
        If (Me.GetListContentTypesOperationCompleted Is Nothing) Then
            Me.GetListContentTypesOperationCompleted = AddressOf Me.OnGetListContentTypesOperationCompleted
        End If
        ' Same two-slot array as the blocking call.
        Me.InvokeAsync("GetListContentTypes", New Object() {listName, contentTypeId}, Me.GetListContentTypesOperationCompleted, userState)
    End Sub

    Private Sub OnGetListContentTypesOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListContentTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListContentTypesCompleted(Me, New GetListContentTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' includeWebPropertiesSpecified is never sent itself. XmlIgnore keeps it off the wire, and the
    ''' serializer uses it to decide whether includeWebProperties goes into the request. For
    ''' example, (..., True, False) sends no includeWebProperties element, while (..., True, True)
    ''' sends it as true.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListContentTypesAndProperties", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListContentTypesAndProperties(ByVal listName As String, ByVal contentTypeId As String, ByVal propertyPrefix As String, ByVal includeWebProperties As Boolean, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal includeWebPropertiesSpecified As Boolean) As System.Xml.XmlNode
        ' The flag still occupies slot 4, because Invoke maps array positions to every parameter
        ' of this method, including the ignored one; dropping it would shift the mapping.
        Dim results() As Object = Me.Invoke("GetListContentTypesAndProperties", New Object() {listName, contentTypeId, propertyPrefix, includeWebProperties, includeWebPropertiesSpecified})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListContentTypesAndProperties(ByVal listName As String, ByVal contentTypeId As String, ByVal propertyPrefix As String, ByVal includeWebProperties As Boolean, ByVal includeWebPropertiesSpecified As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Like the blocking call, passes all five values including the flag; the attribute on the
        ' blocking signature still applies through the shared operation name.
        Return Me.BeginInvoke("GetListContentTypesAndProperties", New Object() {listName, contentTypeId, propertyPrefix, includeWebProperties, includeWebPropertiesSpecified}, callback, asyncState)
    End Function

    Public Function EndGetListContentTypesAndProperties(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    ''' <summary>
    ''' Callers of the event style must pass the Specified flag too, or includeWebProperties is left
    ''' out of the request whatever its value.
    ''' </summary>
    Public Overloads Sub GetListContentTypesAndPropertiesAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal propertyPrefix As String, ByVal includeWebProperties As Boolean, ByVal includeWebPropertiesSpecified As Boolean)
        Me.GetListContentTypesAndPropertiesAsync(listName, contentTypeId, propertyPrefix, includeWebProperties, includeWebPropertiesSpecified, Nothing)
    End Sub

    Public Overloads Sub GetListContentTypesAndPropertiesAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal propertyPrefix As String, ByVal includeWebProperties As Boolean, ByVal includeWebPropertiesSpecified As Boolean, ByVal userState As Object)
        If (Me.GetListContentTypesAndPropertiesOperationCompleted Is Nothing) Then
            Me.GetListContentTypesAndPropertiesOperationCompleted = AddressOf Me.OnGetListContentTypesAndPropertiesOperationCompleted
        End If
        Me.InvokeAsync("GetListContentTypesAndProperties", New Object() {listName, contentTypeId, propertyPrefix, includeWebProperties, includeWebPropertiesSpecified}, Me.GetListContentTypesAndPropertiesOperationCompleted, userState)
    End Sub

    Private Sub OnGetListContentTypesAndPropertiesOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListContentTypesAndPropertiesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListContentTypesAndPropertiesCompleted(Me, New GetListContentTypesAndPropertiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Sends listName and contentTypeId, both strings, and returns the reply node.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListContentType", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListContentType(ByVal listName As String, ByVal contentTypeId As String) As System.Xml.XmlNode
        ' Slots: listName, contentTypeId, the same pair as GetListContentTypes.
        Dim results() As Object = Me.Invoke("GetListContentType", New Object() {listName, contentTypeId})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginGetListContentType(ByVal listName As String, ByVal contentTypeId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListContentType", New Object() {listName, contentTypeId}, callback, asyncState)
    End Function

    Public Function EndGetListContentType(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub GetListContentTypeAsync(ByVal listName As String, ByVal contentTypeId As String)
        Me.GetListContentTypeAsync(listName, contentTypeId, Nothing)
    End Sub

    Public Overloads Sub GetListContentTypeAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal userState As Object)
        If (Me.GetListContentTypeOperationCompleted Is Nothing) Then
            Me.GetListContentTypeOperationCompleted = AddressOf Me.OnGetListContentTypeOperationCompleted
        End If
        ' Two-slot array with the cached delegate and user state.
        Me.InvokeAsync("GetListContentType", New Object() {listName, contentTypeId}, Me.GetListContentTypeOperationCompleted, userState)
    End Sub

    Private Sub OnGetListContentTypeOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListContentTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListContentTypeCompleted(Me, New GetListContentTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Returns a String. fields and contentTypeProperties are XML fragments, and displayName,
    ''' parentType and addToView are strings.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/CreateContentType", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreateContentType(ByVal listName As String, ByVal displayName As String, ByVal parentType As String, ByVal fields As System.Xml.XmlNode, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal addToView As String) As String
        ' Six slots: listName, displayName, parentType, fields, contentTypeProperties, addToView.
        Dim results() As Object = Me.Invoke("CreateContentType", New Object() {listName, displayName, parentType, fields, contentTypeProperties, addToView})
        Return CType(results(0),String)
    End Function

    Public Function BeginCreateContentType(ByVal listName As String, ByVal displayName As String, ByVal parentType As String, ByVal fields As System.Xml.XmlNode, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal addToView As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CreateContentType", New Object() {listName, displayName, parentType, fields, contentTypeProperties, addToView}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks element 0 as a String; Nothing passes through if the reply has none.
    ''' </summary>
    Public Function EndCreateContentType(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function

    Public Overloads Sub CreateContentTypeAsync(ByVal listName As String, ByVal displayName As String, ByVal parentType As String, ByVal fields As System.Xml.XmlNode, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal addToView As String)
        Me.CreateContentTypeAsync(listName, displayName, parentType, fields, contentTypeProperties, addToView, Nothing)
    End Sub

    Public Overloads Sub CreateContentTypeAsync(ByVal listName As String, ByVal displayName As String, ByVal parentType As String, ByVal fields As System.Xml.XmlNode, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal addToView As String, ByVal userState As Object)
        If (Me.CreateContentTypeOperationCompleted Is Nothing) Then
            Me.CreateContentTypeOperationCompleted = AddressOf Me.OnCreateContentTypeOperationCompleted
        End If
        Me.InvokeAsync("CreateContentType", New Object() {listName, displayName, parentType, fields, contentTypeProperties, addToView}, Me.CreateContentTypeOperationCompleted, userState)
    End Sub

    Private Sub OnCreateContentTypeOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreateContentTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' CreateContentTypeCompletedEventArgs receives the array whose element 0 is that
            ' string.
            RaiseEvent CreateContentTypeCompleted(Me, New CreateContentTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Seven arguments. contentTypeProperties, newFields, updateFields and deleteFields are XML
    ''' fragments laid out in the same order UpdateList uses for its field fragments.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/UpdateContentType", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateContentType(ByVal listName As String, ByVal contentTypeId As String, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal addToView As String) As System.Xml.XmlNode
        ' Slots: listName, contentTypeId, contentTypeProperties, newFields, updateFields,
        ' deleteFields, addToView. The four XmlNode values are adjacent and easy to misorder.
        Dim results() As Object = Me.Invoke("UpdateContentType", New Object() {listName, contentTypeId, contentTypeProperties, newFields, updateFields, deleteFields, addToView})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginUpdateContentType(ByVal listName As String, ByVal contentTypeId As String, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal addToView As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateContentType", New Object() {listName, contentTypeId, contentTypeProperties, newFields, updateFields, deleteFields, addToView}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the reply node; faults from the background call are rethrown.
    ''' </summary>
    Public Function EndUpdateContentType(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub UpdateContentTypeAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal addToView As String)
        Me.UpdateContentTypeAsync(listName, contentTypeId, contentTypeProperties, newFields, updateFields, deleteFields, addToView, Nothing)
    End Sub

    Public Overloads Sub UpdateContentTypeAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal contentTypeProperties As System.Xml.XmlNode, ByVal newFields As System.Xml.XmlNode, ByVal updateFields As System.Xml.XmlNode, ByVal deleteFields As System.Xml.XmlNode, ByVal addToView As String, ByVal userState As Object)
        If (Me.UpdateContentTypeOperationCompleted Is Nothing) Then
            Me.UpdateContentTypeOperationCompleted = AddressOf Me.OnUpdateContentTypeOperationCompleted
        End If
        ' Same seven-element order as the blocking call.
        Me.InvokeAsync("UpdateContentType", New Object() {listName, contentTypeId, contentTypeProperties, newFields, updateFields, deleteFields, addToView}, Me.UpdateContentTypeOperationCompleted, userState)
    End Sub

    Private Sub OnUpdateContentTypeOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateContentTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateContentTypeCompleted(Me, New UpdateContentTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Unlike DeleteList and DeleteAttachment, this delete returns an XmlNode, so its event carries
    ''' a result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/DeleteContentType", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteContentType(ByVal listName As String, ByVal contentTypeId As String) As System.Xml.XmlNode
        ' Slots: listName, contentTypeId.
        Dim results() As Object = Me.Invoke("DeleteContentType", New Object() {listName, contentTypeId})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginDeleteContentType(ByVal listName As String, ByVal contentTypeId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteContentType", New Object() {listName, contentTypeId}, callback, asyncState)
    End Function

    Public Function EndDeleteContentType(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub DeleteContentTypeAsync(ByVal listName As String, ByVal contentTypeId As String)
        Me.DeleteContentTypeAsync(listName, contentTypeId, Nothing)
    End Sub

    Public Overloads Sub DeleteContentTypeAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal userState As Object)
        If (Me.DeleteContentTypeOperationCompleted Is Nothing) Then
            Me.DeleteContentTypeOperationCompleted = AddressOf Me.OnDeleteContentTypeOperationCompleted
        End If
        Me.InvokeAsync("DeleteContentType", New Object() {listName, contentTypeId}, Me.DeleteContentTypeOperationCompleted, userState)
    End Sub

    Private Sub OnDeleteContentTypeOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteContentTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Uses DeleteContentTypeCompletedEventArgs with the results array rather than the
            ' plain args used by the other deletes.
            RaiseEvent DeleteContentTypeCompleted(Me, New DeleteContentTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Sends one XML document fragment, newDocument, for a single content type addressed by
    ''' listName and contentTypeId.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/UpdateContentTypeXmlDocument", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateContentTypeXmlDocument(ByVal listName As String, ByVal contentTypeId As String, ByVal newDocument As System.Xml.XmlNode) As System.Xml.XmlNode
        ' Slots: listName, contentTypeId, newDocument.
        Dim results() As Object = Me.Invoke("UpdateContentTypeXmlDocument", New Object() {listName, contentTypeId, newDocument})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginUpdateContentTypeXmlDocument(ByVal listName As String, ByVal contentTypeId As String, ByVal newDocument As System.Xml.XmlNode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateContentTypeXmlDocument", New Object() {listName, contentTypeId, newDocument}, callback, asyncState)
    End Function

    Public Function EndUpdateContentTypeXmlDocument(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub UpdateContentTypeXmlDocumentAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal newDocument As System.Xml.XmlNode)
        Me.UpdateContentTypeXmlDocumentAsync(listName, contentTypeId, newDocument, Nothing)
    End Sub

    Public Overloads Sub UpdateContentTypeXmlDocumentAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal newDocument As System.Xml.XmlNode, ByVal userState As Object)
        If (Me.UpdateContentTypeXmlDocumentOperationCompleted Is Nothing) Then
            Me.UpdateContentTypeXmlDocumentOperationCompleted = AddressOf Me.OnUpdateContentTypeXmlDocumentOperationCompleted
        End If
        ' Same three values in the same order, sent in the background.
        Me.InvokeAsync("UpdateContentTypeXmlDocument", New Object() {listName, contentTypeId, newDocument}, Me.UpdateContentTypeXmlDocumentOperationCompleted, userState)
    End Sub

    Private Sub OnUpdateContentTypeXmlDocumentOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateContentTypeXmlDocumentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateContentTypeXmlDocumentCompleted(Me, New UpdateContentTypeXmlDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Plural form with no contentTypeId: only listName and the newDocument fragment are sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/UpdateContentTypesXmlDocument", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateContentTypesXmlDocument(ByVal listName As String, ByVal newDocument As System.Xml.XmlNode) As System.Xml.XmlNode
        ' Two slots; newDocument is at index 1, where the singular form has contentTypeId.
        Dim results() As Object = Me.Invoke("UpdateContentTypesXmlDocument", New Object() {listName, newDocument})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginUpdateContentTypesXmlDocument(ByVal listName As String, ByVal newDocument As System.Xml.XmlNode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateContentTypesXmlDocument", New Object() {listName, newDocument}, callback, asyncState)
    End Function

    Public Function EndUpdateContentTypesXmlDocument(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub UpdateContentTypesXmlDocumentAsync(ByVal listName As String, ByVal newDocument As System.Xml.XmlNode)
        Me.UpdateContentTypesXmlDocumentAsync(listName, newDocument, Nothing)
    End Sub

    Public Overloads Sub UpdateContentTypesXmlDocumentAsync(ByVal listName As String, ByVal newDocument As System.Xml.XmlNode, ByVal userState As Object)
        If (Me.UpdateContentTypesXmlDocumentOperationCompleted Is Nothing) Then
            Me.UpdateContentTypesXmlDocumentOperationCompleted = AddressOf Me.OnUpdateContentTypesXmlDocumentOperationCompleted
        End If
        ' Same two-slot array with the cached delegate and user state.
        Me.InvokeAsync("UpdateContentTypesXmlDocument", New Object() {listName, newDocument}, Me.UpdateContentTypesXmlDocumentOperationCompleted, userState)
    End Sub

    Private Sub OnUpdateContentTypesXmlDocumentOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateContentTypesXmlDocumentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateContentTypesXmlDocumentCompleted(Me, New UpdateContentTypesXmlDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' documentUri is a plain string naming what to remove; no XML fragment is sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/DeleteContentTypeXmlDocument", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteContentTypeXmlDocument(ByVal listName As String, ByVal contentTypeId As String, ByVal documentUri As String) As System.Xml.XmlNode
        ' Slots: listName, contentTypeId, documentUri.
        Dim results() As Object = Me.Invoke("DeleteContentTypeXmlDocument", New Object() {listName, contentTypeId, documentUri})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginDeleteContentTypeXmlDocument(ByVal listName As String, ByVal contentTypeId As String, ByVal documentUri As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteContentTypeXmlDocument", New Object() {listName, contentTypeId, documentUri}, callback, asyncState)
    End Function

    Public Function EndDeleteContentTypeXmlDocument(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub DeleteContentTypeXmlDocumentAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal documentUri As String)
        Me.DeleteContentTypeXmlDocumentAsync(listName, contentTypeId, documentUri, Nothing)
    End Sub

    Public Overloads Sub DeleteContentTypeXmlDocumentAsync(ByVal listName As String, ByVal contentTypeId As String, ByVal documentUri As String, ByVal userState As Object)
        If (Me.DeleteContentTypeXmlDocumentOperationCompleted Is Nothing) Then
            Me.DeleteContentTypeXmlDocumentOperationCompleted = AddressOf Me.OnDeleteContentTypeXmlDocumentOperationCompleted
        End If
        ' Same three string values in the same order.
        Me.InvokeAsync("DeleteContentTypeXmlDocument", New Object() {listName, contentTypeId, documentUri}, Me.DeleteContentTypeXmlDocumentOperationCompleted, userState)
    End Sub

    Private Sub OnDeleteContentTypeXmlDocumentOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteContentTypeXmlDocumentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteContentTypeXmlDocumentCompleted(Me, New DeleteContentTypeXmlDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The argument order differs from the rest of the class: webUrl comes first and listName last,
    ''' with contentTypeId in between.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/ApplyContentTypeToList", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ApplyContentTypeToList(ByVal webUrl As String, ByVal contentTypeId As String, ByVal listName As String) As System.Xml.XmlNode
        ' Slots: webUrl, contentTypeId, listName. Code copied from calls that start with listName
        ' must be reordered here.
        Dim results() As Object = Me.Invoke("ApplyContentTypeToList", New Object() {webUrl, contentTypeId, listName})
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Function BeginApplyContentTypeToList(ByVal webUrl As String, ByVal contentTypeId As String, ByVal listName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("ApplyContentTypeToList", New Object() {webUrl, contentTypeId, listName}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the reply node or rethrows the background failure.
    ''' </summary>
    Public Function EndApplyContentTypeToList(ByVal asyncResult As System.IAsyncResult) As System.Xml.XmlNode
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Xml.XmlNode)
    End Function

    Public Overloads Sub ApplyContentTypeToListAsync(ByVal webUrl As String, ByVal contentTypeId As String, ByVal listName As String)
        Me.ApplyContentTypeToListAsync(webUrl, contentTypeId, listName, Nothing)
    End Sub

    Public Overloads Sub ApplyContentTypeToListAsync(ByVal webUrl As String, ByVal contentTypeId As String, ByVal listName As String, ByVal userState As Object)
        If (Me.ApplyContentTypeToListOperationCompleted Is Nothing) Then
            Me.ApplyContentTypeToListOperationCompleted = AddressOf Me.OnApplyContentTypeToListOperationCompleted
        End If
        ' Same order as the blocking call, webUrl first.
        Me.InvokeAsync("ApplyContentTypeToList", New Object() {webUrl, contentTypeId, listName}, Me.ApplyContentTypeToListOperationCompleted, userState)
    End Sub

    Private Sub OnApplyContentTypeToListOperationCompleted(ByVal arg As Object)
        If (Not (Me.ApplyContentTypeToListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ApplyContentTypeToListCompleted(Me, New ApplyContentTypeToListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Shadows exposes the base class's protected CancelAsync publicly, so callers can stop a
    ''' pending event-style call by the userState they passed. A cancelled call still ends in its
    ''' ...Completed event, with the cancel flag set.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Cancellation is handled entirely by the base class. Calls made through the blocking or
        ' Begin/End styles are not affected by this method.
        MyBase.CancelAsync(userState)
    End Sub
End Class
