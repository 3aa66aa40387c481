' Provides SOAP client calls for test steps, test sets, test set items and test configurations,
' offered as blocking calls and as event-based asynchronous calls. A blocking method passes its
' arguments, in parameter order, to the inherited Invoke, which builds the request from the
' method's SoapDocumentMethod attribute and returns the reply values; the first value is cast to
' the return type. An asynchronous overload without userState forwards to the one with userState,
' which caches a callback delegate in a per-operation field and calls InvokeAsync with the
' operation name. When the reply arrives, that callback wraps the InvokeCompletedEventArgs in an
' event args object and raises the matching Completed event, but only if a handler is attached.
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
        ''' Forwards with userState set to Nothing, so a handler cannot tell overlapping
        ''' TestSteps_Load calls apart by their state object.
        ''' </summary>
        Public Overloads Sub TestSteps_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer)
            Me.TestSteps_LoadAsync(AuthenticationData, TestStepId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Pass a distinct userState for each call when several are in flight, since UserState is
        ''' the only thing that pairs a Completed event with its request; the same object can also
        ''' be given to the inherited CancelAsync.
        ''' </summary>
        Public Overloads Sub TestSteps_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer, ByVal userState As Object)
            ' The delegate is created on first use and then kept in the field, so later calls
            ' reuse one SendOrPostCallback instead of allocating a new one each time.
            If (Me.TestSteps_LoadOperationCompleted Is Nothing) Then
                Me.TestSteps_LoadOperationCompleted = AddressOf Me.OnTestSteps_LoadOperationCompleted
            End If
            ' The name string must match a SOAP-attributed method on this class, because
            ' InvokeAsync finds the message layout by that name. The array must follow that
            ' method's parameter order. Control returns at once, and the reply arrives later
            ' through the callback.
            Me.InvokeAsync("TestSteps_Load", New Object() {AuthenticationData, TestStepId}, Me.TestSteps_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per asynchronous call, whether the call succeeded, failed or was cancelled. It
        ''' is posted through the synchronization context that was current when InvokeAsync started,
        ''' so a UI caller's handler runs on the UI thread.
        ''' </summary>
        Private Sub OnTestSteps_LoadOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the reply is discarded, and so is any Error it carries; nothing
            ' is thrown to the caller.
            If (Not (Me.TestSteps_LoadCompletedEvent) Is Nothing) Then
                ' The callback delegate passes its argument as Object, so this cast is needed to
                ' reach Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are handed on unchanged to the operation-specific args object
                ' that the handler receives. Check Error and Cancelled before reading the result.
                RaiseEvent TestSteps_LoadCompleted(Me, New TestSteps_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped style: the arguments become child elements of one wrapper
        ''' element named after the operation, in the request namespace, and the reply is read from
        ''' a matching wrapper in the response namespace. The first attribute argument is sent as
        ''' the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSteps_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSteps_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestStep()
            ' Invoke blocks until the reply arrives and throws a SoapException when the server
            ' returns a fault, so the cast below is never reached in that case. Condition,
            ' Sorting, PageSize and PageNumber are sent as given, with no checks on this side.
            Dim results() As Object = Me.Invoke("TestSteps_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Element 0 holds the deserialized return value. The cast creates no array, so a reply
            ' without steps can produce Nothing as well as a zero-length array.
            Return CType(results(0),TestStep())
        End Function
        
        ''' <summary>
        ''' Same paging arguments as the blocking call, with no state object attached.
        ''' </summary>
        Public Overloads Sub TestSteps_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.TestSteps_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' The four query arguments are copied into the request array at call time, so changing the
        ''' caller's variables afterwards does not affect the request.
        ''' </summary>
        Public Overloads Sub TestSteps_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Lazy set-up of the completion delegate, as in every asynchronous method here.
            ' Checking against Nothing keeps a single instance per client object.
            If (Me.TestSteps_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestSteps_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestSteps_LoadByCriteriaOperationCompleted
            End If
            ' The positions in this array must match TestSteps_LoadByCriteria's parameter list
            ' exactly, or values land in the wrong SOAP elements.
            Me.InvokeAsync("TestSteps_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestSteps_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for TestSteps_LoadByCriteriaAsync; it is reached only through the cached
        ''' delegate.
        ''' </summary>
        Private Sub OnTestSteps_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' Raising only when a handler exists avoids building an args object that nobody would
            ' read.
            If (Not (Me.TestSteps_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed whole; the TestStep array is taken from it inside the args
                ' type, not here.
                RaiseEvent TestSteps_LoadByCriteriaCompleted(Me, New TestSteps_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation declares no return value, so the reply wrapper carries no result element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSteps_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestSteps_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String)
            ' The array that Invoke returns is ignored because there is nothing to read from it,
            ' but a server fault still surfaces as an exception. SendEmailAlert is a String, not a
            ' Boolean, and is sent exactly as given.
            Me.Invoke("TestSteps_Update", New Object() {AuthenticationData, TestStep, SendEmailAlert})
        End Sub
        
        ''' <summary>
        ''' The overload without a state object, for fire-and-observe updates.
        ''' </summary>
        Public Overloads Sub TestSteps_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String)
            Me.TestSteps_UpdateAsync(AuthenticationData, TestStep, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' The TestStep object is serialized when the request is sent, not when this call is made.
        ''' </summary>
        Public Overloads Sub TestSteps_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Creates the update callback once per client instance.
            If (Me.TestSteps_UpdateOperationCompleted Is Nothing) Then
                Me.TestSteps_UpdateOperationCompleted = AddressOf Me.OnTestSteps_UpdateOperationCompleted
            End If
            ' The same operation name as the blocking method, so both paths share one SOAP message
            ' layout.
            Me.InvokeAsync("TestSteps_Update", New Object() {AuthenticationData, TestStep, SendEmailAlert}, Me.TestSteps_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for an operation that has no result, so only status values are passed on.
        ''' </summary>
        Private Sub OnTestSteps_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestSteps_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is enough because Results would be empty. A
                ' handler can tell success only from Error being Nothing and Cancelled being
                ' False.
                RaiseEvent TestSteps_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same document/literal wrapped layout, now with a result element carrying an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSets_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSets_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' NewNotes travels as a fourth argument next to the TestSet, so the array must keep
            ' the order set, alert flag, notes.
            Dim results() As Object = Me.Invoke("TestSets_Add", New Object() {AuthenticationData, TestSet, SendEmailAlert, NewNotes})
            ' Element 0 is unboxed to Integer. With Option Strict Off, CType turns Nothing into 0,
            ' so an absent value and a returned 0 look the same to the caller.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards all four arguments and adds Nothing as userState.
        ''' </summary>
        Public Overloads Sub TestSets_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            Me.TestSets_AddAsync(AuthenticationData, TestSet, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous form of TestSets_Add; the Integer result reaches the handler through
        ''' the Completed event, not through a return value.
        ''' </summary>
        Public Overloads Sub TestSets_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' One shared completion delegate for every TestSets_AddAsync call on this instance.
            If (Me.TestSets_AddOperationCompleted Is Nothing) Then
                Me.TestSets_AddOperationCompleted = AddressOf Me.OnTestSets_AddOperationCompleted
            End If
            ' The argument order here must match the blocking TestSets_Add signature.
            Me.InvokeAsync("TestSets_Add", New Object() {AuthenticationData, TestSet, SendEmailAlert, NewNotes}, Me.TestSets_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when a TestSets_Add request finishes in any way.
        ''' </summary>
        Private Sub OnTestSets_AddOperationCompleted(ByVal arg As Object)
            ' An unsubscribed event means the returned Integer is never read.
            If (Not (Me.TestSets_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed on in full, so the handler's args object can expose the
                ' Integer that came back.
                RaiseEvent TestSets_AddCompleted(Me, New TestSets_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A delete sends only the authentication data and the identifier.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSets_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestSets_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer)
            ' No value comes back. Success is shown only by Invoke returning without an exception.
            Me.Invoke("TestSets_Delete", New Object() {AuthenticationData, TestSetId})
        End Sub
        
        ''' <summary>
        ''' Delete without a state object, leaving UserState as Nothing in the completion event.
        ''' </summary>
        Public Overloads Sub TestSets_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer)
            Me.TestSets_DeleteAsync(AuthenticationData, TestSetId, Nothing)
        End Sub
        
        ''' <summary>
        ''' TestSetId is boxed into the argument array; no range check is made on this side.
        ''' </summary>
        Public Overloads Sub TestSets_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer, ByVal userState As Object)
            ' Lazily stores the delete callback so that repeated deletes share it.
            If (Me.TestSets_DeleteOperationCompleted Is Nothing) Then
                Me.TestSets_DeleteOperationCompleted = AddressOf Me.OnTestSets_DeleteOperationCompleted
            End If
            ' Returns at once. Success or failure is known only in the TestSets_DeleteCompleted
            ' handler.
            Me.InvokeAsync("TestSets_Delete", New Object() {AuthenticationData, TestSetId}, Me.TestSets_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for delete requests.
        ''' </summary>
        Private Sub OnTestSets_DeleteOperationCompleted(ByVal arg As Object)
            ' Skips all work when nobody listens for TestSets_DeleteCompleted.
            If (Not (Me.TestSets_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result to carry, so the base args type is enough: Error, Cancelled and
                ' UserState only.
                RaiseEvent TestSets_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A load by identifier; the reply's single result element is read back as one TestSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSets_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSets_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer) As TestSet
            ' A fault from the server, for example when the identifier is rejected, reaches the
            ' caller as an exception from Invoke.
            Dim results() As Object = Me.Invoke("TestSets_Load", New Object() {AuthenticationData, TestSetId})
            ' The cast yields Nothing if the reply held no TestSet, so callers should test the
            ' result before using it.
            Return CType(results(0),TestSet)
        End Function
        
        ''' <summary>
        ''' Load without a state object.
        ''' </summary>
        Public Overloads Sub TestSets_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer)
            Me.TestSets_LoadAsync(AuthenticationData, TestSetId, Nothing)
        End Sub
        
        ''' <summary>
        ''' A separate delegate field from TestSteps_Load, so the two loads raise different events.
        ''' </summary>
        Public Overloads Sub TestSets_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer, ByVal userState As Object)
            ' Creates the load callback only on the first asynchronous load.
            If (Me.TestSets_LoadOperationCompleted Is Nothing) Then
                Me.TestSets_LoadOperationCompleted = AddressOf Me.OnTestSets_LoadOperationCompleted
            End If
            ' The operation name string must stay in step with the TestSets_Load method name.
            Me.InvokeAsync("TestSets_Load", New Object() {AuthenticationData, TestSetId}, Me.TestSets_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the raw completion argument into the event for TestSets_Load.
        ''' </summary>
        Private Sub OnTestSets_LoadOperationCompleted(ByVal arg As Object)
            ' Event field test; it is Nothing until a handler is attached with AddHandler or
            ' Handles.
            If (Not (Me.TestSets_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args object receives Results so that it can expose the loaded TestSet.
                RaiseEvent TestSets_LoadCompleted(Me, New TestSets_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paged query returning an array of test sets, with the same four query arguments as the
        ''' test step query.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSets_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSets_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestSet()
            ' PageSize and PageNumber are Integers sent as given; zero or negative values are left
            ' for the server to accept or reject.
            Dim results() As Object = Me.Invoke("TestSets_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' As with the test step query, a result without elements may arrive as Nothing.
            Return CType(results(0),TestSet())
        End Function
        
        ''' <summary>
        ''' Adds a Nothing state object and forwards the call.
        ''' </summary>
        Public Overloads Sub TestSets_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.TestSets_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Query arguments are boxed into the request at this point.
        ''' </summary>
        Public Overloads Sub TestSets_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Lazy, one-time creation of this operation's callback.
            If (Me.TestSets_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestSets_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestSets_LoadByCriteriaOperationCompleted
            End If
            ' The array order must match the parameters of TestSets_LoadByCriteria.
            Me.InvokeAsync("TestSets_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestSets_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raised after a TestSets_LoadByCriteria request finishes.
        ''' </summary>
        Private Sub OnTestSets_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the page of results is dropped.
            If (Not (Me.TestSets_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results through so that the args type can return the TestSet array.
                RaiseEvent TestSets_LoadByCriteriaCompleted(Me, New TestSets_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An update that returns nothing, following the same pattern as TestSteps_Update.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSets_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestSets_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String)
            ' The reply values are discarded; only an exception signals failure.
            Me.Invoke("TestSets_Update", New Object() {AuthenticationData, TestSet, SendEmailAlert})
        End Sub
        
        ''' <summary>
        ''' Update without a state object.
        ''' </summary>
        Public Overloads Sub TestSets_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String)
            Me.TestSets_UpdateAsync(AuthenticationData, TestSet, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form; the outcome is reported only through TestSets_UpdateCompleted.
        ''' </summary>
        Public Overloads Sub TestSets_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Keeps one callback instance for all asynchronous updates of test sets.
            If (Me.TestSets_UpdateOperationCompleted Is Nothing) Then
                Me.TestSets_UpdateOperationCompleted = AddressOf Me.OnTestSets_UpdateOperationCompleted
            End If
            ' The array must follow the order set, alert flag.
            Me.InvokeAsync("TestSets_Update", New Object() {AuthenticationData, TestSet, SendEmailAlert}, Me.TestSets_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion of an asynchronous test set update.
        ''' </summary>
        Private Sub OnTestSets_UpdateOperationCompleted(ByVal arg As Object)
            ' Does nothing if no handler is attached.
            If (Not (Me.TestSets_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status-only args, because the operation has no result.
                RaiseEvent TestSets_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds a test set item and returns an Integer from the reply. Unlike the TestSets_Add
        ''' call, it sends no NewNotes argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSetItems_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSetItems_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String) As Integer
            ' Three arguments, so the array has three elements in the order of the method's
            ' parameters.
            Dim results() As Object = Me.Invoke("TestSetItems_Add", New Object() {AuthenticationData, TestSetItem, SendEmailAlert})
            ' Unboxed to Integer; a missing value converts to 0 under VB rules.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub TestSetItems_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String)
            Me.TestSetItems_AddAsync(AuthenticationData, TestSetItem, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Integer result is delivered later through TestSetItems_AddCompleted.
        ''' </summary>
        Public Overloads Sub TestSetItems_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' The delegate is cached on first use.
            If (Me.TestSetItems_AddOperationCompleted Is Nothing) Then
                Me.TestSetItems_AddOperationCompleted = AddressOf Me.OnTestSetItems_AddOperationCompleted
            End If
            ' The operation name and the argument order must match TestSetItems_Add.
            Me.InvokeAsync("TestSetItems_Add", New Object() {AuthenticationData, TestSetItem, SendEmailAlert}, Me.TestSetItems_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for adding a test set item.
        ''' </summary>
        Private Sub OnTestSetItems_AddOperationCompleted(ByVal arg As Object)
            ' Raises nothing and discards the reply when there is no subscriber.
            If (Not (Me.TestSetItems_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded so that the handler can read the Integer that came back.
                RaiseEvent TestSetItems_AddCompleted(Me, New TestSetItems_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes by item identifier; the reply has no result element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSetItems_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestSetItems_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer)
            ' Failure shows only as an exception, because nothing comes back on success.
            Me.Invoke("TestSetItems_Delete", New Object() {AuthenticationData, TestSetItemId})
        End Sub
        
        ''' <summary>
        ''' Delete without a state object.
        ''' </summary>
        Public Overloads Sub TestSetItems_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer)
            Me.TestSetItems_DeleteAsync(AuthenticationData, TestSetItemId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The identifier is boxed into the request array unchecked.
        ''' </summary>
        Public Overloads Sub TestSetItems_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer, ByVal userState As Object)
            ' Single cached callback for item deletes.
            If (Me.TestSetItems_DeleteOperationCompleted Is Nothing) Then
                Me.TestSetItems_DeleteOperationCompleted = AddressOf Me.OnTestSetItems_DeleteOperationCompleted
            End If
            ' Fire the request and return; check the outcome in TestSetItems_DeleteCompleted.
            Me.InvokeAsync("TestSetItems_Delete", New Object() {AuthenticationData, TestSetItemId}, Me.TestSetItems_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion of an item delete.
        ''' </summary>
        Private Sub OnTestSetItems_DeleteOperationCompleted(ByVal arg As Object)
            ' Skipped entirely without a subscriber.
            If (Not (Me.TestSetItems_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status-only event args, because delete returns nothing.
                RaiseEvent TestSetItems_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Loads one test set item by identifier.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSetItems_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSetItems_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer) As TestSetItem
            ' Blocks until the reply arrives; a server fault is thrown from Invoke.
            Dim results() As Object = Me.Invoke("TestSetItems_Load", New Object() {AuthenticationData, TestSetItemId})
            ' A reply without an item casts to Nothing rather than throwing.
            Return CType(results(0),TestSetItem)
        End Function
        
        ''' <summary>
        ''' Load without a state object.
        ''' </summary>
        Public Overloads Sub TestSetItems_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer)
            Me.TestSetItems_LoadAsync(AuthenticationData, TestSetItemId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of TestSetItems_Load; the item arrives in the Completed event.
        ''' </summary>
        Public Overloads Sub TestSetItems_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer, ByVal userState As Object)
            ' Lazily creates the item-load callback once.
            If (Me.TestSetItems_LoadOperationCompleted Is Nothing) Then
                Me.TestSetItems_LoadOperationCompleted = AddressOf Me.OnTestSetItems_LoadOperationCompleted
            End If
            ' The name string must match the TestSetItems_Load method.
            Me.InvokeAsync("TestSetItems_Load", New Object() {AuthenticationData, TestSetItemId}, Me.TestSetItems_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion of an item load.
        ''' </summary>
        Private Sub OnTestSetItems_LoadOperationCompleted(ByVal arg As Object)
            ' Bails out when no handler is attached.
            If (Not (Me.TestSetItems_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results goes to the args object, which exposes the loaded item.
                RaiseEvent TestSetItems_LoadCompleted(Me, New TestSetItems_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paged query for test set items with the same Condition, Sorting, PageSize and PageNumber
        ''' scheme.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSetItems_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSetItems_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestSetItem()
            ' Arguments are sent exactly as given; how a page is selected is decided by the
            ' server.
            Dim results() As Object = Me.Invoke("TestSetItems_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' The result may be Nothing when nothing matches, so test for it before iterating.
            Return CType(results(0),TestSetItem())
        End Function
        
        ''' <summary>
        ''' Adds a Nothing state object and forwards the call.
        ''' </summary>
        Public Overloads Sub TestSetItems_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.TestSetItems_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous paged query; pages requested together are told apart only by userState.
        ''' </summary>
        Public Overloads Sub TestSetItems_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' One-time creation of this query's callback.
            If (Me.TestSetItems_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestSetItems_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestSetItems_LoadByCriteriaOperationCompleted
            End If
            ' The argument order must track the TestSetItems_LoadByCriteria signature.
            Me.InvokeAsync("TestSetItems_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestSetItems_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion of an asynchronous item query.
        ''' </summary>
        Private Sub OnTestSetItems_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' Drops the result array when nobody listens.
            If (Not (Me.TestSetItems_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded so that the args type can expose the TestSetItem array.
                RaiseEvent TestSetItems_LoadByCriteriaCompleted(Me, New TestSetItems_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An item update with no return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSetItems_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestSetItems_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String)
            ' Reply values are ignored; a fault surfaces as an exception.
            Me.Invoke("TestSetItems_Update", New Object() {AuthenticationData, TestSetItem, SendEmailAlert})
        End Sub
        
        ''' <summary>
        ''' Update without a state object.
        ''' </summary>
        Public Overloads Sub TestSetItems_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String)
            Me.TestSetItems_UpdateAsync(AuthenticationData, TestSetItem, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives only through TestSetItems_UpdateCompleted.
        ''' </summary>
        Public Overloads Sub TestSetItems_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Callback cached on first use.
            If (Me.TestSetItems_UpdateOperationCompleted Is Nothing) Then
                Me.TestSetItems_UpdateOperationCompleted = AddressOf Me.OnTestSetItems_UpdateOperationCompleted
            End If
            ' Order of the array: authentication data, item, alert flag.
            Me.InvokeAsync("TestSetItems_Update", New Object() {AuthenticationData, TestSetItem, SendEmailAlert}, Me.TestSetItems_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion of an item update.
        ''' </summary>
        Private Sub OnTestSetItems_UpdateOperationCompleted(ByVal arg As Object)
            ' Nothing happens here without a subscriber.
            If (Not (Me.TestSetItems_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status-only args, since the update returns nothing.
                RaiseEvent TestSetItems_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds a test configuration with notes; the reply carries one Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestConfigurations_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestConfigurations_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' Four arguments in the order authentication data, configuration, alert flag, notes.
            Dim results() As Object = Me.Invoke("TestConfigurations_Add", New Object() {AuthenticationData, TestConfiguration, SendEmailAlert, NewNotes})
            ' Unboxed from element 0; Nothing becomes 0 under VB conversion rules.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload that takes userState, passing Nothing, so the completion event
        ''' carries no caller state.
        ''' </summary>
        Public Overloads Sub TestConfigurations_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            Me.TestConfigurations_AddAsync(AuthenticationData, TestConfiguration, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
    End Class
    
End Namespace
