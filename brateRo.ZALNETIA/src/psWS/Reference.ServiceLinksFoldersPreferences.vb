' Client proxy methods that call a SOAP web service over HTTP to manage attachments, traceability
' links, folders and project preferences, plus an event-argument class for a Boolean reply. Most
' operations come in a blocking form and an event-based form. The blocking form calls Invoke and
' casts the first element of the returned array. The event-based overloads all lead to one
' InvokeAsync call that carries a per-operation completion delegate, which is created lazily and
' kept on the instance. That delegate unpacks InvokeCompletedEventArgs and raises the matching
' Completed event: operations that return a value get typed arguments, and void operations get
' plain AsyncCompletedEventArgs. The userState passed to an async overload travels unchanged into
' the event arguments and is also the key CancelAsync uses.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub Attachments_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer, ByVal userState As Object)
            ' The completion delegate is built on the first async call and cached in an instance
            ' field, so later Attachments_Delete calls reuse it instead of creating a new one each
            ' time.
            If (Me.Attachments_DeleteOperationCompleted Is Nothing) Then
                Me.Attachments_DeleteOperationCompleted = AddressOf Me.OnAttachments_DeleteOperationCompleted
            End If
            ' InvokeAsync returns at once, and the reply arrives later through the cached
            ' delegate. The base class finds the operation by the name string among this type's
            ' methods, so the string must match that method name exactly, and the array must
            ' follow its parameter order.
            Me.InvokeAsync("Attachments_Delete", New Object() {AuthenticationData, AttachmentId}, Me.Attachments_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the request ends, with arg holding the InvokeCompletedEventArgs the base class
        ''' produced. If no handler is attached to Attachments_DeleteCompleted, the outcome is
        ''' dropped, and that includes any error.
        ''' </summary>
        Private Sub OnAttachments_DeleteOperationCompleted(ByVal arg As Object)
            ' The Event backing field is Nothing while no handler is attached, so this check skips
            ' building event arguments that nobody would read.
            If (Not (Me.Attachments_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation returns nothing, so only Error, Cancelled and UserState are
                ' forwarded and no Result property exists for handlers.
                RaiseEvent Attachments_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/TraceabilityLinks_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TraceabilityLinks_Load(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As TraceabilityLink()
            ' Invoke blocks until the reply arrives and throws when the service returns a SOAP
            ' fault or the HTTP call fails. Element 0 of the returned array is the operation's
            ' return value.
            Dim results() As Object = Me.Invoke("TraceabilityLinks_Load", New Object() {AuthenticationData, EntityCode, FKId})
            ' CType passes a Nothing element through unchanged, so a caller can receive Nothing
            ' here as well as an empty array.
            Return CType(results(0),TraceabilityLink())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer)
            ' Passes Nothing as userState, so handlers of the Completed event get no token to tell
            ' this call apart from other pending ones.
            Me.TraceabilityLinks_LoadAsync(AuthenticationData, EntityCode, FKId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer, ByVal userState As Object)
            ' Same lazy, once-per-instance creation of the completion delegate as the other async
            ' methods, here kept in the TraceabilityLinks_Load field.
            If (Me.TraceabilityLinks_LoadOperationCompleted Is Nothing) Then
                Me.TraceabilityLinks_LoadOperationCompleted = AddressOf Me.OnTraceabilityLinks_LoadOperationCompleted
            End If
            ' The three values become child elements of a wrapped request in this order. The base
            ' class matches them to the synchronous method's parameters by position, so reordering
            ' the array would misplace them.
            Me.InvokeAsync("TraceabilityLinks_Load", New Object() {AuthenticationData, EntityCode, FKId}, Me.TraceabilityLinks_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the raw Results array in the typed argument class, so handlers read the returned
        ''' links from the event instead of indexing an object array themselves.
        ''' </summary>
        Private Sub OnTraceabilityLinks_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.TraceabilityLinks_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values come straight from the base class's completion data. UserState
                ' is the same object the caller passed to TraceabilityLinks_LoadAsync.
                RaiseEvent TraceabilityLinks_LoadCompleted(Me, New TraceabilityLinks_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/TraceabilityLinks_Add", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TraceabilityLinks_Add(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink) As Integer
            ' Add returns an Integer value from the service, carried as the single element of the
            ' reply array.
            Dim results() As Object = Me.Invoke("TraceabilityLinks_Add", New Object() {AuthenticationData, TraceabilityLink})
            ' CType unboxes element 0. What the number stands for is decided by the service, not
            ' by this proxy.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink)
            ' Convenience overload with a Nothing userState. It behaves the same as the
            ' three-argument form except for the token handed to handlers.
            Me.TraceabilityLinks_AddAsync(AuthenticationData, TraceabilityLink, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink, ByVal userState As Object)
            ' The delegate is created only when its field is still Nothing, so concurrent or
            ' repeated calls share one completion callback per instance.
            If (Me.TraceabilityLinks_AddOperationCompleted Is Nothing) Then
                Me.TraceabilityLinks_AddOperationCompleted = AddressOf Me.OnTraceabilityLinks_AddOperationCompleted
            End If
            ' The whole TraceabilityLink object is serialized as an XML element of the request,
            ' and changes the service may make to it are not copied back into the caller's
            ' instance by this call.
            Me.InvokeAsync("TraceabilityLinks_Add", New Object() {AuthenticationData, TraceabilityLink}, Me.TraceabilityLinks_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards Results as well as status because the Add operation has an Integer to report,
        ''' which plain AsyncCompletedEventArgs could not carry.
        ''' </summary>
        Private Sub OnTraceabilityLinks_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.TraceabilityLinks_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TraceabilityLinks_AddCompleted(Me, New TraceabilityLinks_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/TraceabilityLinks_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TraceabilityLinks_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink)
            ' Void operation: the array Invoke returns is ignored, so success is signalled only by
            ' the absence of an exception. This delete sends a whole TraceabilityLink object,
            ' whereas Folders_Delete sends just an Integer id.
            Me.Invoke("TraceabilityLinks_Delete", New Object() {AuthenticationData, TraceabilityLink})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink)
            ' Delegates with a Nothing userState to the full overload.
            Me.TraceabilityLinks_DeleteAsync(AuthenticationData, TraceabilityLink, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink, ByVal userState As Object)
            ' Lazily caches the delete completion delegate on first use.
            If (Me.TraceabilityLinks_DeleteOperationCompleted Is Nothing) Then
                Me.TraceabilityLinks_DeleteOperationCompleted = AddressOf Me.OnTraceabilityLinks_DeleteOperationCompleted
            End If
            ' Both values are packed in parameter order for the wrapped TraceabilityLinks_Delete
            ' request.
            Me.InvokeAsync("TraceabilityLinks_Delete", New Object() {AuthenticationData, TraceabilityLink}, Me.TraceabilityLinks_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Void completion: only status travels to handlers, and nothing is raised when no handler
        ''' is attached.
        ''' </summary>
        Private Sub OnTraceabilityLinks_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TraceabilityLinks_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TraceabilityLinks_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/TraceabilityLinks_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TraceabilityLinks_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TraceabilityLink()
            ' Condition and Sorting strings are sent as given, with no checks here. PageSize and
            ' PageNumber are plain Integers, so a number, even 0, is always sent.
            ' Folders_LoadByCriteria differs because it can send nil for them.
            Dim results() As Object = Me.Invoke("TraceabilityLinks_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Element 0 is cast to the link array, and it can be Nothing just as in
            ' TraceabilityLinks_Load.
            Return CType(results(0),TraceabilityLink())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Forwards all paging and filter values unchanged with a Nothing userState.
            Me.TraceabilityLinks_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TraceabilityLinks_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Lazily creates and caches the completion delegate for this query.
            If (Me.TraceabilityLinks_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TraceabilityLinks_LoadByCriteriaOperationCompleted = AddressOf Me.OnTraceabilityLinks_LoadByCriteriaOperationCompleted
            End If
            ' The five arguments must stay in this order, matching the synchronous method's
            ' parameters.
            Me.InvokeAsync("TraceabilityLinks_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TraceabilityLinks_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the raw reply array into the typed argument class so handlers can read the
        ''' matching links.
        ''' </summary>
        Private Sub OnTraceabilityLinks_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.TraceabilityLinks_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TraceabilityLinks_LoadByCriteriaCompleted(Me, New TraceabilityLinks_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Folders_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Folders_Load(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer) As Folder
            ' Loads a single Folder by its Integer id. The reply's first element is the folder
            ' object.
            Dim results() As Object = Me.Invoke("Folders_Load", New Object() {AuthenticationData, FolderId})
            ' A Nothing element casts to Nothing, so callers should allow for receiving no folder.
            Return CType(results(0),Folder)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Folders_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer)
            ' Delegates with a Nothing userState.
            Me.Folders_LoadAsync(AuthenticationData, FolderId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Folders_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer, ByVal userState As Object)
            ' Caches the Folders_Load completion delegate on the first async call.
            If (Me.Folders_LoadOperationCompleted Is Nothing) Then
                Me.Folders_LoadOperationCompleted = AddressOf Me.OnFolders_LoadOperationCompleted
            End If
            ' Id and authentication data are sent as a wrapped request, in parameter order.
            Me.InvokeAsync("Folders_Load", New Object() {AuthenticationData, FolderId}, Me.Folders_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Hands the raw reply to the typed argument class, so handlers get the loaded Folder from
        ''' the event.
        ''' </summary>
        Private Sub OnFolders_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.Folders_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Folders_LoadCompleted(Me, New Folders_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Folders_Update", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Folders_Update(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder)
            ' Void update: only an exception from Invoke shows that the service rejected the
            ' folder or that the call failed.
            Me.Invoke("Folders_Update", New Object() {AuthenticationData, Folder})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Folders_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder)
            ' Convenience overload with a Nothing userState.
            Me.Folders_UpdateAsync(AuthenticationData, Folder, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Folders_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder, ByVal userState As Object)
            ' Lazily caches the update completion delegate.
            If (Me.Folders_UpdateOperationCompleted Is Nothing) Then
                Me.Folders_UpdateOperationCompleted = AddressOf Me.OnFolders_UpdateOperationCompleted
            End If
            ' The Folder is serialized into the request as it is at the moment of this call.
            Me.InvokeAsync("Folders_Update", New Object() {AuthenticationData, Folder}, Me.Folders_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Void completion: status only, and nothing is raised if no handler is attached.
        ''' </summary>
        Private Sub OnFolders_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.Folders_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Folders_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Folders_Add", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Folders_Add(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder) As Integer
            ' The service's Integer reply to the add is the first element of the reply array.
            Dim results() As Object = Me.Invoke("Folders_Add", New Object() {AuthenticationData, Folder})
            ' Unboxes the reply value to Integer for the caller.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Folders_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder)
            ' Delegates with a Nothing userState.
            Me.Folders_AddAsync(AuthenticationData, Folder, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Folders_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder, ByVal userState As Object)
            ' Lazily caches the add completion delegate.
            If (Me.Folders_AddOperationCompleted Is Nothing) Then
                Me.Folders_AddOperationCompleted = AddressOf Me.OnFolders_AddOperationCompleted
            End If
            ' Sends authentication data and the Folder as a wrapped Folders_Add request.
            Me.InvokeAsync("Folders_Add", New Object() {AuthenticationData, Folder}, Me.Folders_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Typed arguments are needed here because the add reports an Integer back to handlers.
        ''' </summary>
        Private Sub OnFolders_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Folders_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Folders_AddCompleted(Me, New Folders_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Folders_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Folders_Delete(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer)
            ' Void delete identified only by an Integer id. Failure arrives only as an exception
            ' from Invoke.
            Me.Invoke("Folders_Delete", New Object() {AuthenticationData, FolderId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Folders_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer)
            ' Convenience overload with a Nothing userState.
            Me.Folders_DeleteAsync(AuthenticationData, FolderId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Folders_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer, ByVal userState As Object)
            ' Lazily caches the folder-delete completion delegate.
            If (Me.Folders_DeleteOperationCompleted Is Nothing) Then
                Me.Folders_DeleteOperationCompleted = AddressOf Me.OnFolders_DeleteOperationCompleted
            End If
            ' The id goes out as the second child element, after the authentication data.
            Me.InvokeAsync("Folders_Delete", New Object() {AuthenticationData, FolderId}, Me.Folders_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Void completion: forwards Error, Cancelled and UserState only.
        ''' </summary>
        Private Sub OnFolders_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.Folders_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Folders_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Folders_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Folders_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal PageSize As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal PageNumber As System.Nullable(Of Integer)) As Folder()
            ' IsNullable on the two paging parameters makes a Nothing value go out as an element
            ' marked xsi:nil instead of being left out. So "no value" and 0 reach the service as
            ' different XML.
            Dim results() As Object = Me.Invoke("Folders_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Cast of element 0 to a Folder array. Nothing passes through unchanged.
            Return CType(results(0),Folder())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Folders_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As System.Nullable(Of Integer), ByVal PageNumber As System.Nullable(Of Integer))
            ' These async parameters carry no XmlElement attribute, but the base class serializes
            ' from the synchronous method's metadata, so Nothing is still sent as nil here.
            Me.Folders_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Folders_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As System.Nullable(Of Integer), ByVal PageNumber As System.Nullable(Of Integer), ByVal userState As Object)
            ' Lazily caches the folder query completion delegate.
            If (Me.Folders_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.Folders_LoadByCriteriaOperationCompleted = AddressOf Me.OnFolders_LoadByCriteriaOperationCompleted
            End If
            ' Nullable values are boxed into the argument array. A Nothing Integer? becomes a
            ' Nothing element, which the serializer writes as nil.
            Me.InvokeAsync("Folders_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.Folders_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the raw reply array into the typed argument class so handlers can read the
        ''' folders found.
        ''' </summary>
        Private Sub OnFolders_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.Folders_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Folders_LoadByCriteriaCompleted(Me, New Folders_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Preferences_GetProjPreferenceByCode", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Preferences_GetProjPreferenceByCode(ByVal AuthenticationData As AuthenticationData, ByVal Code As String) As String
            ' Looks up one project preference by its Code string. The reply's first element is the
            ' preference value as a String.
            Dim results() As Object = Me.Invoke("Preferences_GetProjPreferenceByCode", New Object() {AuthenticationData, Code})
            ' CType of a Nothing element yields Nothing, so callers should not assume a non-empty
            ' string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Preferences_GetProjPreferenceByCodeAsync(ByVal AuthenticationData As AuthenticationData, ByVal Code As String)
            ' Delegates with a Nothing userState.
            Me.Preferences_GetProjPreferenceByCodeAsync(AuthenticationData, Code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Preferences_GetProjPreferenceByCodeAsync(ByVal AuthenticationData As AuthenticationData, ByVal Code As String, ByVal userState As Object)
            ' Lazily caches the preference lookup completion delegate.
            If (Me.Preferences_GetProjPreferenceByCodeOperationCompleted Is Nothing) Then
                Me.Preferences_GetProjPreferenceByCodeOperationCompleted = AddressOf Me.OnPreferences_GetProjPreferenceByCodeOperationCompleted
            End If
            ' Sends authentication data and Code, in parameter order.
            Me.InvokeAsync("Preferences_GetProjPreferenceByCode", New Object() {AuthenticationData, Code}, Me.Preferences_GetProjPreferenceByCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Typed arguments carry the String reply to handlers.
        ''' </summary>
        Private Sub OnPreferences_GetProjPreferenceByCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.Preferences_GetProjPreferenceByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Preferences_GetProjPreferenceByCodeCompleted(Me, New Preferences_GetProjPreferenceByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Preferences_ProjPreferenceAdd", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Preferences_ProjPreferenceAdd(ByVal AuthenticationData As AuthenticationData, ByVal Preference As Preference) As Integer
            ' Adds a Preference object. The service replies with an Integer as the reply array's
            ' first element.
            Dim results() As Object = Me.Invoke("Preferences_ProjPreferenceAdd", New Object() {AuthenticationData, Preference})
            ' Unboxes that Integer for the caller.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Preferences_ProjPreferenceAddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Preference As Preference)
            ' Convenience overload with a Nothing userState.
            Me.Preferences_ProjPreferenceAddAsync(AuthenticationData, Preference, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Preferences_ProjPreferenceAddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Preference As Preference, ByVal userState As Object)
            ' Lazily caches the preference-add completion delegate.
            If (Me.Preferences_ProjPreferenceAddOperationCompleted Is Nothing) Then
                Me.Preferences_ProjPreferenceAddOperationCompleted = AddressOf Me.OnPreferences_ProjPreferenceAddOperationCompleted
            End If
            ' The Preference is serialized as it stands when the call is made.
            Me.InvokeAsync("Preferences_ProjPreferenceAdd", New Object() {AuthenticationData, Preference}, Me.Preferences_ProjPreferenceAddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Typed arguments carry the Integer reply to handlers.
        ''' </summary>
        Private Sub OnPreferences_ProjPreferenceAddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Preferences_ProjPreferenceAddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Preferences_ProjPreferenceAddCompleted(Me, New Preferences_ProjPreferenceAddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Preferences_DeleteProjectPreference", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Preferences_DeleteProjectPreference(ByVal AuthenticationData As AuthenticationData, ByVal Code As String)
            ' Void delete keyed by Code rather than by the Preference object used in the add.
            Me.Invoke("Preferences_DeleteProjectPreference", New Object() {AuthenticationData, Code})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Preferences_DeleteProjectPreferenceAsync(ByVal AuthenticationData As AuthenticationData, ByVal Code As String)
            ' Delegates with a Nothing userState.
            Me.Preferences_DeleteProjectPreferenceAsync(AuthenticationData, Code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Preferences_DeleteProjectPreferenceAsync(ByVal AuthenticationData As AuthenticationData, ByVal Code As String, ByVal userState As Object)
            ' Lazily caches the preference-delete completion delegate.
            If (Me.Preferences_DeleteProjectPreferenceOperationCompleted Is Nothing) Then
                Me.Preferences_DeleteProjectPreferenceOperationCompleted = AddressOf Me.OnPreferences_DeleteProjectPreferenceOperationCompleted
            End If
            ' Sends authentication data and Code as a wrapped request.
            Me.InvokeAsync("Preferences_DeleteProjectPreference", New Object() {AuthenticationData, Code}, Me.Preferences_DeleteProjectPreferenceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Void completion: status only, and skipped when no handler is attached.
        ''' </summary>
        Private Sub OnPreferences_DeleteProjectPreferenceOperationCompleted(ByVal arg As Object)
            If (Not (Me.Preferences_DeleteProjectPreferenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Preferences_DeleteProjectPreferenceCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base method only to pass the call straight on. The base class cancels
            ' the pending async call that was started with this same userState object, so callers
            ' need to keep that object to cancel a call.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Guards against Nothing before parsing, because the Uri constructor would throw on
            ' it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException when the text is not an absolute URI,
            ' so a relative or malformed url leaves this method as an exception rather than False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold. A high port on another host, or localhost on port 80 or
            ' 443, falls through to False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Class Preferences_IsEntityRestrictedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply array from InvokeCompletedEventArgs. Element 0 holds the service's Boolean
        ''' answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor: only code in this assembly builds these arguments. Status goes to
        ''' the base class and the reply array is kept for Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws TargetInvocationException wrapping Error when the call failed, or
                ' InvalidOperationException when it was cancelled. A failed or cancelled call
                ' therefore never shows up as a default False.
                Me.RaiseExceptionIfNecessary
                ' Reached only after a successful call. The reply's first element is converted to
                ' Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
