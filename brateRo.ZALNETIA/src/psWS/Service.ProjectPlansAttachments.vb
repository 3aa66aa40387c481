' Gives client code typed access to a remote SOAP service for project plan tasks, project plans,
' plan resources and attachments, by extending the partial Service proxy class that inherits
' SoapHttpClientProtocol. Each operation has a blocking method that packs its arguments into an
' object array for Invoke and casts the first result. Each also has asynchronous overloads that
' send the same array through InvokeAsync. A per-operation callback field is filled on the first
' asynchronous call, and when the response arrives it turns the library's InvokeCompletedEventArgs
' into an operation-specific completed event. The name string passed to Invoke and InvokeAsync
' must match the attributed synchronous method, because that method's SOAP metadata describes the
' message.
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlanTasks_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectPlanTasks_Load(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer) As ProjectPlanTask
            ' Invoke finds the attributed method by this name and serializes the array by position
            ' against its parameters, so the order AuthenticationData, TaskId must match the
            ' signature. A SOAP fault from the server is thrown here as a SoapException.
            Dim results() As Object = Me.Invoke("ProjectPlanTasks_Load", New Object() {AuthenticationData, TaskId})
            ' Invoke returns the return value at index 0, followed by any out parameters, and this
            ' method declares none. If the response carries no task element, the reference cast
            ' yields Nothing instead of failing.
            Return CType(results(0),ProjectPlanTask)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
            ' Passes a Nothing userState, so completion handlers cannot tell concurrent loads
            ' apart by their state object.
            Me.ProjectPlanTasks_LoadAsync(AuthenticationData, TaskId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer, ByVal userState As Object)
            ' The callback delegate is built once per proxy instance, on the first asynchronous
            ' load, and every later ProjectPlanTasks_LoadAsync call on the same instance reuses
            ' it.
            If (Me.ProjectPlanTasks_LoadOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so each completion is routed to the handler
                ' below on the same proxy that started the call.
                Me.ProjectPlanTasks_LoadOperationCompleted = AddressOf Me.OnProjectPlanTasks_LoadOperationCompleted
            End If
            ' Returns at once while the request runs in the background. The library posts the
            ' callback through the synchronization context captured at this call, so a call
            ' started on a UI thread completes on that thread. A non-Nothing userState also
            ' identifies the pending call for CancelAsync.
            Me.InvokeAsync("ProjectPlanTasks_Load", New Object() {AuthenticationData, TaskId}, Me.ProjectPlanTasks_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once when the asynchronous load finishes, whether it succeeded, failed or was
        ''' cancelled. arg is the library's InvokeCompletedEventArgs typed as Object.
        ''' </summary>
        Private Sub OnProjectPlanTasks_LoadOperationCompleted(ByVal arg As Object)
            ' ProjectPlanTasks_LoadCompletedEvent is the hidden delegate field that Visual Basic
            ' creates for the event. Testing it skips building event arguments when no handler is
            ' attached.
            If (Not (Me.ProjectPlanTasks_LoadCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this narrowing
                ' cast matches what arrives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A server fault
                ' or transport failure arrives in Error instead of being thrown, so handlers
                ' should check it before using the loaded task.
                RaiseEvent ProjectPlanTasks_LoadCompleted(Me, New ProjectPlanTasks_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlanTasks_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectPlanTasks_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As ProjectPlanTask()
            ' Condition and Sorting travel as plain strings whose syntax only the server
            ' interprets; nothing here checks them. PageSize and PageNumber are sent exactly as
            ' given, including zero or negative values.
            Dim results() As Object = Me.Invoke("ProjectPlanTasks_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' An absent array deserializes as Nothing, so callers that loop over the tasks should
            ' handle Nothing as well as an empty array.
            Return CType(results(0),ProjectPlanTask())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Forwards all five query arguments in the same order, with userState Nothing.
            Me.ProjectPlanTasks_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Each operation keeps its own callback field, so completions of different operations
            ' go to different handlers even when several run at once.
            If (Me.ProjectPlanTasks_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.ProjectPlanTasks_LoadByCriteriaOperationCompleted = AddressOf Me.OnProjectPlanTasks_LoadByCriteriaOperationCompleted
            End If
            ' The five-element array must follow the parameter order of
            ' ProjectPlanTasks_LoadByCriteria, because the message is built from that method's
            ' metadata, not from this overload's.
            Me.InvokeAsync("ProjectPlanTasks_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.ProjectPlanTasks_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the completion into the ProjectPlanTasks_LoadByCriteriaCompleted event, once for
        ''' each finished request.
        ''' </summary>
        Private Sub OnProjectPlanTasks_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlanTasks_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array goes to the typed event arguments as it is, together with
                ' any error and the caller's state object.
                RaiseEvent ProjectPlanTasks_LoadByCriteriaCompleted(Me, New ProjectPlanTasks_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlanTasks_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProjectPlanTasks_Update(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String)
            ' The service method returns nothing, so the array from Invoke is discarded, and
            ' finishing without an exception is the only sign of success. SendEmailAlert is a
            ' String, not a Boolean, and its text is sent as given.
            Me.Invoke("ProjectPlanTasks_Update", New Object() {AuthenticationData, ProjectPlanTask, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String)
            ' Forwards to the four-argument overload with userState Nothing.
            Me.ProjectPlanTasks_UpdateAsync(AuthenticationData, ProjectPlanTask, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Same once-per-instance callback setup as the other operations, using this
            ' operation's own field.
            If (Me.ProjectPlanTasks_UpdateOperationCompleted Is Nothing) Then
                Me.ProjectPlanTasks_UpdateOperationCompleted = AddressOf Me.OnProjectPlanTasks_UpdateOperationCompleted
            End If
            ' Sends the task, the email flag and the state object. Handlers will later receive
            ' only an error or cancellation status, with no result.
            Me.InvokeAsync("ProjectPlanTasks_Update", New Object() {AuthenticationData, ProjectPlanTask, SendEmailAlert}, Me.ProjectPlanTasks_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectPlanTasks_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlanTasks_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Because the operation has no return value, a plain AsyncCompletedEventArgs is
                ' raised instead of a typed class, carrying only error, cancellation and state.
                RaiseEvent ProjectPlanTasks_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlanTasks_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectPlanTasks_Add(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' SendEmailAlert and NewNotes go as separate message parts after the task, in this
            ' order, matching the method's parameters.
            Dim results() As Object = Me.Invoke("ProjectPlanTasks_Add", New Object() {AuthenticationData, ProjectPlanTask, SendEmailAlert, NewNotes})
            ' CType unboxes the Integer the server returns. A Nothing at index 0 would convert to
            ' 0 under Visual Basic rules, not throw.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            ' Forwards the task, flag and notes with userState Nothing.
            Me.ProjectPlanTasks_AddAsync(AuthenticationData, ProjectPlanTask, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' The Add callback field is filled on first use and kept for the lifetime of this
            ' proxy.
            If (Me.ProjectPlanTasks_AddOperationCompleted Is Nothing) Then
                Me.ProjectPlanTasks_AddOperationCompleted = AddressOf Me.OnProjectPlanTasks_AddOperationCompleted
            End If
            ' The four-element array mirrors ProjectPlanTasks_Add's parameter list, because the
            ' message is shaped by that method.
            Me.InvokeAsync("ProjectPlanTasks_Add", New Object() {AuthenticationData, ProjectPlanTask, SendEmailAlert, NewNotes}, Me.ProjectPlanTasks_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when the asynchronous add completes. It raises the typed event only if a handler
        ''' is attached.
        ''' </summary>
        Private Sub OnProjectPlanTasks_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlanTasks_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments receive the Results array, so the returned Integer reaches
                ' handlers together with the error and state.
                RaiseEvent ProjectPlanTasks_AddCompleted(Me, New ProjectPlanTasks_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlanTasks_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProjectPlanTasks_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
            ' Like Update, this operation returns no value, so a call that ends without an
            ' exception is the only success signal.
            Me.Invoke("ProjectPlanTasks_Delete", New Object() {AuthenticationData, TaskId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
            ' Forwards the task id with userState Nothing.
            Me.ProjectPlanTasks_DeleteAsync(AuthenticationData, TaskId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlanTasks_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer, ByVal userState As Object)
            ' Builds the delete callback once and reuses it for later deletes on this instance.
            If (Me.ProjectPlanTasks_DeleteOperationCompleted Is Nothing) Then
                Me.ProjectPlanTasks_DeleteOperationCompleted = AddressOf Me.OnProjectPlanTasks_DeleteOperationCompleted
            End If
            ' The request is queued and this method returns before the server has removed
            ' anything.
            Me.InvokeAsync("ProjectPlanTasks_Delete", New Object() {AuthenticationData, TaskId}, Me.ProjectPlanTasks_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked on completion of an asynchronous delete, whatever its outcome.
        ''' </summary>
        Private Sub OnProjectPlanTasks_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlanTasks_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the untyped AsyncCompletedEventArgs, as ProjectPlanTasks_UpdateCompleted
                ' does, since there is no result to carry.
                RaiseEvent ProjectPlanTasks_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlans_GetListOfProjectPlans", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectPlans_GetListOfProjectPlans(ByVal AuthenticationData As AuthenticationData, ByVal IncludeInactive As Boolean) As ProjectPlan()
            ' IncludeInactive is serialized as an XML boolean. Which plans count as inactive is
            ' decided by the server.
            Dim results() As Object = Me.Invoke("ProjectPlans_GetListOfProjectPlans", New Object() {AuthenticationData, IncludeInactive})
            ' Plans arrive as a ProjectPlan array, or Nothing when the response holds no array.
            Return CType(results(0),ProjectPlan())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_GetListOfProjectPlansAsync(ByVal AuthenticationData As AuthenticationData, ByVal IncludeInactive As Boolean)
            ' Forwards the flag with userState Nothing.
            Me.ProjectPlans_GetListOfProjectPlansAsync(AuthenticationData, IncludeInactive, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_GetListOfProjectPlansAsync(ByVal AuthenticationData As AuthenticationData, ByVal IncludeInactive As Boolean, ByVal userState As Object)
            ' Lazily creates this operation's callback, shared by every later asynchronous list
            ' request on this proxy.
            If (Me.ProjectPlans_GetListOfProjectPlansOperationCompleted Is Nothing) Then
                Me.ProjectPlans_GetListOfProjectPlansOperationCompleted = AddressOf Me.OnProjectPlans_GetListOfProjectPlansOperationCompleted
            End If
            ' The two-element array follows ProjectPlans_GetListOfProjectPlans' parameter order.
            Me.InvokeAsync("ProjectPlans_GetListOfProjectPlans", New Object() {AuthenticationData, IncludeInactive}, Me.ProjectPlans_GetListOfProjectPlansOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectPlans_GetListOfProjectPlansOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlans_GetListOfProjectPlansCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw results, error, cancellation flag and state to the typed list
                ' event.
                RaiseEvent ProjectPlans_GetListOfProjectPlansCompleted(Me, New ProjectPlans_GetListOfProjectPlansCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlans_ImportMSProject", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectPlans_ImportMSProject(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlan As ProjectPlan) As Integer
            ' The whole ProjectPlan object graph is serialized into the request body, so a large
            ' plan makes a correspondingly large message held in memory.
            Dim results() As Object = Me.Invoke("ProjectPlans_ImportMSProject", New Object() {AuthenticationData, ProjectPlan})
            ' Returns the Integer the server sends back for the import; an absent value would
            ' become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_ImportMSProjectAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlan As ProjectPlan)
            ' Forwards the plan with userState Nothing.
            Me.ProjectPlans_ImportMSProjectAsync(AuthenticationData, ProjectPlan, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_ImportMSProjectAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlan As ProjectPlan, ByVal userState As Object)
            ' The import callback field is set on the first asynchronous import and reused
            ' afterwards.
            If (Me.ProjectPlans_ImportMSProjectOperationCompleted Is Nothing) Then
                Me.ProjectPlans_ImportMSProjectOperationCompleted = AddressOf Me.OnProjectPlans_ImportMSProjectOperationCompleted
            End If
            ' The plan object is kept in the argument array until the background request writes
            ' it.
            Me.InvokeAsync("ProjectPlans_ImportMSProject", New Object() {AuthenticationData, ProjectPlan}, Me.ProjectPlans_ImportMSProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectPlans_ImportMSProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlans_ImportMSProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the import outcome, including its Integer result in Results, to the
                ' typed event.
                RaiseEvent ProjectPlans_ImportMSProjectCompleted(Me, New ProjectPlans_ImportMSProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlans_ExportMSProject", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectPlans_ExportMSProject(ByVal AuthenticationData As AuthenticationData, ByVal ProjPlanId As Integer) As ProjectPlan
            ' Takes the opposite path to ProjectPlans_ImportMSProject: an Integer id goes out and
            ' a ProjectPlan comes back.
            Dim results() As Object = Me.Invoke("ProjectPlans_ExportMSProject", New Object() {AuthenticationData, ProjPlanId})
            ' The cast yields Nothing if the response has no plan element.
            Return CType(results(0),ProjectPlan)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_ExportMSProjectAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjPlanId As Integer)
            ' Forwards the plan id with userState Nothing.
            Me.ProjectPlans_ExportMSProjectAsync(AuthenticationData, ProjPlanId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_ExportMSProjectAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjPlanId As Integer, ByVal userState As Object)
            ' Creates the export completion callback once per proxy instance.
            If (Me.ProjectPlans_ExportMSProjectOperationCompleted Is Nothing) Then
                Me.ProjectPlans_ExportMSProjectOperationCompleted = AddressOf Me.OnProjectPlans_ExportMSProjectOperationCompleted
            End If
            ' The id is boxed into the argument array in the position of ProjPlanId.
            Me.InvokeAsync("ProjectPlans_ExportMSProject", New Object() {AuthenticationData, ProjPlanId}, Me.ProjectPlans_ExportMSProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectPlans_ExportMSProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlans_ExportMSProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The exported plan travels to handlers inside the Results array passed to the
                ' typed arguments.
                RaiseEvent ProjectPlans_ExportMSProjectCompleted(Me, New ProjectPlans_ExportMSProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectPlans_GetListOfResources", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectPlans_GetListOfResources(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String) As PPResource()
            ' Entity is a string passed through unchanged; its accepted values are defined by the
            ' server.
            Dim results() As Object = Me.Invoke("ProjectPlans_GetListOfResources", New Object() {AuthenticationData, Entity})
            ' Resources come back as a PPResource array, or Nothing if none is returned.
            Return CType(results(0),PPResource())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_GetListOfResourcesAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String)
            ' Forwards Entity with userState Nothing.
            Me.ProjectPlans_GetListOfResourcesAsync(AuthenticationData, Entity, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectPlans_GetListOfResourcesAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal userState As Object)
            ' Lazily creates the callback for the resource list operation.
            If (Me.ProjectPlans_GetListOfResourcesOperationCompleted Is Nothing) Then
                Me.ProjectPlans_GetListOfResourcesOperationCompleted = AddressOf Me.OnProjectPlans_GetListOfResourcesOperationCompleted
            End If
            ' Uses ProjectPlans_GetListOfResources' metadata, so the array must keep
            ' AuthenticationData before Entity.
            Me.InvokeAsync("ProjectPlans_GetListOfResources", New Object() {AuthenticationData, Entity}, Me.ProjectPlans_GetListOfResourcesOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectPlans_GetListOfResourcesOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProjectPlans_GetListOfResourcesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the resource list completion to the typed event arguments.
                RaiseEvent ProjectPlans_GetListOfResourcesCompleted(Me, New ProjectPlans_GetListOfResourcesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Attachments_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Attachments_Add(ByVal AuthenticationData As AuthenticationData, ByVal Attachment As Attachment, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal File() As Byte, ByVal SaveOriginal As Boolean) As Integer
            ' The File array is marked base64Binary, so it is written as base64 text, where every
            ' 3 bytes become 4 characters. A 30,000-byte file adds 40,000 characters to the
            ' message.
            Dim results() As Object = Me.Invoke("Attachments_Add", New Object() {AuthenticationData, Attachment, File, SaveOriginal})
            ' Returns the server's Integer result for the new attachment.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Attachments_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Attachment As Attachment, ByVal File() As Byte, ByVal SaveOriginal As Boolean)
            ' This overload has no XmlElementAttribute on File, but the bytes are still encoded as
            ' base64, because serialization follows the synchronous method's metadata.
            Me.Attachments_AddAsync(AuthenticationData, Attachment, File, SaveOriginal, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Attachments_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Attachment As Attachment, ByVal File() As Byte, ByVal SaveOriginal As Boolean, ByVal userState As Object)
            ' Creates the attachment upload callback on first use.
            If (Me.Attachments_AddOperationCompleted Is Nothing) Then
                Me.Attachments_AddOperationCompleted = AddressOf Me.OnAttachments_AddOperationCompleted
            End If
            ' The whole file is held in memory in this argument array until the background request
            ' writes it.
            Me.InvokeAsync("Attachments_Add", New Object() {AuthenticationData, Attachment, File, SaveOriginal}, Me.Attachments_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnAttachments_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Attachments_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the Integer result in Results along with any upload error.
                RaiseEvent Attachments_AddCompleted(Me, New Attachments_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Attachments_GetAttachmentsList", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Attachments_GetAttachmentsList(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As Attachment()
            ' EntityCode and FKId are sent as given; which attachments they match is decided by
            ' the server.
            Dim results() As Object = Me.Invoke("Attachments_GetAttachmentsList", New Object() {AuthenticationData, EntityCode, FKId})
            ' Returns the Attachment array, or Nothing if the response has none.
            Return CType(results(0),Attachment())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Attachments_GetAttachmentsListAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer)
            ' Forwards both filter values with userState Nothing.
            Me.Attachments_GetAttachmentsListAsync(AuthenticationData, EntityCode, FKId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Attachments_GetAttachmentsListAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer, ByVal userState As Object)
            ' Sets up the list callback once for this proxy instance.
            If (Me.Attachments_GetAttachmentsListOperationCompleted Is Nothing) Then
                Me.Attachments_GetAttachmentsListOperationCompleted = AddressOf Me.OnAttachments_GetAttachmentsListOperationCompleted
            End If
            ' The three values keep the parameter order of Attachments_GetAttachmentsList.
            Me.InvokeAsync("Attachments_GetAttachmentsList", New Object() {AuthenticationData, EntityCode, FKId}, Me.Attachments_GetAttachmentsListOperationCompleted, userState)
        End Sub
        
        Private Sub OnAttachments_GetAttachmentsListOperationCompleted(ByVal arg As Object)
            If (Not (Me.Attachments_GetAttachmentsListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the list results, error and state to the typed event.
                RaiseEvent Attachments_GetAttachmentsListCompleted(Me, New Attachments_GetAttachmentsListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Attachments_GetAttachment", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Attachments_GetAttachment(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The return element is also base64Binary, so the deserializer decodes the text back
            ' into raw bytes before results(0) is filled. The whole file arrives in memory at
            ' once.
            Dim results() As Object = Me.Invoke("Attachments_GetAttachment", New Object() {AuthenticationData, AttachmentId})
            ' The byte array is returned directly, or Nothing if the response has no content
            ' element.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Attachments_GetAttachmentAsync(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer)
            ' Forwards the attachment id with userState Nothing.
            Me.Attachments_GetAttachmentAsync(AuthenticationData, AttachmentId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Attachments_GetAttachmentAsync(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer, ByVal userState As Object)
            ' Creates the download callback on the first asynchronous request.
            If (Me.Attachments_GetAttachmentOperationCompleted Is Nothing) Then
                Me.Attachments_GetAttachmentOperationCompleted = AddressOf Me.OnAttachments_GetAttachmentOperationCompleted
            End If
            ' The download runs in the background, and the decoded bytes reach handlers only
            ' through the completed event.
            Me.InvokeAsync("Attachments_GetAttachment", New Object() {AuthenticationData, AttachmentId}, Me.Attachments_GetAttachmentOperationCompleted, userState)
        End Sub
        
        Private Sub OnAttachments_GetAttachmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.Attachments_GetAttachmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The decoded file bytes travel in Results to the typed event arguments.
                RaiseEvent Attachments_GetAttachmentCompleted(Me, New Attachments_GetAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Attachments_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Attachments_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer)
            ' Removes by AttachmentId alone. As with the other Sub operations, no status comes
            ' back and failures are thrown.
            Me.Invoke("Attachments_Delete", New Object() {AuthenticationData, AttachmentId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Attachments_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer)
            ' Forwards to the three-argument overload with userState Nothing.
            Me.Attachments_DeleteAsync(AuthenticationData, AttachmentId, Nothing)
        End Sub
        
    End Class
    
End Namespace
