' Reads, adds, changes and deletes functional specs, contacts and project tasks on a remote SOAP
' service through the Invoke and InvokeAsync methods inherited from SoapHttpClientProtocol, with
' the credentials object always sent as the first argument. Each operation has a blocking method
' that packs its arguments into an object array and casts the first reply element, plus two Async
' overloads that start the same call without waiting. Each operation also has a private completion
' handler that turns the library's InvokeCompletedEventArgs into that operation's Completed event.
' The only state the methods share is one lazily created callback delegate per operation and the
' handlers callers attach, so a caller must subscribe to a Completed event before the matching
' call finishes or the outcome is lost.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/FunctionalSpecs_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub FunctionalSpecs_Update(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String)
            ' Invoke looks up the operation's SOAP metadata by this name and serializes the array
            ' positionally against this method's own parameter list, so renaming the method
            ' without the string, or reordering the array, sends a mismatched request. There is no
            ' reply value to read, and a SOAP fault surfaces as an exception thrown from this
            ' call.
            Me.Invoke("FunctionalSpecs_Update", New Object() {AuthenticationData, FunctionalSpec, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String)
            ' Passes Nothing as userState, so completion events from calls started through this
            ' overload cannot be told apart by their UserState.
            Me.FunctionalSpecs_UpdateAsync(AuthenticationData, FunctionalSpec, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' The callback delegate is built only on the first asynchronous update and kept in a
            ' field, so every later call reuses the same instance instead of allocating a new one.
            If (Me.FunctionalSpecs_UpdateOperationCompleted Is Nothing) Then
                Me.FunctionalSpecs_UpdateOperationCompleted = AddressOf Me.OnFunctionalSpecs_UpdateOperationCompleted
            End If
            ' InvokeAsync returns at once; the reply or any failure arrives later through the
            ' cached callback together with userState. It resolves metadata by the same name, so
            ' the array must follow FunctionalSpecs_Update's parameter order.
            Me.InvokeAsync("FunctionalSpecs_Update", New Object() {AuthenticationData, FunctionalSpec, SendEmailAlert}, Me.FunctionalSpecs_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous update completes; arg is typed Object only because the
        ''' callback delegate type demands it.
        ''' </summary>
        Private Sub OnFunctionalSpecs_UpdateOperationCompleted(ByVal arg As Object)
            ' VB keeps an event's handlers in the hidden field named after the event plus Event;
            ' when no handler is attached, the completion, including any error, is silently
            ' dropped.
            If (Not (Me.FunctionalSpecs_UpdateCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this direct cast
                ' matches what arrives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The update has no reply value, so only the error, cancellation flag and caller's
                ' userState are forwarded in a plain AsyncCompletedEventArgs; nothing is thrown
                ' here, and handlers must check Error themselves.
                RaiseEvent FunctionalSpecs_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/FunctionalSpecs_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FunctionalSpecs_Add(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' Four values go out in the declared order: credentials, the spec record, the alert
            ' flag string and the notes text.
            Dim results() As Object = Me.Invoke("FunctionalSpecs_Add", New Object() {AuthenticationData, FunctionalSpec, SendEmailAlert, NewNotes})
            ' Invoke places the operation's return value at index 0 of the reply array; for a
            ' reply array {42} this unboxes and returns 42.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            ' Forwards with Nothing as userState, leaving completions of these calls
            ' indistinguishable from one another.
            Me.FunctionalSpecs_AddAsync(AuthenticationData, FunctionalSpec, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' Same lazy, cached callback creation as the other operations; the field stays set for
            ' the object's lifetime once assigned.
            If (Me.FunctionalSpecs_AddOperationCompleted Is Nothing) Then
                Me.FunctionalSpecs_AddOperationCompleted = AddressOf Me.OnFunctionalSpecs_AddOperationCompleted
            End If
            ' Starts the add without blocking; the Integer result is only available later through
            ' FunctionalSpecs_AddCompleted.
            Me.InvokeAsync("FunctionalSpecs_Add", New Object() {AuthenticationData, FunctionalSpec, SendEmailAlert, NewNotes}, Me.FunctionalSpecs_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the asynchronous add, invoked with the library's completion
        ''' data.
        ''' </summary>
        Private Sub OnFunctionalSpecs_AddOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the returned Integer and any error are discarded.
            If (Not (Me.FunctionalSpecs_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike update and delete, the add has a result, so the raw Results array is
                ' handed to FunctionalSpecs_AddCompletedEventArgs as is; no cast happens in this
                ' handler.
                RaiseEvent FunctionalSpecs_AddCompleted(Me, New FunctionalSpecs_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/FunctionalSpecs_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub FunctionalSpecs_Delete(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer)
            ' The id is sent without any local check, so zero or a negative value goes straight to
            ' the service; failures come back as exceptions from Invoke.
            Me.Invoke("FunctionalSpecs_Delete", New Object() {AuthenticationData, FunctionalSpecId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer)
            ' Uses Nothing for userState.
            Me.FunctionalSpecs_DeleteAsync(AuthenticationData, FunctionalSpecId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer, ByVal userState As Object)
            ' Creates the delete callback once and caches it for reuse.
            If (Me.FunctionalSpecs_DeleteOperationCompleted Is Nothing) Then
                Me.FunctionalSpecs_DeleteOperationCompleted = AddressOf Me.OnFunctionalSpecs_DeleteOperationCompleted
            End If
            ' Arguments must stay in the order credentials then id, matching
            ' FunctionalSpecs_Delete's parameters, because metadata is found by that name.
            Me.InvokeAsync("FunctionalSpecs_Delete", New Object() {AuthenticationData, FunctionalSpecId}, Me.FunctionalSpecs_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnFunctionalSpecs_DeleteOperationCompleted(ByVal arg As Object)
            ' No handler attached means a failed delete goes unnoticed.
            If (Not (Me.FunctionalSpecs_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Delete returns nothing, so the plain AsyncCompletedEventArgs carries only error,
                ' cancellation and userState.
                RaiseEvent FunctionalSpecs_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Contacts_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Contacts_Load(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer) As Contact
            ' Sends credentials and the contact id and waits for the reply.
            Dim results() As Object = Me.Invoke("Contacts_Load", New Object() {AuthenticationData, ContactId})
            ' CType of a Nothing reply element yields Nothing rather than throwing, so callers
            ' should be ready for a missing contact coming back as Nothing.
            Return CType(results(0),Contact)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Contacts_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer)
            ' Starts the load with no userState.
            Me.Contacts_LoadAsync(AuthenticationData, ContactId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Contacts_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer, ByVal userState As Object)
            ' The load callback is created on first use and cached in its field.
            If (Me.Contacts_LoadOperationCompleted Is Nothing) Then
                Me.Contacts_LoadOperationCompleted = AddressOf Me.OnContacts_LoadOperationCompleted
            End If
            ' Returns immediately; the loaded contact is delivered only through
            ' Contacts_LoadCompleted.
            Me.InvokeAsync("Contacts_Load", New Object() {AuthenticationData, ContactId}, Me.Contacts_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnContacts_LoadOperationCompleted(ByVal arg As Object)
            ' A load with no subscriber discards the loaded contact and any error.
            If (Not (Me.Contacts_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is forwarded unconverted, so turning it into a Contact is left
                ' to Contacts_LoadCompletedEventArgs.
                RaiseEvent Contacts_LoadCompleted(Me, New Contacts_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Contacts_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Contacts_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Contact()
            ' Condition and Sorting go out as raw strings and PageSize and PageNumber as plain
            ' integers with no local checks, so their meaning and valid ranges are decided
            ' entirely by the service.
            Dim results() As Object = Me.Invoke("Contacts_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' A Nothing reply element converts to Nothing rather than an empty array, so callers
            ' should test for Nothing before looping over the contacts.
            Return CType(results(0),Contact())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Contacts_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Delegates to the full overload with Nothing for userState.
            Me.Contacts_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Contacts_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Caches the search callback on first use.
            If (Me.Contacts_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.Contacts_LoadByCriteriaOperationCompleted = AddressOf Me.OnContacts_LoadByCriteriaOperationCompleted
            End If
            ' The five arguments must keep the declared order; swapping PageSize and PageNumber
            ' compiles but sends each value into the wrong slot.
            Me.InvokeAsync("Contacts_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.Contacts_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        Private Sub OnContacts_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' Search results are dropped when nobody handles the event.
            If (Not (Me.Contacts_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the raw Results array, leaving the Contact array conversion to the args
                ' class.
                RaiseEvent Contacts_LoadByCriteriaCompleted(Me, New Contacts_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Contacts_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Contacts_Update(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String)
            ' The Contact object is serialized in full with the alert flag string; no value is
            ' returned and faults are thrown.
            Me.Invoke("Contacts_Update", New Object() {AuthenticationData, Contact, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Contacts_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String)
            ' Forwards with Nothing as userState.
            Me.Contacts_UpdateAsync(AuthenticationData, Contact, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Contacts_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Creates the update callback once; later calls reuse it.
            If (Me.Contacts_UpdateOperationCompleted Is Nothing) Then
                Me.Contacts_UpdateOperationCompleted = AddressOf Me.OnContacts_UpdateOperationCompleted
            End If
            ' Starts the update without waiting; completion is reported through
            ' Contacts_UpdateCompleted.
            Me.InvokeAsync("Contacts_Update", New Object() {AuthenticationData, Contact, SendEmailAlert}, Me.Contacts_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnContacts_UpdateOperationCompleted(ByVal arg As Object)
            ' An unobserved update failure is lost here.
            If (Not (Me.Contacts_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result exists, so only error, cancellation and userState are passed on.
                RaiseEvent Contacts_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Contacts_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Contacts_Add(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' Same argument shape as the other add operations: credentials, record, alert flag
            ' string, notes text.
            Dim results() As Object = Me.Invoke("Contacts_Add", New Object() {AuthenticationData, Contact, SendEmailAlert, NewNotes})
            ' Index 0 of the reply holds the Integer the service returns for the new contact call.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Contacts_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            ' Starts the add with no userState.
            Me.Contacts_AddAsync(AuthenticationData, Contact, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Contacts_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' The add callback is built lazily and cached.
            If (Me.Contacts_AddOperationCompleted Is Nothing) Then
                Me.Contacts_AddOperationCompleted = AddressOf Me.OnContacts_AddOperationCompleted
            End If
            ' The Integer result reaches the caller only through Contacts_AddCompleted.
            Me.InvokeAsync("Contacts_Add", New Object() {AuthenticationData, Contact, SendEmailAlert, NewNotes}, Me.Contacts_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnContacts_AddOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the returned Integer is thrown away.
            If (Not (Me.Contacts_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raw Results go to Contacts_AddCompletedEventArgs unconverted.
                RaiseEvent Contacts_AddCompleted(Me, New Contacts_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Contacts_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Contacts_Delete(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer)
            ' Sends only credentials and the contact id; the id is not checked locally.
            Me.Invoke("Contacts_Delete", New Object() {AuthenticationData, ContactId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Contacts_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer)
            ' Forwards with Nothing as userState.
            Me.Contacts_DeleteAsync(AuthenticationData, ContactId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Contacts_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer, ByVal userState As Object)
            ' Caches the delete callback on first asynchronous delete.
            If (Me.Contacts_DeleteOperationCompleted Is Nothing) Then
                Me.Contacts_DeleteOperationCompleted = AddressOf Me.OnContacts_DeleteOperationCompleted
            End If
            ' Array order must match Contacts_Delete's parameters.
            Me.InvokeAsync("Contacts_Delete", New Object() {AuthenticationData, ContactId}, Me.Contacts_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnContacts_DeleteOperationCompleted(ByVal arg As Object)
            ' A failed asynchronous delete with no handler goes unreported.
            If (Not (Me.Contacts_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs because delete returns nothing.
                RaiseEvent Contacts_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectTasks_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectTasks_Load(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer) As ProjectTask
            ' Loads one task by id, blocking until the reply arrives.
            Dim results() As Object = Me.Invoke("ProjectTasks_Load", New Object() {AuthenticationData, TaskId})
            ' A Nothing reply element becomes Nothing after the cast, so a missing task is not an
            ' exception here.
            Return CType(results(0),ProjectTask)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
            ' Starts the task load with no userState.
            Me.ProjectTasks_LoadAsync(AuthenticationData, TaskId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer, ByVal userState As Object)
            ' Creates the task load callback once and keeps it.
            If (Me.ProjectTasks_LoadOperationCompleted Is Nothing) Then
                Me.ProjectTasks_LoadOperationCompleted = AddressOf Me.OnProjectTasks_LoadOperationCompleted
            End If
            ' The loaded task is delivered only through ProjectTasks_LoadCompleted.
            Me.InvokeAsync("ProjectTasks_Load", New Object() {AuthenticationData, TaskId}, Me.ProjectTasks_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectTasks_LoadOperationCompleted(ByVal arg As Object)
            ' The loaded task is discarded if no handler is attached.
            If (Not (Me.ProjectTasks_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array passes through unconverted to
                ' ProjectTasks_LoadCompletedEventArgs.
                RaiseEvent ProjectTasks_LoadCompleted(Me, New ProjectTasks_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectTasks_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectTasks_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As ProjectTask()
            ' Filter, sort and paging values are sent as given; the service alone interprets them.
            Dim results() As Object = Me.Invoke("ProjectTasks_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' A Nothing reply converts to Nothing, not to an empty ProjectTask array.
            Return CType(results(0),ProjectTask())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Forwards with Nothing as userState.
            Me.ProjectTasks_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Caches the task search callback on first use.
            If (Me.ProjectTasks_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.ProjectTasks_LoadByCriteriaOperationCompleted = AddressOf Me.OnProjectTasks_LoadByCriteriaOperationCompleted
            End If
            ' Keeps the same five-value order as ProjectTasks_LoadByCriteria's parameters.
            Me.InvokeAsync("ProjectTasks_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.ProjectTasks_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectTasks_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' Unhandled search completions are dropped.
            If (Not (Me.ProjectTasks_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raw Results are handed to the args class for conversion to a task array.
                RaiseEvent ProjectTasks_LoadByCriteriaCompleted(Me, New ProjectTasks_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectTasks_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProjectTasks_Update(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String)
            ' Sends the full task record and alert flag string; faults are thrown and nothing is
            ' returned.
            Me.Invoke("ProjectTasks_Update", New Object() {AuthenticationData, ProjectTask, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String)
            ' Starts the update with no userState.
            Me.ProjectTasks_UpdateAsync(AuthenticationData, ProjectTask, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Creates the task update callback lazily.
            If (Me.ProjectTasks_UpdateOperationCompleted Is Nothing) Then
                Me.ProjectTasks_UpdateOperationCompleted = AddressOf Me.OnProjectTasks_UpdateOperationCompleted
            End If
            ' Returns at once; completion arrives through ProjectTasks_UpdateCompleted.
            Me.InvokeAsync("ProjectTasks_Update", New Object() {AuthenticationData, ProjectTask, SendEmailAlert}, Me.ProjectTasks_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectTasks_UpdateOperationCompleted(ByVal arg As Object)
            ' An update error is lost when no handler is attached.
            If (Not (Me.ProjectTasks_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only error, cancellation and userState exist to forward for an update.
                RaiseEvent ProjectTasks_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectTasks_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProjectTasks_Add(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' Credentials, task, alert flag string and notes text go out in this order.
            Dim results() As Object = Me.Invoke("ProjectTasks_Add", New Object() {AuthenticationData, ProjectTask, SendEmailAlert, NewNotes})
            ' Unboxes the Integer at index 0 of the reply array.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            ' Forwards with Nothing as userState.
            Me.ProjectTasks_AddAsync(AuthenticationData, ProjectTask, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' The add callback is created once and reused.
            If (Me.ProjectTasks_AddOperationCompleted Is Nothing) Then
                Me.ProjectTasks_AddOperationCompleted = AddressOf Me.OnProjectTasks_AddOperationCompleted
            End If
            ' The Integer result comes back only through ProjectTasks_AddCompleted.
            Me.InvokeAsync("ProjectTasks_Add", New Object() {AuthenticationData, ProjectTask, SendEmailAlert, NewNotes}, Me.ProjectTasks_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectTasks_AddOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the returned Integer and any error vanish.
            If (Not (Me.ProjectTasks_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are forwarded raw to ProjectTasks_AddCompletedEventArgs.
                RaiseEvent ProjectTasks_AddCompleted(Me, New ProjectTasks_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/ProjectTasks_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProjectTasks_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
            ' Deletes by task id with no local check on the value.
            Me.Invoke("ProjectTasks_Delete", New Object() {AuthenticationData, TaskId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
            ' Starts the delete with Nothing as userState.
            Me.ProjectTasks_DeleteAsync(AuthenticationData, TaskId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProjectTasks_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer, ByVal userState As Object)
            ' Caches the delete callback on first use.
            If (Me.ProjectTasks_DeleteOperationCompleted Is Nothing) Then
                Me.ProjectTasks_DeleteOperationCompleted = AddressOf Me.OnProjectTasks_DeleteOperationCompleted
            End If
            ' Array order must match ProjectTasks_Delete's parameters, since the metadata is
            ' looked up by that name.
            Me.InvokeAsync("ProjectTasks_Delete", New Object() {AuthenticationData, TaskId}, Me.ProjectTasks_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnProjectTasks_DeleteOperationCompleted(ByVal arg As Object)
            ' A failed delete is silently lost if nobody handles the event.
            If (Not (Me.ProjectTasks_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Delete has no result, so the plain AsyncCompletedEventArgs carries error,
                ' cancellation and userState only.
                RaiseEvent ProjectTasks_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
