' Exposes remote SOAP operations for automation schedules, automation test items and automation
' runs as methods of the Service proxy, which inherits its transport from SoapHttpClientProtocol.
' Blocking methods pass an operation name and a positional argument array to Invoke, then cast the
' first element of the reply. Asynchronous calls take a longer path. A short overload supplies
' Nothing as userState, and the full overload lazily caches a completion callback in a
' per-operation field and calls InvokeAsync. That callback later wraps the
' InvokeCompletedEventArgs into event arguments and raises the matching Completed event. The
' cached callbacks and attached event handlers are the only state these methods share, and no call
' order is required because each callback is created on first use.
Namespace psWS

Partial Public Class Service
	Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    '''<remarks/>
    Public Sub AutomationSchedules_LoadTestsByTimeSpanAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal userState As Object)
        ' The callback delegate is built on the first asynchronous call and stored, so later calls
        ' reuse it instead of allocating a new delegate; InvokeAsync receives it as its
        ' SendOrPostCallback.
        If (Me.AutomationSchedules_LoadTestsByTimeSpanOperationCompleted Is Nothing) Then
            ' AddressOf binds the private completion handler of this same instance, so completions
            ' report through this proxy's own event and not another instance's.
            Me.AutomationSchedules_LoadTestsByTimeSpanOperationCompleted = AddressOf Me.OnAutomationSchedules_LoadTestsByTimeSpanOperationCompleted
        End If
        ' The name string must match the attributed synchronous method for this operation, because
        ' InvokeAsync reads the SOAP action, namespaces and wrapped element from that method's
        ' metadata. The array order must match its parameters, since values are serialized by
        ' position. StartDate and EndDate go out as XML dateTime values, and userState is handed
        ' back untouched in the completion arguments.
        Me.InvokeAsync("AutomationSchedules_LoadTestsByTimeSpan", New Object() {AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate}, Me.AutomationSchedules_LoadTestsByTimeSpanOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Runs once the request finishes, whether it succeeded, failed or was cancelled. Under the
    ''' event-based async pattern it is posted through the synchronization context captured when
    ''' InvokeAsync was called, so a caller on a UI thread receives the event on that thread.
    ''' </summary>
    Private Sub OnAutomationSchedules_LoadTestsByTimeSpanOperationCompleted(ByVal arg As Object)
        ' Visual Basic gives an event named X a hidden backing delegate named XEvent; testing it
        ' for Nothing skips building event arguments when no handler is attached, and the reply is
        ' then simply dropped.
        If (Not (Me.AutomationSchedules_LoadTestsByTimeSpanCompletedEvent) Is Nothing) Then
            ' The framework hands this callback an InvokeCompletedEventArgs boxed as Object; it
            ' carries the reply array, any error, the cancel flag and the caller's userState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is passed on rather than unpacked here. A failure arrives in
            ' Error instead of being thrown, so handlers should check Error and Cancelled before
            ' reading any result.
            RaiseEvent AutomationSchedules_LoadTestsByTimeSpanCompleted(Me, New AutomationSchedules_LoadTestsByTimeSpanCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationSchedules_IsTestsByTimeSpanExist", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationSchedules_IsTestsByTimeSpanExist(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date) As Boolean
        ' Invoke blocks the calling thread until the reply arrives and returns the output values
        ' in order, with the return value first; a SOAP fault is thrown as a SoapException rather
        ' than returned.
        Dim results() As Object = Me.Invoke("AutomationSchedules_IsTestsByTimeSpanExist", New Object() {AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate})
        ' CType unboxes the first reply element; if that element were Nothing, Visual Basic would
        ' convert it to False without throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Sub AutomationSchedules_IsTestsByTimeSpanExistAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date)
        ' Forwards Nothing as userState, so the completion event raised for calls made through
        ' this overload has a UserState of Nothing.
        Me.AutomationSchedules_IsTestsByTimeSpanExistAsync(AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationSchedules_IsTestsByTimeSpanExistAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal userState As Object)
        ' Same lazy caching as the other asynchronous calls: only the first call assigns the
        ' field, and every later call reuses it.
        If (Me.AutomationSchedules_IsTestsByTimeSpanExistOperationCompleted Is Nothing) Then
            Me.AutomationSchedules_IsTestsByTimeSpanExistOperationCompleted = AddressOf Me.OnAutomationSchedules_IsTestsByTimeSpanExistOperationCompleted
        End If
        ' Sends the same five values in the same order as the blocking version, so both paths
        ' produce an identical request; the Boolean answer reaches the handler inside
        ' invokeArgs.Results.
        Me.InvokeAsync("AutomationSchedules_IsTestsByTimeSpanExist", New Object() {AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate}, Me.AutomationSchedules_IsTestsByTimeSpanExistOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion side of the existence check; its event arguments receive the raw results array,
    ''' whose first element is the Boolean reply.
    ''' </summary>
    Private Sub OnAutomationSchedules_IsTestsByTimeSpanExistOperationCompleted(ByVal arg As Object)
        ' Without a subscriber nothing is raised, and the Boolean answer is not kept anywhere.
        If (Not (Me.AutomationSchedules_IsTestsByTimeSpanExistCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are copied across unchanged, so a handler sees the
            ' same token the caller passed to the six-argument overload.
            RaiseEvent AutomationSchedules_IsTestsByTimeSpanExistCompleted(Me, New AutomationSchedules_IsTestsByTimeSpanExistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationSchedules_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AutomationSchedules_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer)
        ' The operation returns no value, so the array from Invoke is discarded; success is
        ' signalled only by the absence of an exception, and a server-side failure surfaces as a
        ' SoapException.
        Me.Invoke("AutomationSchedules_Delete", New Object() {AuthenticationData, AutomationScheduleId})
    End Sub
    
    '''<remarks/>
    Public Sub AutomationSchedules_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer)
        ' With Nothing as userState, the completion event cannot identify which of several pending
        ' deletes it belongs to.
        Me.AutomationSchedules_DeleteAsync(AuthenticationData, AutomationScheduleId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationSchedules_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer, ByVal userState As Object)
        ' Delete has its own cached callback field, so its completions never reach another
        ' operation's handler.
        If (Me.AutomationSchedules_DeleteOperationCompleted Is Nothing) Then
            Me.AutomationSchedules_DeleteOperationCompleted = AddressOf Me.OnAutomationSchedules_DeleteOperationCompleted
        End If
        ' For example, calling with schedule id 17 and token T sends {AuthenticationData, 17};
        ' when the reply arrives, the completion event carries UserState T and no result.
        Me.InvokeAsync("AutomationSchedules_Delete", New Object() {AuthenticationData, AutomationScheduleId}, Me.AutomationSchedules_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handles completion of the schedule delete, which has no return value to pass on.
    ''' </summary>
    Private Sub OnAutomationSchedules_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationSchedules_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Because there is no return value, the plain AsyncCompletedEventArgs is used and
            ' invokeArgs.Results is dropped; only error, cancellation and user state reach
            ' handlers.
            RaiseEvent AutomationSchedules_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationTestItems_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationTestItems_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem) As Integer
        ' The AutomationTestItem object is serialized whole into the request body next to the
        ' authentication data.
        Dim results() As Object = Me.Invoke("AutomationTestItems_Add", New Object() {AuthenticationData, AutomationTestItem})
        ' CType unboxes the Integer reply; an element that came back as Nothing would convert to 0
        ' rather than throw.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Sub AutomationTestItems_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem)
        ' Shorthand overload that forwards Nothing as the user state.
        Me.AutomationTestItems_AddAsync(AuthenticationData, AutomationTestItem, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem, ByVal userState As Object)
        ' Creates the add-item callback once per proxy instance.
        If (Me.AutomationTestItems_AddOperationCompleted Is Nothing) Then
            Me.AutomationTestItems_AddOperationCompleted = AddressOf Me.OnAutomationTestItems_AddOperationCompleted
        End If
        ' The item reference goes into the argument array, and serialization happens later on the
        ' request path, so changes made to the item before the request is written could be sent.
        Me.InvokeAsync("AutomationTestItems_Add", New Object() {AuthenticationData, AutomationTestItem}, Me.AutomationTestItems_AddOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for adding a test item; the Integer reply stays inside Results for the
    ''' typed event arguments.
    ''' </summary>
    Private Sub OnAutomationTestItems_AddOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationTestItems_AddCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments receive the full results array, with the Integer reply at index
            ' 0.
            RaiseEvent AutomationTestItems_AddCompleted(Me, New AutomationTestItems_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationTestItems_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationTestItems_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer) As AutomationTestItem
        ' The request carries only the item id and authentication data; the reply holds the
        ' deserialized item.
        Dim results() As Object = Me.Invoke("AutomationTestItems_Load", New Object() {AuthenticationData, AutomationTestItemId})
        ' CType of Nothing to a class type is Nothing, so an empty reply element makes this method
        ' return Nothing and callers must allow for that.
        Return CType(results(0),AutomationTestItem)
    End Function
    
    '''<remarks/>
    Public Sub AutomationTestItems_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer)
        ' Forwards with no user state.
        Me.AutomationTestItems_LoadAsync(AuthenticationData, AutomationTestItemId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer, ByVal userState As Object)
        ' Lazily creates the load-item callback.
        If (Me.AutomationTestItems_LoadOperationCompleted Is Nothing) Then
            Me.AutomationTestItems_LoadOperationCompleted = AddressOf Me.OnAutomationTestItems_LoadOperationCompleted
        End If
        ' Argument order {AuthenticationData, AutomationTestItemId} mirrors the blocking
        ' AutomationTestItems_Load.
        Me.InvokeAsync("AutomationTestItems_Load", New Object() {AuthenticationData, AutomationTestItemId}, Me.AutomationTestItems_LoadOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for loading one test item.
    ''' </summary>
    Private Sub OnAutomationTestItems_LoadOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationTestItems_LoadCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The loaded item travels as results element 0 inside the typed event arguments.
            RaiseEvent AutomationTestItems_LoadCompleted(Me, New AutomationTestItems_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationTestItems_LoadByHostName", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationTestItems_LoadByHostName(ByVal AuthenticationData As AuthenticationData, ByVal HostName As String) As AutomationTestItem()
        ' HostName is sent exactly as given; any matching or case rules are applied by the server.
        Dim results() As Object = Me.Invoke("AutomationTestItems_LoadByHostName", New Object() {AuthenticationData, HostName})
        ' The reply is cast to an array of items; if results(0) is Nothing, the cast returns
        ' Nothing rather than a zero-length array.
        Return CType(results(0),AutomationTestItem())
    End Function
    
    '''<remarks/>
    Public Sub AutomationTestItems_LoadByHostNameAsync(ByVal AuthenticationData As AuthenticationData, ByVal HostName As String)
        ' Forwards Nothing as userState to the full overload.
        Me.AutomationTestItems_LoadByHostNameAsync(AuthenticationData, HostName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_LoadByHostNameAsync(ByVal AuthenticationData As AuthenticationData, ByVal HostName As String, ByVal userState As Object)
        ' Separate cached callback for the host-name lookup.
        If (Me.AutomationTestItems_LoadByHostNameOperationCompleted Is Nothing) Then
            Me.AutomationTestItems_LoadByHostNameOperationCompleted = AddressOf Me.OnAutomationTestItems_LoadByHostNameOperationCompleted
        End If
        ' The request body matches the blocking lookup: authentication data, then host name.
        Me.InvokeAsync("AutomationTestItems_LoadByHostName", New Object() {AuthenticationData, HostName}, Me.AutomationTestItems_LoadByHostNameOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the host-name lookup.
    ''' </summary>
    Private Sub OnAutomationTestItems_LoadByHostNameOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationTestItems_LoadByHostNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The item array is not copied or inspected here; it is handed over inside Results.
            RaiseEvent AutomationTestItems_LoadByHostNameCompleted(Me, New AutomationTestItems_LoadByHostNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationTestItems_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationTestItems_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationTestItem()
        ' Condition and Sorting are sent as plain strings for the server to interpret. PageSize
        ' and PageNumber travel as the fourth and fifth values, so a call with 25 and 2 sends
        ' exactly those integers in that order, and swapping them here would request a different
        ' page.
        Dim results() As Object = Me.Invoke("AutomationTestItems_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
        ' Same cast rule as the host-name lookup: an empty reply yields Nothing, not an empty
        ' array.
        Return CType(results(0),AutomationTestItem())
    End Function
    
    '''<remarks/>
    Public Sub AutomationTestItems_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
        ' Forwards all four query values unchanged, plus Nothing as userState.
        Me.AutomationTestItems_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
        ' Creates the criteria-query callback on first use.
        If (Me.AutomationTestItems_LoadByCriteriaOperationCompleted Is Nothing) Then
            Me.AutomationTestItems_LoadByCriteriaOperationCompleted = AddressOf Me.OnAutomationTestItems_LoadByCriteriaOperationCompleted
        End If
        ' Keeps the positional order of the blocking query, so asynchronous and blocking calls
        ' with equal arguments request the same page.
        Me.InvokeAsync("AutomationTestItems_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.AutomationTestItems_LoadByCriteriaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the paged item query.
    ''' </summary>
    Private Sub OnAutomationTestItems_LoadByCriteriaOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationTestItems_LoadByCriteriaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The page of items is delivered inside Results for the typed event arguments.
            RaiseEvent AutomationTestItems_LoadByCriteriaCompleted(Me, New AutomationTestItems_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationTestItems_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AutomationTestItems_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem)
        ' Sends the whole item; no reply value is read, so an exception from Invoke is the only
        ' failure signal.
        Me.Invoke("AutomationTestItems_Update", New Object() {AuthenticationData, AutomationTestItem})
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem)
        ' Forwards with no user state.
        Me.AutomationTestItems_UpdateAsync(AuthenticationData, AutomationTestItem, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem, ByVal userState As Object)
        ' Lazily creates the update callback.
        If (Me.AutomationTestItems_UpdateOperationCompleted Is Nothing) Then
            Me.AutomationTestItems_UpdateOperationCompleted = AddressOf Me.OnAutomationTestItems_UpdateOperationCompleted
        End If
        ' Same two-value argument array as the blocking update.
        Me.InvokeAsync("AutomationTestItems_Update", New Object() {AuthenticationData, AutomationTestItem}, Me.AutomationTestItems_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for updating a test item, which has no return value.
    ''' </summary>
    Private Sub OnAutomationTestItems_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationTestItems_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' No result to carry, so AsyncCompletedEventArgs holds only error, cancellation and
            ' user state.
            RaiseEvent AutomationTestItems_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationTestItems_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AutomationTestItems_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer)
        ' Sends only the id; the returned array is ignored, as with the other operations that
        ' return no value.
        Me.Invoke("AutomationTestItems_Delete", New Object() {AuthenticationData, AutomationTestItemId})
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer)
        ' Forwards Nothing as userState.
        Me.AutomationTestItems_DeleteAsync(AuthenticationData, AutomationTestItemId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationTestItems_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer, ByVal userState As Object)
        ' Each delete operation keeps its own callback field, so schedule deletes and item deletes
        ' complete through different events.
        If (Me.AutomationTestItems_DeleteOperationCompleted Is Nothing) Then
            Me.AutomationTestItems_DeleteOperationCompleted = AddressOf Me.OnAutomationTestItems_DeleteOperationCompleted
        End If
        ' For example, id 5 with token T sends {AuthenticationData, 5}, and the completion event
        ' later reports UserState T.
        Me.InvokeAsync("AutomationTestItems_Delete", New Object() {AuthenticationData, AutomationTestItemId}, Me.AutomationTestItems_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for deleting a test item.
    ''' </summary>
    Private Sub OnAutomationTestItems_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationTestItems_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Plain AsyncCompletedEventArgs, because the operation returns nothing.
            RaiseEvent AutomationTestItems_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationRuns_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationRuns_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun) As Integer
        ' The run object is serialized whole, in the same way as AutomationTestItems_Add.
        Dim results() As Object = Me.Invoke("AutomationRuns_Add", New Object() {AuthenticationData, AutomationRun})
        ' Integer reply at index 0; an element that came back as Nothing converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Sub AutomationRuns_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun)
        ' Shorthand overload that forwards Nothing as the user state.
        Me.AutomationRuns_AddAsync(AuthenticationData, AutomationRun, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationRuns_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun, ByVal userState As Object)
        ' Creates the add-run callback once.
        If (Me.AutomationRuns_AddOperationCompleted Is Nothing) Then
            Me.AutomationRuns_AddOperationCompleted = AddressOf Me.OnAutomationRuns_AddOperationCompleted
        End If
        ' Same argument order as the blocking AutomationRuns_Add.
        Me.InvokeAsync("AutomationRuns_Add", New Object() {AuthenticationData, AutomationRun}, Me.AutomationRuns_AddOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for adding a run.
    ''' </summary>
    Private Sub OnAutomationRuns_AddOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationRuns_AddCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Integer reply travels inside Results to the typed event arguments.
            RaiseEvent AutomationRuns_AddCompleted(Me, New AutomationRuns_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationRuns_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationRuns_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer) As AutomationRun
        ' The request carries the run id; the reply holds the deserialized run.
        Dim results() As Object = Me.Invoke("AutomationRuns_Load", New Object() {AuthenticationData, AutomationRunId})
        ' Returns Nothing if the reply element is empty, because CType of Nothing to a class type
        ' yields Nothing.
        Return CType(results(0),AutomationRun)
    End Function
    
    '''<remarks/>
    Public Sub AutomationRuns_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer)
        ' Forwards with no user state.
        Me.AutomationRuns_LoadAsync(AuthenticationData, AutomationRunId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationRuns_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer, ByVal userState As Object)
        ' Lazily creates the load-run callback.
        If (Me.AutomationRuns_LoadOperationCompleted Is Nothing) Then
            Me.AutomationRuns_LoadOperationCompleted = AddressOf Me.OnAutomationRuns_LoadOperationCompleted
        End If
        ' Argument array matches the blocking AutomationRuns_Load.
        Me.InvokeAsync("AutomationRuns_Load", New Object() {AuthenticationData, AutomationRunId}, Me.AutomationRuns_LoadOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for loading one run.
    ''' </summary>
    Private Sub OnAutomationRuns_LoadOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationRuns_LoadCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The run is passed on as results element 0.
            RaiseEvent AutomationRuns_LoadCompleted(Me, New AutomationRuns_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationRuns_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AutomationRuns_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationRun()
        ' Same paging contract as the item query: Condition and Sorting are server-interpreted
        ' strings, followed by PageSize and then PageNumber.
        Dim results() As Object = Me.Invoke("AutomationRuns_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
        ' An empty reply gives Nothing rather than a zero-length array.
        Return CType(results(0),AutomationRun())
    End Function
    
    '''<remarks/>
    Public Sub AutomationRuns_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
        ' Forwards all query values with Nothing as userState.
        Me.AutomationRuns_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationRuns_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
        ' Creates the run-query callback on first use.
        If (Me.AutomationRuns_LoadByCriteriaOperationCompleted Is Nothing) Then
            Me.AutomationRuns_LoadByCriteriaOperationCompleted = AddressOf Me.OnAutomationRuns_LoadByCriteriaOperationCompleted
        End If
        ' The positional order must stay the same as in AutomationRuns_LoadByCriteria so that both
        ' paths serialize the same request.
        Me.InvokeAsync("AutomationRuns_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.AutomationRuns_LoadByCriteriaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the paged run query.
    ''' </summary>
    Private Sub OnAutomationRuns_LoadByCriteriaOperationCompleted(ByVal arg As Object)
        If (Not (Me.AutomationRuns_LoadByCriteriaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The array of runs reaches handlers through the typed event arguments built from
            ' Results.
            RaiseEvent AutomationRuns_LoadByCriteriaCompleted(Me, New AutomationRuns_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationRuns_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AutomationRuns_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun)
        ' No reply value is read; failure shows only as an exception thrown from Invoke.
        Me.Invoke("AutomationRuns_Update", New Object() {AuthenticationData, AutomationRun})
    End Sub
    
    '''<remarks/>
    Public Sub AutomationRuns_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun)
        ' Forwards Nothing as userState.
        Me.AutomationRuns_UpdateAsync(AuthenticationData, AutomationRun, Nothing)
    End Sub
    
    '''<remarks/>
    Public Sub AutomationRuns_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun, ByVal userState As Object)
        ' The update-run callback field is filled on the first asynchronous update and reused
        ' afterwards.
        If (Me.AutomationRuns_UpdateOperationCompleted Is Nothing) Then
            ' AddressOf binds OnAutomationRuns_UpdateOperationCompleted on this instance, so this
            ' proxy's own handler receives the completion.
            Me.AutomationRuns_UpdateOperationCompleted = AddressOf Me.OnAutomationRuns_UpdateOperationCompleted
        End If
        ' Sends {AuthenticationData, AutomationRun} in the same order as the blocking update, with
        ' userState carried through to the completion callback.
        Me.InvokeAsync("AutomationRuns_Update", New Object() {AuthenticationData, AutomationRun}, Me.AutomationRuns_UpdateOperationCompleted, userState)
    End Sub
    
End Class
End Namespace
