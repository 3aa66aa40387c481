' Client-side SOAP calls to a remote service for automation runs and hosts, server properties,
' locks, a version query, custom fields and lookups. Most operations come in three forms: a
' blocking method that calls Invoke and casts the first result slot, a short async overload that
' forwards with a Nothing userState, and a full async overload that caches a callback delegate
' once and then calls InvokeAsync. When an async call finishes, the base class hands an
' InvokeCompletedEventArgs to the private On...OperationCompleted handler. That handler repackages
' the error, the cancellation flag, the user state and, for operations that return a value, the
' result array into that operation's completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The base class calls this when an asynchronous AutomationRuns_Update finishes. The
        ''' operation returns nothing, so only the error, the cancellation flag and the caller's
        ''' userState are passed on, wrapped in a plain AsyncCompletedEventArgs rather than a typed
        ''' result class.
        ''' </summary>
        Private Sub OnAutomationRuns_UpdateOperationCompleted(ByVal arg As Object)
            ' AutomationRuns_UpdateCompletedEvent is the delegate field that backs the
            ' AutomationRuns_UpdateCompleted event. When no handler is attached it is Nothing, and
            ' the event args are never built.
            If (Not (Me.AutomationRuns_UpdateCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes an InvokeCompletedEventArgs to this callback, so the
                ' cast from Object holds for every call routed through the async overloads here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An exception from the server call does not surface here. It is carried in
                ' invokeArgs.Error, so handlers must inspect Error (and Cancelled) before treating
                ' the operation as done.
                RaiseEvent AutomationRuns_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/AutomationRuns_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AutomationRuns_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer)
            ' The string must match the name of this method, because Invoke looks up the calling
            ' method's SOAP attribute by that name. The array order must follow the parameter
            ' order. The result array is ignored because the operation returns nothing; a server
            ' fault is raised here as an exception instead.
            Me.Invoke("AutomationRuns_Delete", New Object() {AuthenticationData, AutomationRunId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationRuns_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer)
            ' Convenience form: the userState is Nothing, so the completed event reports UserState
            ' as Nothing, and this call cannot be told apart from other Nothing-state calls in the
            ' handler.
            Me.AutomationRuns_DeleteAsync(AuthenticationData, AutomationRunId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationRuns_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer, ByVal userState As Object)
            ' The callback delegate is created on first use and then kept in this field, so later
            ' calls reuse the same instance instead of allocating a new one each time.
            If (Me.AutomationRuns_DeleteOperationCompleted Is Nothing) Then
                Me.AutomationRuns_DeleteOperationCompleted = AddressOf Me.OnAutomationRuns_DeleteOperationCompleted
            End If
            ' Returns at once. The base class takes the userState as the key for this outstanding
            ' call, so a non-null state should be unique per concurrent call. The same object can
            ' later be passed to CancelAsync to cancel this call.
            Me.InvokeAsync("AutomationRuns_Delete", New Object() {AuthenticationData, AutomationRunId}, Me.AutomationRuns_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same shape as the update handler: no result to forward, so the event gets
        ''' AsyncCompletedEventArgs carrying only error, cancellation and state.
        ''' </summary>
        Private Sub OnAutomationRuns_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutomationRuns_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler that relies on the run having been deleted should first check that
                ' Error is Nothing and Cancelled is False.
                RaiseEvent AutomationRuns_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/AutomationHosts_Add", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomationHosts_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost) As Integer
            ' The argument array is sent as the children of a wrapped request element in literal
            ' encoding, as the attribute above states. Invoke returns the return value in slot 0.
            Dim results() As Object = Me.Invoke("AutomationHosts_Add", New Object() {AuthenticationData, AutomationHost})
            ' With Option Strict Off, a Nothing in slot 0 converts to 0 rather than throwing. A
            ' caller cannot tell a missing value from an id of 0 at this point.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost)
            ' Forwards with Nothing as the userState, leaving the caller no key to use with
            ' CancelAsync.
            Me.AutomationHosts_AddAsync(AuthenticationData, AutomationHost, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost, ByVal userState As Object)
            ' Unlike the blocking form, nothing comes back here; the added host's Integer arrives
            ' later through AutomationHosts_AddCompleted.
            If (Me.AutomationHosts_AddOperationCompleted Is Nothing) Then
                Me.AutomationHosts_AddOperationCompleted = AddressOf Me.OnAutomationHosts_AddOperationCompleted
            End If
            ' The host object in the array is serialized when the request is sent, not here.
            ' Changes made to it after this call returns may or may not reach the server.
            Me.InvokeAsync("AutomationHosts_Add", New Object() {AuthenticationData, AutomationHost}, Me.AutomationHosts_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnAutomationHosts_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutomationHosts_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Value-returning operations pass invokeArgs.Results into a typed args class,
                ' where slot 0 holds the Integer that the blocking AutomationHosts_Add would have
                ' returned.
                RaiseEvent AutomationHosts_AddCompleted(Me, New AutomationHosts_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/AutomationHosts_Update", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AutomationHosts_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost)
            ' The whole host object is sent, and no value comes back. Success is signalled only by
            ' the absence of an exception.
            Me.Invoke("AutomationHosts_Update", New Object() {AuthenticationData, AutomationHost})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost)
            ' Passes Nothing so the event's UserState is Nothing for calls made through this
            ' overload.
            Me.AutomationHosts_UpdateAsync(AuthenticationData, AutomationHost, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost, ByVal userState As Object)
            If (Me.AutomationHosts_UpdateOperationCompleted Is Nothing) Then
                Me.AutomationHosts_UpdateOperationCompleted = AddressOf Me.OnAutomationHosts_UpdateOperationCompleted
            End If
            ' The host is sent together with the authentication data in the same order the
            ' blocking AutomationHosts_Update uses, so both forms produce the same request body.
            Me.InvokeAsync("AutomationHosts_Update", New Object() {AuthenticationData, AutomationHost}, Me.AutomationHosts_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnAutomationHosts_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutomationHosts_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No typed args class exists for this void operation. Subscribers receive
                ' AsyncCompletedEventArgs and get only error, cancellation and state.
                RaiseEvent AutomationHosts_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/AutomationHosts_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AutomationHosts_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer)
            ' The host is identified by its integer id alone. No check on the id happens on this
            ' side, so 0 or a negative id goes to the server unchanged.
            Me.Invoke("AutomationHosts_Delete", New Object() {AuthenticationData, AutomationHostId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer)
            Me.AutomationHosts_DeleteAsync(AuthenticationData, AutomationHostId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer, ByVal userState As Object)
            If (Me.AutomationHosts_DeleteOperationCompleted Is Nothing) Then
                Me.AutomationHosts_DeleteOperationCompleted = AddressOf Me.OnAutomationHosts_DeleteOperationCompleted
            End If
            ' The id is boxed into the Object array. The callback runs on the synchronization
            ' context captured when this method was called, so event handlers may run on the UI
            ' thread in a forms application.
            Me.InvokeAsync("AutomationHosts_Delete", New Object() {AuthenticationData, AutomationHostId}, Me.AutomationHosts_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnAutomationHosts_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutomationHosts_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised even when the delete failed on the server. The failure is in Error, not
                ' in a missing event.
                RaiseEvent AutomationHosts_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/AutomationHosts_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomationHosts_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer) As AutomationHost
            ' Loads a single host by id. The first and only slot of the result array holds the
            ' deserialized AutomationHost.
            Dim results() As Object = Me.Invoke("AutomationHosts_Load", New Object() {AuthenticationData, AutomationHostId})
            ' CType on a reference type passes Nothing through unchanged. If the response carries
            ' no host, the caller gets Nothing and must check for it before use.
            Return CType(results(0),AutomationHost)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer)
            Me.AutomationHosts_LoadAsync(AuthenticationData, AutomationHostId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer, ByVal userState As Object)
            If (Me.AutomationHosts_LoadOperationCompleted Is Nothing) Then
                Me.AutomationHosts_LoadOperationCompleted = AddressOf Me.OnAutomationHosts_LoadOperationCompleted
            End If
            ' Starts the load without blocking. The loaded host is reached through the Results
            ' array handed to AutomationHosts_LoadCompletedEventArgs.
            Me.InvokeAsync("AutomationHosts_Load", New Object() {AuthenticationData, AutomationHostId}, Me.AutomationHosts_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnAutomationHosts_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutomationHosts_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is handed over whole. Extracting slot 0 as an
                ' AutomationHost is left to the typed event args.
                RaiseEvent AutomationHosts_LoadCompleted(Me, New AutomationHosts_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/AutomationHosts_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomationHosts_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationHost()
            ' Five values go in this exact order: authentication, Condition, Sorting, PageSize,
            ' PageNumber. Swapping PageSize and PageNumber would still compile, since both are
            ' Integer, but would send the wrong paging request.
            Dim results() As Object = Me.Invoke("AutomationHosts_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Casting the Object in slot 0 to an AutomationHost() array. If the server returns no
            ' element the result is Nothing rather than an empty array, so callers should handle
            ' both.
            Return CType(results(0),AutomationHost())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.AutomationHosts_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationHosts_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            If (Me.AutomationHosts_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.AutomationHosts_LoadByCriteriaOperationCompleted = AddressOf Me.OnAutomationHosts_LoadByCriteriaOperationCompleted
            End If
            ' Condition and Sorting are plain strings passed through untouched; nothing on this
            ' side checks them, and a Nothing string is sent as-is.
            Me.InvokeAsync("AutomationHosts_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.AutomationHosts_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        Private Sub OnAutomationHosts_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutomationHosts_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the host array in slot 0 for the typed args class. When Error is
                ' set, that slot should not be relied on.
                RaiseEvent AutomationHosts_LoadByCriteriaCompleted(Me, New AutomationHosts_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/ServerProperties_GetServerProperties", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ServerProperties_GetServerProperties(ByVal AuthenticationData As AuthenticationData) As ServerProperty
            ' The only argument is the authentication data, so the request body contains a single
            ' child element.
            Dim results() As Object = Me.Invoke("ServerProperties_GetServerProperties", New Object() {AuthenticationData})
            ' Returns a single ServerProperty object, not an array; a Nothing in slot 0 yields
            ' Nothing.
            Return CType(results(0),ServerProperty)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ServerProperties_GetServerPropertiesAsync(ByVal AuthenticationData As AuthenticationData)
            Me.ServerProperties_GetServerPropertiesAsync(AuthenticationData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ServerProperties_GetServerPropertiesAsync(ByVal AuthenticationData As AuthenticationData, ByVal userState As Object)
            If (Me.ServerProperties_GetServerPropertiesOperationCompleted Is Nothing) Then
                Me.ServerProperties_GetServerPropertiesOperationCompleted = AddressOf Me.OnServerProperties_GetServerPropertiesOperationCompleted
            End If
            ' Uses a one-element argument array matching the blocking version. The result is
            ' reached through the typed completed event.
            Me.InvokeAsync("ServerProperties_GetServerProperties", New Object() {AuthenticationData}, Me.ServerProperties_GetServerPropertiesOperationCompleted, userState)
        End Sub
        
        Private Sub OnServerProperties_GetServerPropertiesOperationCompleted(ByVal arg As Object)
            If (Not (Me.ServerProperties_GetServerPropertiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Packs the Results array into
                ' ServerProperties_GetServerPropertiesCompletedEventArgs together with error,
                ' cancellation and state.
                RaiseEvent ServerProperties_GetServerPropertiesCompleted(Me, New ServerProperties_GetServerPropertiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Locks_CheckLock", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Locks_CheckLock(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As Boolean
            ' The lock query is keyed by an entity code string plus an integer foreign-key id,
            ' both sent in that order after the authentication data.
            Dim results() As Object = Me.Invoke("Locks_CheckLock", New Object() {AuthenticationData, EntityCode, FKId})
            ' CType of Nothing to Boolean gives False under Option Strict Off, so an empty slot 0
            ' reads the same as a negative answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Locks_CheckLockAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer)
            Me.Locks_CheckLockAsync(AuthenticationData, EntityCode, FKId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Locks_CheckLockAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer, ByVal userState As Object)
            If (Me.Locks_CheckLockOperationCompleted Is Nothing) Then
                Me.Locks_CheckLockOperationCompleted = AddressOf Me.OnLocks_CheckLockOperationCompleted
            End If
            ' The three arguments mirror the blocking Locks_CheckLock. The Boolean result is
            ' delivered in Locks_CheckLockCompletedEventArgs rather than returned.
            Me.InvokeAsync("Locks_CheckLock", New Object() {AuthenticationData, EntityCode, FKId}, Me.Locks_CheckLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnLocks_CheckLockOperationCompleted(ByVal arg As Object)
            If (Not (Me.Locks_CheckLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' If the call failed, Results is not a usable answer, so a handler should check
                ' Error before reading the Boolean result.
                RaiseEvent Locks_CheckLockCompleted(Me, New Locks_CheckLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/GetVersion", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersion() As String
            ' New Object(-1) {} declares an array with upper bound -1, which is an empty array of
            ' zero elements, matching an operation with no parameters. No authentication data is
            ' sent.
            Dim results() As Object = Me.Invoke("GetVersion", New Object(-1) {})
            ' Slot 0 holds the version string; Nothing stays Nothing under the cast.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync()
            ' GetVersion takes no service parameters, so userState is the only argument and it is
            ' forwarded as Nothing.
            Me.GetVersionAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal userState As Object)
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' The empty argument array is rebuilt on every call; the base class reads no
            ' parameters from it.
            Me.InvokeAsync("GetVersion", New Object(-1) {}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results still has the string in slot 0 and is handed to
                ' GetVersionCompletedEventArgs.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/CustomFields_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomFields_Load(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String) As CustomField()
            ' Custom fields are requested for one entity name. The array result is cast from slot
            ' 0 in the next step.
            Dim results() As Object = Me.Invoke("CustomFields_Load", New Object() {AuthenticationData, Entity})
            ' An absent response array comes back as Nothing, not as a zero-length array.
            Return CType(results(0),CustomField())
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomFields_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String)
            Me.CustomFields_LoadAsync(AuthenticationData, Entity, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomFields_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal userState As Object)
            If (Me.CustomFields_LoadOperationCompleted Is Nothing) Then
                Me.CustomFields_LoadOperationCompleted = AddressOf Me.OnCustomFields_LoadOperationCompleted
            End If
            ' Sends the same two arguments as the blocking CustomFields_Load. The CustomField()
            ' result arrives through the typed completed event.
            Me.InvokeAsync("CustomFields_Load", New Object() {AuthenticationData, Entity}, Me.CustomFields_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnCustomFields_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.CustomFields_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array result is forwarded inside Results, and the typed args class does the
                ' cast.
                RaiseEvent CustomFields_LoadCompleted(Me, New CustomFields_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/CustomFields_Add", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomFields_Add(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField) As Integer
            ' Sends a CustomField object and receives an Integer in slot 0 of the result array.
            Dim results() As Object = Me.Invoke("CustomFields_Add", New Object() {AuthenticationData, CustomField})
            ' As with AutomationHosts_Add, a Nothing result converts to 0 here, so 0 is not proof
            ' that the server returned a value.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomFields_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField)
            Me.CustomFields_AddAsync(AuthenticationData, CustomField, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomFields_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField, ByVal userState As Object)
            If (Me.CustomFields_AddOperationCompleted Is Nothing) Then
                Me.CustomFields_AddOperationCompleted = AddressOf Me.OnCustomFields_AddOperationCompleted
            End If
            ' The delegate cached in CustomFields_AddOperationCompleted is shared by every call of
            ' this overload; the userState tells concurrent calls apart in the handler.
            Me.InvokeAsync("CustomFields_Add", New Object() {AuthenticationData, CustomField}, Me.CustomFields_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnCustomFields_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.CustomFields_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result travels in Results to CustomFields_AddCompletedEventArgs.
                RaiseEvent CustomFields_AddCompleted(Me, New CustomFields_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/CustomFields_AddLookUp", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomFields_AddLookUp(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField, ByVal LookUpsValues As String) As Integer
            ' LookUpsValues is a single string sent after the CustomField, with no parsing or
            ' splitting on this side before it goes to the server.
            Dim results() As Object = Me.Invoke("CustomFields_AddLookUp", New Object() {AuthenticationData, CustomField, LookUpsValues})
            ' Returns the Integer in slot 0; an empty slot gives 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomFields_AddLookUpAsync(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField, ByVal LookUpsValues As String)
            Me.CustomFields_AddLookUpAsync(AuthenticationData, CustomField, LookUpsValues, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomFields_AddLookUpAsync(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField, ByVal LookUpsValues As String, ByVal userState As Object)
            If (Me.CustomFields_AddLookUpOperationCompleted Is Nothing) Then
                Me.CustomFields_AddLookUpOperationCompleted = AddressOf Me.OnCustomFields_AddLookUpOperationCompleted
            End If
            ' Argument order matches the blocking CustomFields_AddLookUp: authentication, field,
            ' then the lookup string.
            Me.InvokeAsync("CustomFields_AddLookUp", New Object() {AuthenticationData, CustomField, LookUpsValues}, Me.CustomFields_AddLookUpOperationCompleted, userState)
        End Sub
        
        Private Sub OnCustomFields_AddLookUpOperationCompleted(ByVal arg As Object)
            If (Not (Me.CustomFields_AddLookUpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CustomFields_AddLookUpCompleted(Me, New CustomFields_AddLookUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/CustomFields_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CustomFields_Delete(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal CustomFieldNumber As Integer)
            ' A custom field is addressed by entity name plus its number, not by a single id. Both
            ' must match what the server expects, and the call returns nothing.
            Me.Invoke("CustomFields_Delete", New Object() {AuthenticationData, Entity, CustomFieldNumber})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomFields_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal CustomFieldNumber As Integer)
            ' Delegates to the full overload with Nothing as userState.
            Me.CustomFields_DeleteAsync(AuthenticationData, Entity, CustomFieldNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomFields_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal CustomFieldNumber As Integer, ByVal userState As Object)
            If (Me.CustomFields_DeleteOperationCompleted Is Nothing) Then
                Me.CustomFields_DeleteOperationCompleted = AddressOf Me.OnCustomFields_DeleteOperationCompleted
            End If
            ' The three values are sent in order: authentication, Entity, CustomFieldNumber.
            ' Completion is reported through CustomFields_DeleteCompleted.
            Me.InvokeAsync("CustomFields_Delete", New Object() {AuthenticationData, Entity, CustomFieldNumber}, Me.CustomFields_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnCustomFields_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.CustomFields_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A void operation, so the event gets a plain AsyncCompletedEventArgs without any
                ' results.
                RaiseEvent CustomFields_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/LookUps_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LookUps_Load(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String) As LookUp()
            ' Lookups are fetched per entity name; the response array sits in slot 0.
            Dim results() As Object = Me.Invoke("LookUps_Load", New Object() {AuthenticationData, Entity})
            ' The cast yields a LookUp() array, or Nothing when the response holds no array.
            Return CType(results(0),LookUp())
        End Function
        
        '''<remarks/>
        Public Overloads Sub LookUps_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String)
            ' Forwards to the three-argument overload with a Nothing userState, so the completed
            ' event cannot tell this call apart from other Nothing-state calls.
            Me.LookUps_LoadAsync(AuthenticationData, Entity, Nothing)
        End Sub
        
    End Class
    
End Namespace
