' Wraps a remote SOAP site-data service as a client proxy, offering each of its thirteen
' operations in three calling styles that all go through the base SoapHttpClientProtocol. The
' blocking method sends the request with Invoke and unpacks the returned object array into its
' return value and ByRef outputs. The Begin/End pair does the same through the IAsyncResult
' pattern. The Async overloads start an InvokeAsync whose completion goes to a private handler,
' which raises the matching Completed event. Every style names its operation with the same string,
' so the blocking method's SOAP attribute is the one source of wire metadata for all three.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' The binding attribute supplies the binding name and XML namespace that every operation below
''' uses. DebuggerStepThrough makes the debugger step over these members instead of into them.
''' DesignerCategory("code") makes the IDE open the class in the code editor rather than a designer
''' surface.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="SiteDataSoap", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Public Class SharePointSiteData
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Holds the delegate that InvokeAsync calls when a GetSiteAndWeb operation finishes. Each
    ''' operation has one such field; it stays Nothing until that operation's first Async call
    ''' creates it, and later calls reuse the same delegate.
    ''' </summary>
    Private GetSiteAndWebOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetSiteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetWebOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListItemsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EnumerateFolderOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetAttachmentsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetURLSegmentsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListCollectionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetContentOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetSiteUrlOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetChangesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetChangesExOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Endpoint, credentials and timeout come from the inherited SoapHttpClientProtocol properties,
    ''' so callers configure them on the instance after construction and before the first call.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' The default endpoint is the local machine, so a caller must assign Url to reach any
        ' other server before calling an operation.
        Me.Url = "http://localhost"
    End Sub
    
    ''' <summary>
    ''' Raised by OnGetSiteAndWebOperationCompleted after an InvokeAsync started by
    ''' GetSiteAndWebAsync finishes. The event args carry the raw result array, any error, the
    ''' cancelled flag and the caller's userState. VB also creates a hidden
    ''' GetSiteAndWebCompletedEvent field for this event, and that field is what the handler tests.
    ''' </summary>
    Public Event GetSiteAndWebCompleted As GetSiteAndWebCompletedEventHandler
    
    Public Event GetSiteCompleted As GetSiteCompletedEventHandler
    
    Public Event GetWebCompleted As GetWebCompletedEventHandler
    
    Public Event GetListCompleted As SiteDataGetListCompletedEventHandler
    
    Public Event GetListItemsCompleted As SiteDataGetListItemsCompletedEventHandler
    
    Public Event EnumerateFolderCompleted As EnumerateFolderCompletedEventHandler
    
    Public Event GetAttachmentsCompleted As GetAttachmentsCompletedEventHandler
    
    Public Event GetURLSegmentsCompleted As GetURLSegmentsCompletedEventHandler
    
    Public Event GetListCollectionCompleted As SiteDataGetListCollectionCompletedEventHandler
    
    Public Event GetContentCompleted As GetContentCompletedEventHandler
    
    Public Event GetSiteUrlCompleted As GetSiteUrlCompletedEventHandler
    
    Public Event GetChangesCompleted As GetChangesCompletedEventHandler
    
    Public Event GetChangesExCompleted As GetChangesExCompletedEventHandler
    
    ''' <summary>
    ''' The Literal, Wrapped style wraps the parameters in an element named after the operation, and
    ''' each non-out parameter name becomes a child element name. Renaming strUrl, or any parameter
    ''' in these signatures, changes the XML sent to the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetSiteAndWeb", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetSiteAndWeb(ByVal strUrl As String, ByRef strSite As String, ByRef strWeb As String) As UInteger
        ' Invoke blocks until the reply arrives. It looks up this method's SOAP attribute by the
        ' name string, so the string must match the method name exactly. SOAP faults and transport
        ' errors surface here as exceptions, and the ByRef outputs are then left unchanged.
        Dim results() As Object = Me.Invoke("GetSiteAndWeb", New Object() {strUrl})
        ' The reply array puts the return value at index 0, followed by the ByRef outputs in
        ' declaration order. Here strSite is at 1 and strWeb at 2. Reordering the ByRef parameters
        ' would shift these indexes.
        strSite = CType(results(1),String)
        strWeb = CType(results(2),String)
        ' CType unboxes the boxed result, so a reply element that did not deserialize as UInteger
        ' throws InvalidCastException rather than converting.
        Return CType(results(0),UInteger)
    End Function
    
    ''' <summary>
    ''' Carries no SOAP attribute of its own. BeginInvoke finds the metadata of GetSiteAndWeb
    ''' through the name string, and the input array must list the inputs in the same order as that
    ''' method does.
    ''' </summary>
    Public Function BeginGetSiteAndWeb(ByVal strUrl As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetSiteAndWeb", New Object() {strUrl}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult returned by BeginGetSiteAndWeb. EndInvoke waits if the call is
    ''' still running and rethrows any fault. It then unpacks the same array layout as the blocking
    ''' version.
    ''' </summary>
    Public Function EndGetSiteAndWeb(ByVal asyncResult As System.IAsyncResult, ByRef strSite As String, ByRef strWeb As String) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        strSite = CType(results(1),String)
        strWeb = CType(results(2),String)
        Return CType(results(0),UInteger)
    End Function
    
    ''' <summary>
    ''' Passing Nothing as userState means the operation cannot be singled out later by CancelAsync
    ''' with a distinct token.
    ''' </summary>
    Public Overloads Sub GetSiteAndWebAsync(ByVal strUrl As String)
        Me.GetSiteAndWebAsync(strUrl, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once. The result arrives only through the GetSiteAndWebCompleted event, so a
    ''' handler should be attached before the call.
    ''' </summary>
    Public Overloads Sub GetSiteAndWebAsync(ByVal strUrl As String, ByVal userState As Object)
        ' Creates the completion delegate only once and keeps it in the field, so repeated calls
        ' do not allocate a new delegate each time.
        If (Me.GetSiteAndWebOperationCompleted Is Nothing) Then
            Me.GetSiteAndWebOperationCompleted = AddressOf Me.OnGetSiteAndWebOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context through the component model's
        ' async operation support. The completion callback is therefore posted back to that
        ' context, for example a UI thread, instead of running on a pool thread.
        Me.InvokeAsync("GetSiteAndWeb", New Object() {strUrl}, Me.GetSiteAndWebOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the completion object from InvokeAsync and turns it into the typed event for this
    ''' operation.
    ''' </summary>
    Private Sub OnGetSiteAndWebOperationCompleted(ByVal arg As Object)
        ' Checks the hidden event field, so no event args object is built when nobody has
        ' subscribed.
        If (Not (Me.GetSiteAndWebCompletedEvent) Is Nothing) Then
            ' The object passed to the callback is the InvokeCompletedEventArgs built by the base
            ' class. It holds Results, Error, Cancelled and UserState, and Results is not usable
            ' when Error is set.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The four values are forwarded unchanged, so the typed args class is responsible for
            ' reading results by index and for throwing if a handler reads a result after an error
            ' or cancellation.
            RaiseEvent GetSiteAndWebCompleted(Me, New GetSiteAndWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends no input at all. All five ByRef parameters are pure outputs, and their incoming values
    ''' are ignored. The IsNullable:=false item attribute maps array items without nil markers.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetSite", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetSite(ByRef sSiteMetadata As _sSiteMetadata, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef vWebs() As _sWebWithTime, ByRef strUsers As String, ByRef strGroups As String, ByRef vGroups() As String) As UInteger
        ' New Object(-1) {} creates a zero-length array, because an upper bound of -1 means no
        ' elements. This matches the zero inputs of the request.
        Dim results() As Object = Me.Invoke("GetSite", New Object(-1) {})
        ' Trace of the reply: index 0 is the UInteger return value, 1 is the site metadata, 2 the
        ' web array, 3 and 4 the user and group strings, and 5 the group string array.
        sSiteMetadata = CType(results(1),_sSiteMetadata)
        vWebs = CType(results(2),_sWebWithTime())
        strUsers = CType(results(3),String)
        strGroups = CType(results(4),String)
        vGroups = CType(results(5),String())
        Return CType(results(0),UInteger)
    End Function
    
    ''' <summary>
    ''' Only the callback and state are needed, because the request has no inputs. The outputs are
    ''' collected later through EndGetSite.
    ''' </summary>
    Public Function BeginGetSite(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetSite", New Object(-1) {}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the six-slot reply exactly like GetSite. It must be called once for each
    ''' BeginGetSite to obtain the values or to surface any fault.
    ''' </summary>
    Public Function EndGetSite(ByVal asyncResult As System.IAsyncResult, ByRef sSiteMetadata As _sSiteMetadata, ByRef vWebs() As _sWebWithTime, ByRef strUsers As String, ByRef strGroups As String, ByRef vGroups() As String) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        sSiteMetadata = CType(results(1),_sSiteMetadata)
        vWebs = CType(results(2),_sWebWithTime())
        strUsers = CType(results(3),String)
        strGroups = CType(results(4),String)
        vGroups = CType(results(5),String())
        Return CType(results(0),UInteger)
    End Function
    
    ''' <summary>
    ''' Starts the call with no userState, so completion is told apart only by the event firing.
    ''' </summary>
    Public Overloads Sub GetSiteAsync()
        Me.GetSiteAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same pattern as GetSiteAndWebAsync: create the completion delegate once, then
    ''' start the call with an empty input array.
    ''' </summary>
    Public Overloads Sub GetSiteAsync(ByVal userState As Object)
        If (Me.GetSiteOperationCompleted Is Nothing) Then
            Me.GetSiteOperationCompleted = AddressOf Me.OnGetSiteOperationCompleted
        End If
        Me.InvokeAsync("GetSite", New Object(-1) {}, Me.GetSiteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetSiteCompleted with the raw array. The typed args must then read index 1 for the
    ''' metadata, just as the blocking method does.
    ''' </summary>
    Private Sub OnGetSiteOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetSiteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetSiteCompleted(Me, New GetSiteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The widest reply in the service: seven ByRef outputs after the return code, and all of them
    ''' are outputs only. The request sends nothing, so the request carries no web identifier.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetWeb", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetWeb(ByRef sWebMetadata As _sWebMetadata, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef vWebs() As _sWebWithTime, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef vLists() As _sListWithTime, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef vFPUrls() As _sFPUrl, ByRef strRoles As String, ByRef vRolesUsers() As String, ByRef vRolesGroups() As String) As UInteger
        ' Any fault throws here before any of the seven outputs is assigned, so the caller's
        ' variables keep their earlier values.
        Dim results() As Object = Me.Invoke("GetWeb", New Object(-1) {})
        ' Reply layout: 1 web metadata, 2 sub-webs, 3 lists, 4 URL entries, 5 roles string, 6 role
        ' users, 7 role groups. Index 0 is the UInteger return value.
        sWebMetadata = CType(results(1),_sWebMetadata)
        vWebs = CType(results(2),_sWebWithTime())
        vLists = CType(results(3),_sListWithTime())
        vFPUrls = CType(results(4),_sFPUrl())
        strRoles = CType(results(5),String)
        vRolesUsers = CType(results(6),String())
        vRolesGroups = CType(results(7),String())
        Return CType(results(0),UInteger)
    End Function
    
    Public Function BeginGetWeb(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetWeb", New Object(-1) {}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Uses the same eight-slot layout as GetWeb. Keep the two methods in step if the parameter
    ''' list ever changes.
    ''' </summary>
    Public Function EndGetWeb(ByVal asyncResult As System.IAsyncResult, ByRef sWebMetadata As _sWebMetadata, ByRef vWebs() As _sWebWithTime, ByRef vLists() As _sListWithTime, ByRef vFPUrls() As _sFPUrl, ByRef strRoles As String, ByRef vRolesUsers() As String, ByRef vRolesGroups() As String) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        sWebMetadata = CType(results(1),_sWebMetadata)
        vWebs = CType(results(2),_sWebWithTime())
        vLists = CType(results(3),_sListWithTime())
        vFPUrls = CType(results(4),_sFPUrl())
        strRoles = CType(results(5),String)
        vRolesUsers = CType(results(6),String())
        vRolesGroups = CType(results(7),String())
        Return CType(results(0),UInteger)
    End Function
    
    Public Overloads Sub GetWebAsync()
        Me.GetWebAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' The empty input array must stay in step with GetWeb, which also sends none.
    ''' </summary>
    Public Overloads Sub GetWebAsync(ByVal userState As Object)
        If (Me.GetWebOperationCompleted Is Nothing) Then
            Me.GetWebOperationCompleted = AddressOf Me.OnGetWebOperationCompleted
        End If
        Me.InvokeAsync("GetWeb", New Object(-1) {}, Me.GetWebOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetWebOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetWebCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetWebCompleted(Me, New GetWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' strListName is the only input. The reply carries metadata at index 1 and a property array at
    ''' index 2, after the return value at 0.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetList", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetList(ByVal strListName As String, ByRef sListMetadata As _sListMetadata, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef vProperties() As _sProperty) As UInteger
        ' Invoke serializes strListName under the element name strListName because the style is
        ' Wrapped.
        Dim results() As Object = Me.Invoke("GetList", New Object() {strListName})
        sListMetadata = CType(results(1),_sListMetadata)
        vProperties = CType(results(2),_sProperty())
        Return CType(results(0),UInteger)
    End Function
    
    Public Function BeginGetList(ByVal strListName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetList", New Object() {strListName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the same code and outputs as GetList, taken from the array that EndInvoke produces.
    ''' </summary>
    Public Function EndGetList(ByVal asyncResult As System.IAsyncResult, ByRef sListMetadata As _sListMetadata, ByRef vProperties() As _sProperty) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        sListMetadata = CType(results(1),_sListMetadata)
        vProperties = CType(results(2),_sProperty())
        Return CType(results(0),UInteger)
    End Function
    
    Public Overloads Sub GetListAsync(ByVal strListName As String)
        Me.GetListAsync(strListName, Nothing)
    End Sub
    
    Public Overloads Sub GetListAsync(ByVal strListName As String, ByVal userState As Object)
        If (Me.GetListOperationCompleted Is Nothing) Then
            Me.GetListOperationCompleted = AddressOf Me.OnGetListOperationCompleted
        End If
        Me.InvokeAsync("GetList", New Object() {strListName}, Me.GetListOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetListOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListCompleted(Me, New SiteDataGetListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Has no ByRef outputs, so the reply array holds only the returned string at index 0.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListItems", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListItems(ByVal strListName As String, ByVal strQuery As String, ByVal strViewFields As String, ByVal uRowLimit As UInteger) As String
        ' The array order (list name, query, view fields, row limit) must match the parameter
        ' order of GetListItems. The unsigned row limit is boxed as UInteger and serialized as an
        ' unsigned integer.
        Dim results() As Object = Me.Invoke("GetListItems", New Object() {strListName, strQuery, strViewFields, uRowLimit})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Takes the four inputs that GetListItems takes, followed by the callback and its state.
    ''' </summary>
    Public Function BeginGetListItems(ByVal strListName As String, ByVal strQuery As String, ByVal strViewFields As String, ByVal uRowLimit As UInteger, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListItems", New Object() {strListName, strQuery, strViewFields, uRowLimit}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the single string at index 0. There is nothing else to unpack.
    ''' </summary>
    Public Function EndGetListItems(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetListItemsAsync(ByVal strListName As String, ByVal strQuery As String, ByVal strViewFields As String, ByVal uRowLimit As UInteger)
        Me.GetListItemsAsync(strListName, strQuery, strViewFields, uRowLimit, Nothing)
    End Sub
    
    ''' <summary>
    ''' Passes the same four-element input array as the blocking method, so a change to the
    ''' parameter order must be made in three places.
    ''' </summary>
    Public Overloads Sub GetListItemsAsync(ByVal strListName As String, ByVal strQuery As String, ByVal strViewFields As String, ByVal uRowLimit As UInteger, ByVal userState As Object)
        If (Me.GetListItemsOperationCompleted Is Nothing) Then
            Me.GetListItemsOperationCompleted = AddressOf Me.OnGetListItemsOperationCompleted
        End If
        Me.InvokeAsync("GetListItems", New Object() {strListName, strQuery, strViewFields, uRowLimit}, Me.GetListItemsOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetListItemsOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListItemsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListItemsCompleted(Me, New SiteDataGetListItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends one folder URL and gets back a return code plus an array of URL entries.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/EnumerateFolder", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function EnumerateFolder(ByVal strFolderUrl As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef vUrls() As _sFPUrl) As UInteger
        ' The reply holds the code at index 0 and the URL array at index 1.
        Dim results() As Object = Me.Invoke("EnumerateFolder", New Object() {strFolderUrl})
        vUrls = CType(results(1),_sFPUrl())
        Return CType(results(0),UInteger)
    End Function
    
    Public Function BeginEnumerateFolder(ByVal strFolderUrl As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("EnumerateFolder", New Object() {strFolderUrl}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads index 1 into vUrls the same way EnumerateFolder does.
    ''' </summary>
    Public Function EndEnumerateFolder(ByVal asyncResult As System.IAsyncResult, ByRef vUrls() As _sFPUrl) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        vUrls = CType(results(1),_sFPUrl())
        Return CType(results(0),UInteger)
    End Function
    
    Public Overloads Sub EnumerateFolderAsync(ByVal strFolderUrl As String)
        Me.EnumerateFolderAsync(strFolderUrl, Nothing)
    End Sub
    
    ''' <summary>
    ''' The single folder URL is the only input, as in the blocking call.
    ''' </summary>
    Public Overloads Sub EnumerateFolderAsync(ByVal strFolderUrl As String, ByVal userState As Object)
        If (Me.EnumerateFolderOperationCompleted Is Nothing) Then
            Me.EnumerateFolderOperationCompleted = AddressOf Me.OnEnumerateFolderOperationCompleted
        End If
        Me.InvokeAsync("EnumerateFolder", New Object() {strFolderUrl}, Me.EnumerateFolderOperationCompleted, userState)
    End Sub
    
    Private Sub OnEnumerateFolderOperationCompleted(ByVal arg As Object)
        If (Not (Me.EnumerateFolderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent EnumerateFolderCompleted(Me, New EnumerateFolderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the list name and the item identifier, both as strings, and receives a string array of
    ''' attachments.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetAttachments", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAttachments(ByVal strListName As String, ByVal strItemId As String, ByRef vAttachments() As String) As UInteger
        ' The input order is list name first, then item ID. Swapping them would send each value
        ' under the other element.
        Dim results() As Object = Me.Invoke("GetAttachments", New Object() {strListName, strItemId})
        vAttachments = CType(results(1),String())
        Return CType(results(0),UInteger)
    End Function
    
    Public Function BeginGetAttachments(ByVal strListName As String, ByVal strItemId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetAttachments", New Object() {strListName, strItemId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the attachments from index 1 and the code from index 0.
    ''' </summary>
    Public Function EndGetAttachments(ByVal asyncResult As System.IAsyncResult, ByRef vAttachments() As String) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        vAttachments = CType(results(1),String())
        Return CType(results(0),UInteger)
    End Function
    
    Public Overloads Sub GetAttachmentsAsync(ByVal strListName As String, ByVal strItemId As String)
        Me.GetAttachmentsAsync(strListName, strItemId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the call with the same two-element input array as GetAttachments.
    ''' </summary>
    Public Overloads Sub GetAttachmentsAsync(ByVal strListName As String, ByVal strItemId As String, ByVal userState As Object)
        If (Me.GetAttachmentsOperationCompleted Is Nothing) Then
            Me.GetAttachmentsOperationCompleted = AddressOf Me.OnGetAttachmentsOperationCompleted
        End If
        Me.InvokeAsync("GetAttachments", New Object() {strListName, strItemId}, Me.GetAttachmentsOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetAttachmentsOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAttachmentsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetAttachmentsCompleted(Me, New GetAttachmentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only operation here that returns Boolean. It fills four identifier strings through ByRef
    ''' outputs from one URL input.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetURLSegments", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetURLSegments(ByVal strURL As String, ByRef strWebID As String, ByRef strBucketID As String, ByRef strListID As String, ByRef strItemID As String) As Boolean
        ' The reply has five slots: the Boolean at 0, then the web, bucket, list and item
        ' identifiers at 1 to 4.
        Dim results() As Object = Me.Invoke("GetURLSegments", New Object() {strURL})
        strWebID = CType(results(1),String)
        strBucketID = CType(results(2),String)
        strListID = CType(results(3),String)
        strItemID = CType(results(4),String)
        ' CType unboxes to Boolean, so the call throws if the reply element did not deserialize as
        ' Boolean.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginGetURLSegments(ByVal strURL As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetURLSegments", New Object() {strURL}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the same five-slot layout as GetURLSegments.
    ''' </summary>
    Public Function EndGetURLSegments(ByVal asyncResult As System.IAsyncResult, ByRef strWebID As String, ByRef strBucketID As String, ByRef strListID As String, ByRef strItemID As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        strWebID = CType(results(1),String)
        strBucketID = CType(results(2),String)
        strListID = CType(results(3),String)
        strItemID = CType(results(4),String)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub GetURLSegmentsAsync(ByVal strURL As String)
        Me.GetURLSegmentsAsync(strURL, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sends the URL as the single input, matching the blocking call.
    ''' </summary>
    Public Overloads Sub GetURLSegmentsAsync(ByVal strURL As String, ByVal userState As Object)
        If (Me.GetURLSegmentsOperationCompleted Is Nothing) Then
            Me.GetURLSegmentsOperationCompleted = AddressOf Me.OnGetURLSegmentsOperationCompleted
        End If
        Me.InvokeAsync("GetURLSegments", New Object() {strURL}, Me.GetURLSegmentsOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetURLSegmentsOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetURLSegmentsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetURLSegmentsCompleted(Me, New GetURLSegmentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes no input and returns every list as an array of list records in slot 1.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListCollection", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListCollection(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef vLists() As _sList) As UInteger
        ' The empty input array matches the parameterless request.
        Dim results() As Object = Me.Invoke("GetListCollection", New Object(-1) {})
        vLists = CType(results(1),_sList())
        Return CType(results(0),UInteger)
    End Function
    
    Public Function BeginGetListCollection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetListCollection", New Object(-1) {}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the list array from index 1 of the EndInvoke result.
    ''' </summary>
    Public Function EndGetListCollection(ByVal asyncResult As System.IAsyncResult, ByRef vLists() As _sList) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        vLists = CType(results(1),_sList())
        Return CType(results(0),UInteger)
    End Function
    
    Public Overloads Sub GetListCollectionAsync()
        Me.GetListCollectionAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the empty input array, matching GetListCollection.
    ''' </summary>
    Public Overloads Sub GetListCollectionAsync(ByVal userState As Object)
        If (Me.GetListCollectionOperationCompleted Is Nothing) Then
            Me.GetListCollectionOperationCompleted = AddressOf Me.OnGetListCollectionOperationCompleted
        End If
        Me.InvokeAsync("GetListCollection", New Object(-1) {}, Me.GetListCollectionOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetListCollectionOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListCollectionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListCollectionCompleted(Me, New SiteDataGetListCollectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' lastItemIdOnPage is both sent and returned. The request array carries its current value, and
    ''' the reply overwrites it. Calling again with the same variable therefore sends the value from
    ''' the previous reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetContent", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetContent(ByVal objectType As ObjectType, ByVal objectId As String, ByVal folderUrl As String, ByVal itemId As String, ByVal retrieveChildItems As Boolean, ByVal securityOnly As Boolean, ByRef lastItemIdOnPage As String) As String
        ' Seven inputs in declaration order. ObjectType is serialized as its enum value, and the
        ' ByRef lastItemIdOnPage goes in last because it is also an input.
        Dim results() As Object = Me.Invoke("GetContent", New Object() {objectType, objectId, folderUrl, itemId, retrieveChildItems, securityOnly, lastItemIdOnPage})
        ' The in-out parameter is the only extra reply slot, at index 1. The content string itself
        ' is at index 0.
        lastItemIdOnPage = CType(results(1),String)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Here lastItemIdOnPage is ByVal, because the Begin side only sends it. The updated value is
    ''' obtained later from EndGetContent.
    ''' </summary>
    Public Function BeginGetContent(ByVal objectType As ObjectType, ByVal objectId As String, ByVal folderUrl As String, ByVal itemId As String, ByVal retrieveChildItems As Boolean, ByVal securityOnly As Boolean, ByVal lastItemIdOnPage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetContent", New Object() {objectType, objectId, folderUrl, itemId, retrieveChildItems, securityOnly, lastItemIdOnPage}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the new lastItemIdOnPage through ByRef. This is the only place the asynchronous APM
    ''' caller sees the updated value.
    ''' </summary>
    Public Function EndGetContent(ByVal asyncResult As System.IAsyncResult, ByRef lastItemIdOnPage As String) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        lastItemIdOnPage = CType(results(1),String)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetContentAsync(ByVal objectType As ObjectType, ByVal objectId As String, ByVal folderUrl As String, ByVal itemId As String, ByVal retrieveChildItems As Boolean, ByVal securityOnly As Boolean, ByVal lastItemIdOnPage As String)
        Me.GetContentAsync(objectType, objectId, folderUrl, itemId, retrieveChildItems, securityOnly, lastItemIdOnPage, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sends the same seven-element array as GetContent. Event subscribers read the updated
    ''' lastItemIdOnPage from the event args rather than from any variable.
    ''' </summary>
    Public Overloads Sub GetContentAsync(ByVal objectType As ObjectType, ByVal objectId As String, ByVal folderUrl As String, ByVal itemId As String, ByVal retrieveChildItems As Boolean, ByVal securityOnly As Boolean, ByVal lastItemIdOnPage As String, ByVal userState As Object)
        If (Me.GetContentOperationCompleted Is Nothing) Then
            Me.GetContentOperationCompleted = AddressOf Me.OnGetContentOperationCompleted
        End If
        Me.InvokeAsync("GetContent", New Object() {objectType, objectId, folderUrl, itemId, retrieveChildItems, securityOnly, lastItemIdOnPage}, Me.GetContentOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetContentOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetContentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetContentCompleted(Me, New GetContentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The parameter named Url hides the inherited Url property inside this method, so the request
    ''' uses the argument and Me.Url stays the endpoint. The wire element is named Url.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetSiteUrl", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetSiteUrl(ByVal Url As String, ByRef siteUrl As String, ByRef siteId As String) As UInteger
        ' Reply layout: return code at 0, site URL at 1, site ID at 2.
        Dim results() As Object = Me.Invoke("GetSiteUrl", New Object() {Url})
        siteUrl = CType(results(1),String)
        siteId = CType(results(2),String)
        Return CType(results(0),UInteger)
    End Function
    
    Public Function BeginGetSiteUrl(ByVal Url As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetSiteUrl", New Object() {Url}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the same three slots as GetSiteUrl.
    ''' </summary>
    Public Function EndGetSiteUrl(ByVal asyncResult As System.IAsyncResult, ByRef siteUrl As String, ByRef siteId As String) As UInteger
        Dim results() As Object = Me.EndInvoke(asyncResult)
        siteUrl = CType(results(1),String)
        siteId = CType(results(2),String)
        Return CType(results(0),UInteger)
    End Function
    
    Public Overloads Sub GetSiteUrlAsync(ByVal Url As String)
        Me.GetSiteUrlAsync(Url, Nothing)
    End Sub
    
    ''' <summary>
    ''' Here too the Url parameter hides the property, so the argument is what gets sent.
    ''' </summary>
    Public Overloads Sub GetSiteUrlAsync(ByVal Url As String, ByVal userState As Object)
        If (Me.GetSiteUrlOperationCompleted Is Nothing) Then
            Me.GetSiteUrlOperationCompleted = AddressOf Me.OnGetSiteUrlOperationCompleted
        End If
        Me.InvokeAsync("GetSiteUrl", New Object() {Url}, Me.GetSiteUrlOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetSiteUrlOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetSiteUrlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetSiteUrlCompleted(Me, New GetSiteUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' LastChangeId and CurrentChangeId are sent and then overwritten by the reply. moreChanges is
    ''' ByRef but output only, so its incoming value is never sent. Timeout is sent as a plain
    ''' Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetChanges", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetChanges(ByVal objectType As ObjectType, ByVal contentDatabaseId As String, ByRef LastChangeId As String, ByRef CurrentChangeId As String, ByVal Timeout As Integer, ByRef moreChanges As Boolean) As String
        ' The input array has five entries and leaves out moreChanges. Adding it here would put an
        ' extra element into the request.
        Dim results() As Object = Me.Invoke("GetChanges", New Object() {objectType, contentDatabaseId, LastChangeId, CurrentChangeId, Timeout})
        LastChangeId = CType(results(1),String)
        CurrentChangeId = CType(results(2),String)
        ' Reply trace: 0 is the change string, 1 the new LastChangeId, 2 the new CurrentChangeId,
        ' 3 moreChanges. Looping while moreChanges is True, with the same variables, sends each
        ' reply's IDs in the next request.
        moreChanges = CType(results(3),Boolean)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Both change IDs are ByVal on this side. Their updated values come back only through
    ''' EndGetChanges.
    ''' </summary>
    Public Function BeginGetChanges(ByVal objectType As ObjectType, ByVal contentDatabaseId As String, ByVal LastChangeId As String, ByVal CurrentChangeId As String, ByVal Timeout As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetChanges", New Object() {objectType, contentDatabaseId, LastChangeId, CurrentChangeId, Timeout}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Only three ByRef outputs are needed here, because the inputs were already sent by
    ''' BeginGetChanges.
    ''' </summary>
    Public Function EndGetChanges(ByVal asyncResult As System.IAsyncResult, ByRef LastChangeId As String, ByRef CurrentChangeId As String, ByRef moreChanges As Boolean) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        LastChangeId = CType(results(1),String)
        CurrentChangeId = CType(results(2),String)
        moreChanges = CType(results(3),Boolean)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetChangesAsync(ByVal objectType As ObjectType, ByVal contentDatabaseId As String, ByVal LastChangeId As String, ByVal CurrentChangeId As String, ByVal Timeout As Integer)
        Me.GetChangesAsync(objectType, contentDatabaseId, LastChangeId, CurrentChangeId, Timeout, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sends the same five inputs as GetChanges. The updated IDs and moreChanges reach subscribers
    ''' only through GetChangesCompleted.
    ''' </summary>
    Public Overloads Sub GetChangesAsync(ByVal objectType As ObjectType, ByVal contentDatabaseId As String, ByVal LastChangeId As String, ByVal CurrentChangeId As String, ByVal Timeout As Integer, ByVal userState As Object)
        If (Me.GetChangesOperationCompleted Is Nothing) Then
            Me.GetChangesOperationCompleted = AddressOf Me.OnGetChangesOperationCompleted
        End If
        Me.InvokeAsync("GetChanges", New Object() {objectType, contentDatabaseId, LastChangeId, CurrentChangeId, Timeout}, Me.GetChangesOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetChangesOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetChangesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetChangesCompleted(Me, New GetChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a version number and an XML input string and returns one string. There are no ByRef
    ''' outputs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetChangesEx", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetChangesEx(ByVal version As Integer, ByVal xmlInput As String) As String
        ' The version goes before the XML input in the request, matching the parameter order.
        Dim results() As Object = Me.Invoke("GetChangesEx", New Object() {version, xmlInput})
        Return CType(results(0),String)
    End Function
    
    Public Function BeginGetChangesEx(ByVal version As Integer, ByVal xmlInput As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetChangesEx", New Object() {version, xmlInput}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns only index 0, because the reply has no other slots.
    ''' </summary>
    Public Function EndGetChangesEx(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetChangesExAsync(ByVal version As Integer, ByVal xmlInput As String)
        Me.GetChangesExAsync(version, xmlInput, Nothing)
    End Sub
    
    ''' <summary>
    ''' Sends version and XML input in the same order as the blocking call.
    ''' </summary>
    Public Overloads Sub GetChangesExAsync(ByVal version As Integer, ByVal xmlInput As String, ByVal userState As Object)
        If (Me.GetChangesExOperationCompleted Is Nothing) Then
            Me.GetChangesExOperationCompleted = AddressOf Me.OnGetChangesExOperationCompleted
        End If
        Me.InvokeAsync("GetChangesEx", New Object() {version, xmlInput}, Me.GetChangesExOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetChangesExCompleted, like the other completion handlers, only when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnGetChangesExOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetChangesExCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetChangesExCompleted(Me, New GetChangesExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Re-exposes the inherited protected CancelAsync publicly. It cancels the pending InvokeAsync
    ''' operation that was started with this same userState object, and that operation's Completed
    ''' event then reports Cancelled.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
End Class
