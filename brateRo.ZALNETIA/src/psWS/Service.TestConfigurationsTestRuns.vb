' Client proxy calls to a remote SOAP web service that add, delete, load, search and update test
' configurations, test runs, test run items and test run results. Most operations come in two
' forms. A blocking method passes its arguments to the base class Invoke and casts the first
' result. Async overloads pass the same arguments to InvokeAsync and report back later through a
' Completed event. The completion callback for an operation is stored in a delegate field that is
' built on first use and shared by all later async calls of that operation. Argument arrays must
' follow the operation's parameter order, and the operation name string must match the proxy
' method whose SOAP attribute describes the message.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts TestConfigurations_Add and returns at once; the outcome arrives later through
        ''' TestConfigurations_AddCompleted. The userState value is handed back in the event args so
        ''' a caller can tell overlapping calls apart.
        ''' </summary>
        Public Overloads Sub TestConfigurations_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' Builds the completion delegate only on the first async Add and then reuses it.
            ' Without this null check, a new delegate would be allocated and stored on every call.
            If (Me.TestConfigurations_AddOperationCompleted Is Nothing) Then
                Me.TestConfigurations_AddOperationCompleted = AddressOf Me.OnTestConfigurations_AddOperationCompleted
            End If
            ' The base class finds the message layout through the name string, so it must match a
            ' proxy method that carries the SOAP attribute. The four values are serialized by
            ' position and must stay in that method's parameter order.
            Me.InvokeAsync("TestConfigurations_Add", New Object() {AuthenticationData, TestConfiguration, SendEmailAlert, NewNotes}, Me.TestConfigurations_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the Add reply, fault or cancellation comes in. It runs on the synchronization
        ''' context captured when the call began, so a forms caller gets it on its UI thread.
        ''' </summary>
        Private Sub OnTestConfigurations_AddOperationCompleted(ByVal arg As Object)
            ' VB's hidden backing field for the event is Nothing when no handler is attached. In
            ' that case the reply is dropped and no event args object is built.
            If (Not (Me.TestConfigurations_AddCompletedEvent) Is Nothing) Then
                ' The base class passes its completion data as an InvokeCompletedEventArgs, which
                ' carries the raw result array alongside the error, cancel flag and user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array unchanged and leaves it to the event args type to
                ' pick out the return value. A server fault arrives in Error instead of being
                ' thrown here.
                RaiseEvent TestConfigurations_AddCompleted(Me, New TestConfigurations_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses document/literal wrapped style: the arguments become children of one request
        ''' element named after the operation. The first attribute value is sent as the SOAPAction
        ''' header, and the two namespaces qualify the request and response wrapper elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestConfigurations_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestConfigurations_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer)
            ' Blocks until the reply arrives. Nothing is read from the returned array because
            ' Delete has no return value, and a SOAP fault surfaces as an exception thrown from
            ' Invoke.
            Me.Invoke("TestConfigurations_Delete", New Object() {AuthenticationData, TestConfigurationId})
        End Sub
        
        ''' <summary>
        ''' Short overload that forwards with Nothing as userState. Every call started through it
        ''' therefore reports the same state in its completion event.
        ''' </summary>
        Public Overloads Sub TestConfigurations_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer)
            Me.TestConfigurations_DeleteAsync(AuthenticationData, TestConfigurationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The id is not range-checked here, so a 0 or negative value is sent to the service as is.
        ''' </summary>
        Public Overloads Sub TestConfigurations_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer, ByVal userState As Object)
            ' Lazily creates the shared Delete callback, the same way the Add path does with its
            ' own field.
            If (Me.TestConfigurations_DeleteOperationCompleted Is Nothing) Then
                Me.TestConfigurations_DeleteOperationCompleted = AddressOf Me.OnTestConfigurations_DeleteOperationCompleted
            End If
            ' Same positional rule as the blocking Delete: the id must stay second, after the
            ' authentication data.
            Me.InvokeAsync("TestConfigurations_Delete", New Object() {AuthenticationData, TestConfigurationId}, Me.TestConfigurations_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each async Delete, whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnTestConfigurations_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestConfigurations_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Delete returns no value, so the event carries only the plain
                ' AsyncCompletedEventArgs. The Results array from the base class is not passed on.
                RaiseEvent TestConfigurations_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal layout as Delete; only the action value and the operation name
        ''' differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestConfigurations_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestConfigurations_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer) As TestConfiguration
            ' Invoke returns the deserialized reply values with the return value first. For this
            ' operation, index 0 holds the loaded configuration.
            Dim results() As Object = Me.Invoke("TestConfigurations_Load", New Object() {AuthenticationData, TestConfigurationId})
            ' Because this is a cast to a reference type, an empty reply element returns Nothing
            ' instead of raising an error.
            Return CType(results(0),TestConfiguration)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState, so overlapping loads started through this overload
        ''' cannot be told apart by their state.
        ''' </summary>
        Public Overloads Sub TestConfigurations_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer)
            Me.TestConfigurations_LoadAsync(AuthenticationData, TestConfigurationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the same two-value argument layout as the blocking Load, with the userState used
        ''' only for tracking the call.
        ''' </summary>
        Public Overloads Sub TestConfigurations_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer, ByVal userState As Object)
            ' Creates the Load callback once; later async loads reuse the stored delegate.
            If (Me.TestConfigurations_LoadOperationCompleted Is Nothing) Then
                Me.TestConfigurations_LoadOperationCompleted = AddressOf Me.OnTestConfigurations_LoadOperationCompleted
            End If
            ' The operation name here must stay identical to the blocking method's name, or the
            ' base class cannot find the message description.
            Me.InvokeAsync("TestConfigurations_Load", New Object() {AuthenticationData, TestConfigurationId}, Me.TestConfigurations_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base-class completion data for Load into the public event.
        ''' </summary>
        Private Sub OnTestConfigurations_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestConfigurations_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike Delete, this forwards the Results array, so the Load event args can
                ' expose the configuration once the call has succeeded.
                RaiseEvent TestConfigurations_LoadCompleted(Me, New TestConfigurations_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Search call that sends four criteria values after the authentication data, in one
        ''' wrapped request element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestConfigurations_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestConfigurations_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestConfiguration()
            ' For example, PageSize 20 and PageNumber 3 build the array {AuthenticationData,
            ' Condition, Sorting, 20, 3}. Neither number is checked here, so how paging is applied
            ' is left to the service.
            Dim results() As Object = Me.Invoke("TestConfigurations_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' The cast succeeds only when the deserialized value is a TestConfiguration array or
            ' Nothing; the caller should be ready for either.
            Return CType(results(0),TestConfiguration())
        End Function
        
        ''' <summary>
        ''' Forwards all five criteria unchanged and adds Nothing as the state.
        ''' </summary>
        Public Overloads Sub TestConfigurations_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.TestConfigurations_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Condition and Sorting are sent as plain strings with no escaping or validation on this
        ''' side.
        ''' </summary>
        Public Overloads Sub TestConfigurations_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Lazily stores the callback for criteria searches on configurations.
            If (Me.TestConfigurations_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestConfigurations_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestConfigurations_LoadByCriteriaOperationCompleted
            End If
            ' Must list the five values in the same order as the blocking search, because
            ' serialization is positional.
            Me.InvokeAsync("TestConfigurations_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestConfigurations_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an async configuration search finishes and raises its event only if something
        ''' is subscribed.
        ''' </summary>
        Private Sub OnTestConfigurations_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestConfigurations_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the whole Results array on; index 0 of it holds the found configurations
                ' when the call succeeds.
                RaiseEvent TestConfigurations_LoadByCriteriaCompleted(Me, New TestConfigurations_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Update message layout: authentication data, the configuration object and the alert flag,
        ''' wrapped in one element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestConfigurations_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestConfigurations_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String)
            ' Returns nothing on success. SendEmailAlert is a String and is sent exactly as given,
            ' with no conversion to a boolean.
            Me.Invoke("TestConfigurations_Update", New Object() {AuthenticationData, TestConfiguration, SendEmailAlert})
        End Sub
        
        ''' <summary>
        ''' Convenience form that starts an async update with no caller state.
        ''' </summary>
        Public Overloads Sub TestConfigurations_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String)
            Me.TestConfigurations_UpdateAsync(AuthenticationData, TestConfiguration, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares the parameter order of the blocking Update so the same message description
        ''' applies.
        ''' </summary>
        Public Overloads Sub TestConfigurations_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Stores the Update callback on first use and reuses it after that.
            If (Me.TestConfigurations_UpdateOperationCompleted Is Nothing) Then
                Me.TestConfigurations_UpdateOperationCompleted = AddressOf Me.OnTestConfigurations_UpdateOperationCompleted
            End If
            ' The configuration object is serialized when the request is built, so its fields
            ' should not be changed while the call is in flight.
            Me.InvokeAsync("TestConfigurations_Update", New Object() {AuthenticationData, TestConfiguration, SendEmailAlert}, Me.TestConfigurations_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for async configuration updates.
        ''' </summary>
        Private Sub OnTestConfigurations_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestConfigurations_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Update has no return value, so only the error, cancel flag and user state reach
                ' the handlers.
                RaiseEvent TestConfigurations_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Add operation for test runs; unlike configuration updates, it has a return value in the
        ''' reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRuns_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestRuns_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String) As Integer
            ' Sends the run and the alert flag; the reply array's first entry is the service's
            ' integer return value.
            Dim results() As Object = Me.Invoke("TestRuns_Add", New Object() {AuthenticationData, TestRun, SendEmailAlert})
            ' A boxed Integer such as 42 comes back as 42. If index 0 held Nothing, VB would
            ' convert it to 0 instead of throwing, so 0 cannot be told apart from a missing value
            ' here.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts an async run add with Nothing as the state.
        ''' </summary>
        Public Overloads Sub TestRuns_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String)
            Me.TestRuns_AddAsync(AuthenticationData, TestRun, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' The integer result is not returned from this method; it reaches the caller only through
        ''' the TestRuns_AddCompleted event args.
        ''' </summary>
        Public Overloads Sub TestRuns_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Lazily creates the run-add callback.
            If (Me.TestRuns_AddOperationCompleted Is Nothing) Then
                Me.TestRuns_AddOperationCompleted = AddressOf Me.OnTestRuns_AddOperationCompleted
            End If
            ' Uses the blocking method's name so the same SOAP description and argument order
            ' apply.
            Me.InvokeAsync("TestRuns_Add", New Object() {AuthenticationData, TestRun, SendEmailAlert}, Me.TestRuns_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the run-add outcome to subscribers, if there are any.
        ''' </summary>
        Private Sub OnTestRuns_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRuns_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results so the event args can expose the integer from the reply.
                RaiseEvent TestRuns_AddCompleted(Me, New TestRuns_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-run load by id, in the same wrapped literal style as the other loads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRuns_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestRuns_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestRunId As Integer) As TestRun
            ' Sends only the authentication data and the run id.
            Dim results() As Object = Me.Invoke("TestRuns_Load", New Object() {AuthenticationData, TestRunId})
            ' Returns Nothing, rather than raising an error, if the reply carried no run element.
            Return CType(results(0),TestRun)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the state value.
        ''' </summary>
        Public Overloads Sub TestRuns_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunId As Integer)
            Me.TestRuns_LoadAsync(AuthenticationData, TestRunId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The id is passed to the service without any range check.
        ''' </summary>
        Public Overloads Sub TestRuns_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunId As Integer, ByVal userState As Object)
            ' Creates the run-load callback once and keeps it for later calls.
            If (Me.TestRuns_LoadOperationCompleted Is Nothing) Then
                Me.TestRuns_LoadOperationCompleted = AddressOf Me.OnTestRuns_LoadOperationCompleted
            End If
            ' Sends the same two-value array as the blocking TestRuns_Load.
            Me.InvokeAsync("TestRuns_Load", New Object() {AuthenticationData, TestRunId}, Me.TestRuns_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for async run loads.
        ''' </summary>
        Private Sub OnTestRuns_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRuns_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw Results array to the run-load event args.
                RaiseEvent TestRuns_LoadCompleted(Me, New TestRuns_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Criteria search for test runs, with the same five-argument layout as the configuration
        ''' search.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRuns_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestRuns_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestRun()
            ' PageSize and PageNumber stay in the fourth and fifth positions; swapping them in the
            ' array would swap their meaning on the wire.
            Dim results() As Object = Me.Invoke("TestRuns_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Yields a TestRun array, or Nothing when the reply carries none.
            Return CType(results(0),TestRun())
        End Function
        
        ''' <summary>
        ''' Forwards the criteria with Nothing as the state.
        ''' </summary>
        Public Overloads Sub TestRuns_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.TestRuns_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keep this argument list aligned with the blocking search, since both feed the same
        ''' message layout.
        ''' </summary>
        Public Overloads Sub TestRuns_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Lazily stores the run-search callback.
            If (Me.TestRuns_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestRuns_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestRuns_LoadByCriteriaOperationCompleted
            End If
            ' Starts the search; any error is reported later in the event args, not thrown here.
            Me.InvokeAsync("TestRuns_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestRuns_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the run-search event only when a handler is attached.
        ''' </summary>
        Private Sub OnTestRuns_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRuns_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results so subscribers can reach the found runs.
                RaiseEvent TestRuns_LoadByCriteriaCompleted(Me, New TestRuns_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Run update message: authentication data, the run and the alert flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRuns_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestRuns_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String)
            ' The reply's result array is ignored because the operation returns nothing.
            Me.Invoke("TestRuns_Update", New Object() {AuthenticationData, TestRun, SendEmailAlert})
        End Sub
        
        ''' <summary>
        ''' Starts an async run update with no caller state.
        ''' </summary>
        Public Overloads Sub TestRuns_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String)
            Me.TestRuns_UpdateAsync(AuthenticationData, TestRun, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' Parameter order matches TestRuns_Update exactly, which the positional serialization
        ''' requires.
        ''' </summary>
        Public Overloads Sub TestRuns_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Creates the run-update callback once.
            If (Me.TestRuns_UpdateOperationCompleted Is Nothing) Then
                Me.TestRuns_UpdateOperationCompleted = AddressOf Me.OnTestRuns_UpdateOperationCompleted
            End If
            ' The run object is serialized when the request is built.
            Me.InvokeAsync("TestRuns_Update", New Object() {AuthenticationData, TestRun, SendEmailAlert}, Me.TestRuns_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for async run updates.
        ''' </summary>
        Private Sub OnTestRuns_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRuns_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No return value, so only the plain completion args are raised.
                RaiseEvent TestRuns_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Loads one test run item by id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRunItems_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestRunItems_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItemId As Integer) As TestRunItem
            ' Sends the authentication data and the item id in that order.
            Dim results() As Object = Me.Invoke("TestRunItems_Load", New Object() {AuthenticationData, TestRunItemId})
            ' Casts the first reply value to a TestRunItem; an empty reply gives Nothing.
            Return CType(results(0),TestRunItem)
        End Function
        
        ''' <summary>
        ''' Short form with Nothing as userState.
        ''' </summary>
        Public Overloads Sub TestRunItems_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItemId As Integer)
            Me.TestRunItems_LoadAsync(AuthenticationData, TestRunItemId, Nothing)
        End Sub
        
        ''' <summary>
        ''' No checking of the item id happens on this side.
        ''' </summary>
        Public Overloads Sub TestRunItems_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItemId As Integer, ByVal userState As Object)
            ' Creates the item-load callback on first use.
            If (Me.TestRunItems_LoadOperationCompleted Is Nothing) Then
                Me.TestRunItems_LoadOperationCompleted = AddressOf Me.OnTestRunItems_LoadOperationCompleted
            End If
            ' Starts the item load; the result arrives through TestRunItems_LoadCompleted.
            Me.InvokeAsync("TestRunItems_Load", New Object() {AuthenticationData, TestRunItemId}, Me.TestRunItems_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for async item loads.
        ''' </summary>
        Private Sub OnTestRunItems_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRunItems_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results for the item-load event args to unpack.
                RaiseEvent TestRunItems_LoadCompleted(Me, New TestRunItems_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Criteria search over test run items, with the same Condition, Sorting and paging slots
        ''' as the other searches.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRunItems_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestRunItems_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestRunItem()
            ' All five values are sent exactly as received.
            Dim results() As Object = Me.Invoke("TestRunItems_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' The cast to a TestRunItem array fails only if the reply deserialized to some other
            ' type.
            Return CType(results(0),TestRunItem())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub TestRunItems_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.TestRunItems_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Argument order must match the blocking item search.
        ''' </summary>
        Public Overloads Sub TestRunItems_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Lazily stores the item-search callback.
            If (Me.TestRunItems_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestRunItems_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestRunItems_LoadByCriteriaOperationCompleted
            End If
            ' The search runs in the background; the caller continues at once.
            Me.InvokeAsync("TestRunItems_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestRunItems_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for async item searches.
        ''' </summary>
        Private Sub OnTestRunItems_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRunItems_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array to the item-search event args.
                RaiseEvent TestRunItems_LoadByCriteriaCompleted(Me, New TestRunItems_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Item update message: authentication data, the item and the alert string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRunItems_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestRunItems_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItem As TestRunItem, ByVal SendEmailAlert As String)
            ' Blocks until the service confirms the update or a fault is thrown.
            Me.Invoke("TestRunItems_Update", New Object() {AuthenticationData, TestRunItem, SendEmailAlert})
        End Sub
        
        ''' <summary>
        ''' Starts an async item update with Nothing as the state.
        ''' </summary>
        Public Overloads Sub TestRunItems_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItem As TestRunItem, ByVal SendEmailAlert As String)
            Me.TestRunItems_UpdateAsync(AuthenticationData, TestRunItem, SendEmailAlert, Nothing)
        End Sub
        
        ''' <summary>
        ''' Mirrors the blocking TestRunItems_Update parameters, plus the tracking state.
        ''' </summary>
        Public Overloads Sub TestRunItems_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItem As TestRunItem, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Creates the item-update callback once.
            If (Me.TestRunItems_UpdateOperationCompleted Is Nothing) Then
                Me.TestRunItems_UpdateOperationCompleted = AddressOf Me.OnTestRunItems_UpdateOperationCompleted
            End If
            ' The item is read for serialization when the request is sent.
            Me.InvokeAsync("TestRunItems_Update", New Object() {AuthenticationData, TestRunItem, SendEmailAlert}, Me.TestRunItems_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for async item updates.
        ''' </summary>
        Private Sub OnTestRunItems_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRunItems_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises only the error, cancel flag and user state, because this operation
                ' returns no value.
                RaiseEvent TestRunItems_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Loads one test run result by id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRunResults_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestRunResults_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResultId As Integer) As TestRunResult
            ' Sends the authentication data and the result id.
            Dim results() As Object = Me.Invoke("TestRunResults_Load", New Object() {AuthenticationData, TestRunResultId})
            ' Returns the deserialized TestRunResult, or Nothing if the reply had none.
            Return CType(results(0),TestRunResult)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the state.
        ''' </summary>
        Public Overloads Sub TestRunResults_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResultId As Integer)
            Me.TestRunResults_LoadAsync(AuthenticationData, TestRunResultId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The id goes to the service unchecked.
        ''' </summary>
        Public Overloads Sub TestRunResults_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResultId As Integer, ByVal userState As Object)
            ' Creates the result-load callback on first use.
            If (Me.TestRunResults_LoadOperationCompleted Is Nothing) Then
                Me.TestRunResults_LoadOperationCompleted = AddressOf Me.OnTestRunResults_LoadOperationCompleted
            End If
            ' Starts the result load; the outcome comes through TestRunResults_LoadCompleted.
            Me.InvokeAsync("TestRunResults_Load", New Object() {AuthenticationData, TestRunResultId}, Me.TestRunResults_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for async result loads.
        ''' </summary>
        Private Sub OnTestRunResults_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRunResults_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results so the event args can expose the loaded result.
                RaiseEvent TestRunResults_LoadCompleted(Me, New TestRunResults_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking criteria search over test run results, using the same five-argument layout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestRunResults_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestRunResults_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestRunResult()
            ' Sends Condition, Sorting, PageSize and PageNumber in that order after the
            ' authentication data.
            Dim results() As Object = Me.Invoke("TestRunResults_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Returns a TestRunResult array, or Nothing when the reply carries no array.
            Return CType(results(0),TestRunResult())
        End Function
        
    End Class
    
End Namespace
