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
        Public Event ProjectTasks_AddCompleted As ProjectTasks_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectTasks_DeleteCompleted As ProjectTasks_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlanTasks_LoadCompleted As ProjectPlanTasks_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlanTasks_LoadByCriteriaCompleted As ProjectPlanTasks_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlanTasks_UpdateCompleted As ProjectPlanTasks_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlanTasks_AddCompleted As ProjectPlanTasks_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlanTasks_DeleteCompleted As ProjectPlanTasks_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlans_GetListOfProjectPlansCompleted As ProjectPlans_GetListOfProjectPlansCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlans_ImportMSProjectCompleted As ProjectPlans_ImportMSProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlans_ExportMSProjectCompleted As ProjectPlans_ExportMSProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectPlans_GetListOfResourcesCompleted As ProjectPlans_GetListOfResourcesCompletedEventHandler
        
        '''<remarks/>
        Public Event Attachments_AddCompleted As Attachments_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event Attachments_GetAttachmentsListCompleted As Attachments_GetAttachmentsListCompletedEventHandler
        
        '''<remarks/>
        Public Event Attachments_GetAttachmentCompleted As Attachments_GetAttachmentCompletedEventHandler
        
        '''<remarks/>
        Public Event Attachments_DeleteCompleted As Attachments_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event TraceabilityLinks_LoadCompleted As TraceabilityLinks_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event TraceabilityLinks_AddCompleted As TraceabilityLinks_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event TraceabilityLinks_DeleteCompleted As TraceabilityLinks_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event TraceabilityLinks_LoadByCriteriaCompleted As TraceabilityLinks_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event Folders_LoadCompleted As Folders_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event Folders_UpdateCompleted As Folders_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event Folders_AddCompleted As Folders_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event Folders_DeleteCompleted As Folders_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event Folders_LoadByCriteriaCompleted As Folders_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event Preferences_GetProjPreferenceByCodeCompleted As Preferences_GetProjPreferenceByCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event Preferences_ProjPreferenceAddCompleted As Preferences_ProjPreferenceAddCompletedEventHandler
        
        '''<remarks/>
        Public Event Preferences_DeleteProjectPreferenceCompleted As Preferences_DeleteProjectPreferenceCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Preferences_IsEntityRestricted", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Preferences_IsEntityRestricted(ByVal AuthenticationData As AuthenticationData, ByVal EntityName As String) As Boolean
            ' Invoke looks up the attributed method by this exact name, so renaming the method
            ' without changing the string breaks the call. A SOAP fault from the service comes
            ' back as an exception thrown here.
            Dim results() As Object = Me.Invoke("Preferences_IsEntityRestricted", New Object() {AuthenticationData, EntityName})
            ' results(0) holds the return value. With Option Strict Off, CType converts it at run
            ' time.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Preferences_IsEntityRestrictedAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityName As String)
            ' This overload passes Nothing as userState, so the completion event's UserState is
            ' Nothing.
            Me.Preferences_IsEntityRestrictedAsync(AuthenticationData, EntityName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Preferences_IsEntityRestrictedAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityName As String, ByVal userState As Object)
            ' The callback delegate is created on the first async call and reused for every later
            ' one on this client.
            If (Me.Preferences_IsEntityRestrictedOperationCompleted Is Nothing) Then
                ' The AddressOf delegate wraps a method of this instance. The cached field
                ' therefore keeps this client reachable for as long as the field is set, and every
                ' Preferences_IsEntityRestricted async call on this client shares one callback.
                Me.Preferences_IsEntityRestrictedOperationCompleted = AddressOf Me.OnPreferences_IsEntityRestrictedOperationCompleted
            End If
            ' The values must be in the order of the method's declared parameters, because the
            ' SOAP message is built from the method with the matching name and its attribute.
            Me.InvokeAsync("Preferences_IsEntityRestricted", New Object() {AuthenticationData, EntityName}, Me.Preferences_IsEntityRestrictedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs on the context captured when InvokeAsync was called. If the call was started
        ''' on a UI thread, the handlers run on that thread.
        ''' </summary>
        Private Sub OnPreferences_IsEntityRestrictedOperationCompleted(ByVal arg As Object)
            ' Not binds looser than Is, so this tests whether any handler is attached, through the
            ' backing field VB creates for each Event. With no handler, the result and any error
            ' are dropped without notice.
            If (Not (Me.Preferences_IsEntityRestrictedCompletedEvent) Is Nothing) Then
                ' The arg is the InvokeCompletedEventArgs that InvokeAsync built. A failed call
                ' arrives in its Error property rather than being thrown here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the whole Results array from the SOAP response, not only
                ' its first element, plus the error, the cancel flag and the caller's userState,
                ' in the order InvokeCompletedEventArgs exposes them.
                RaiseEvent Preferences_IsEntityRestrictedCompleted(Me, New Preferences_IsEntityRestrictedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Preferences_IsExtensionRestricted", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Preferences_IsExtensionRestricted(ByVal AuthenticationData As AuthenticationData, ByVal ExtensionName As String) As Boolean
            ' This call blocks the calling thread until the SOAP response or a fault arrives.
            ' ExtensionName is the second element, matching the declared parameter order, just as
            ' EntityName is for the entity check above.
            Dim results() As Object = Me.Invoke("Preferences_IsExtensionRestricted", New Object() {AuthenticationData, ExtensionName})
            ' Under VB conversion rules, a Nothing in results(0) becomes False. A response with no
            ' value would therefore read the same as an explicit False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Preferences_IsExtensionRestrictedAsync(ByVal AuthenticationData As AuthenticationData, ByVal ExtensionName As String)
            ' Every call through this overload has a Nothing UserState. A handler serving several
            ' pending extension checks cannot tell their completions apart and must rely on other
            ' state to match results to requests.
            Me.Preferences_IsExtensionRestrictedAsync(AuthenticationData, ExtensionName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Preferences_IsExtensionRestrictedAsync(ByVal AuthenticationData As AuthenticationData, ByVal ExtensionName As String, ByVal userState As Object)
            ' Only the first async extension check on this client enters this branch. Later calls
            ' reuse the stored delegate.
            If (Me.Preferences_IsExtensionRestrictedOperationCompleted Is Nothing) Then
                ' InvokeAsync accepts this delegate as its completion callback, so
                ' OnPreferences_IsExtensionRestrictedOperationCompleted must keep a single Object
                ' parameter.
                Me.Preferences_IsExtensionRestrictedOperationCompleted = AddressOf Me.OnPreferences_IsExtensionRestrictedOperationCompleted
            End If
            ' InvokeAsync returns as soon as the request is queued. The outcome, including any
            ' fault, reaches the caller only through the callback below and the completed event it
            ' raises.
            Me.InvokeAsync("Preferences_IsExtensionRestricted", New Object() {AuthenticationData, ExtensionName}, Me.Preferences_IsExtensionRestrictedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion callback for the extension check. It runs once for each
        ''' InvokeAsync started above and turns the generic completion data into the event's own
        ''' argument type.
        ''' </summary>
        Private Sub OnPreferences_IsExtensionRestrictedOperationCompleted(ByVal arg As Object)
            ' Preferences_IsExtensionRestrictedCompletedEvent is the hidden field VB keeps for the
            ' event of that name, with Event appended. It is Nothing until a handler is attached
            ' with AddHandler.
            If (Not (Me.Preferences_IsExtensionRestrictedCompletedEvent) Is Nothing) Then
                ' Only InvokeAsync calls this method, so arg always holds
                ' InvokeCompletedEventArgs. A direct call with any other object would make CType
                ' throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is True when the call was stopped through CancelAsync with the same
                ' userState. In that case the Results carry no answer worth reading.
                RaiseEvent Preferences_IsExtensionRestrictedCompleted(Me, New Preferences_IsExtensionRestrictedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationSchedules_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomationSchedules_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule) As Integer
            ' XmlSerializer writes the AutomationSchedule as an element inside the wrapped
            ' request, following that type's own XML attributes. Passing Nothing for it sends an
            ' empty or absent element, as the serializer decides.
            Dim results() As Object = Me.Invoke("AutomationSchedules_Add", New Object() {AuthenticationData, AutomationSchedule})
            ' CType turns a missing return value into 0, so a response without a number looks the
            ' same as a server that really returned 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule)
            ' This is the convenience form for callers that do not need to correlate completions.
            ' It forwards with a Nothing userState to the overload that does the work.
            Me.AutomationSchedules_AddAsync(AuthenticationData, AutomationSchedule, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule, ByVal userState As Object)
            ' The check keeps a single callback delegate for all AutomationSchedules_Add async
            ' calls on this instance instead of creating one per call.
            If (Me.AutomationSchedules_AddOperationCompleted Is Nothing) Then
                ' The stored delegate points at OnAutomationSchedules_AddOperationCompleted, which
                ' is the only place the Add result is handed to event handlers.
                Me.AutomationSchedules_AddOperationCompleted = AddressOf Me.OnAutomationSchedules_AddOperationCompleted
            End If
            ' The object array is built fresh for each call. Changing the AutomationSchedule after
            ' this line may still affect what is sent if serialization happens later, so callers
            ' should leave it unchanged until completion.
            Me.InvokeAsync("AutomationSchedules_Add", New Object() {AuthenticationData, AutomationSchedule}, Me.AutomationSchedules_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs when an async Add finishes, whether it succeeded, failed or was cancelled. All
        ''' three outcomes pass through the same event.
        ''' </summary>
        Private Sub OnAutomationSchedules_AddOperationCompleted(ByVal arg As Object)
            ' With no AutomationSchedules_AddCompleted handler attached, this test fails and
            ' nothing is raised.
            If (Not (Me.AutomationSchedules_AddCompletedEvent) Is Nothing) Then
                ' The cast depends on InvokeAsync always passing InvokeCompletedEventArgs to its
                ' callback, which is how the base protocol class delivers results.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event args receive the raw Results array. Reading the Integer out of
                ' it is left to AutomationSchedules_AddCompletedEventArgs.
                RaiseEvent AutomationSchedules_AddCompleted(Me, New AutomationSchedules_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationSchedules_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomationSchedules_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer) As AutomationSchedule
            ' AutomationScheduleId is boxed into the object array as an Integer and serialized as
            ' a number inside the wrapped request element.
            Dim results() As Object = Me.Invoke("AutomationSchedules_Load", New Object() {AuthenticationData, AutomationScheduleId})
            ' If the response carries no schedule, CType returns Nothing rather than raising an
            ' error here.
            Return CType(results(0),AutomationSchedule)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer)
            ' Calls made through this overload all share a Nothing UserState, so concurrent loads
            ' are told apart only by what the handler itself tracks.
            Me.AutomationSchedules_LoadAsync(AuthenticationData, AutomationScheduleId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer, ByVal userState As Object)
            ' The Load callback delegate is built once on first use and kept in its own field,
            ' separate from the Add callback's field.
            If (Me.AutomationSchedules_LoadOperationCompleted Is Nothing) Then
                ' The callback is OnAutomationSchedules_LoadOperationCompleted, which converts the
                ' completion into an AutomationSchedules_LoadCompleted event.
                Me.AutomationSchedules_LoadOperationCompleted = AddressOf Me.OnAutomationSchedules_LoadOperationCompleted
            End If
            ' The string must match AutomationSchedules_Load, the synchronous method above. Its
            ' attribute defines the SOAP action and namespaces used for this asynchronous request.
            Me.InvokeAsync("AutomationSchedules_Load", New Object() {AuthenticationData, AutomationScheduleId}, Me.AutomationSchedules_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This completes an async Load. Any fault or cancellation arrives here in the same
        ''' argument object as a successful result.
        ''' </summary>
        Private Sub OnAutomationSchedules_LoadOperationCompleted(ByVal arg As Object)
            ' The test reads the Load event's backing field, so attaching a handler after the call
            ' has completed does not recover the result.
            If (Not (Me.AutomationSchedules_LoadCompletedEvent) Is Nothing) Then
                ' The single cast here lets the next line read the four completion values without
                ' repeated conversions.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The loaded schedule stays inside Results. The typed event args class is
                ' responsible for exposing it to handlers.
                RaiseEvent AutomationSchedules_LoadCompleted(Me, New AutomationSchedules_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationSchedules_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomationSchedules_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationSchedule()
            ' Condition, Sorting, PageSize and PageNumber go to the server unchanged, and nothing
            ' here checks them.
            Dim results() As Object = Me.Invoke("AutomationSchedules_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' CType passes Nothing through, so callers should expect Nothing as well as an empty
            ' array.
            Return CType(results(0),AutomationSchedule())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' This overload forwards every paging and filter argument unchanged and adds only a
            ' Nothing userState.
            Me.AutomationSchedules_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' The LoadByCriteria callback has its own cached delegate field and is created only on
            ' the first async call.
            If (Me.AutomationSchedules_LoadByCriteriaOperationCompleted Is Nothing) Then
                ' Binding to OnAutomationSchedules_LoadByCriteriaOperationCompleted routes the
                ' completion to the LoadByCriteria event and not to any other operation's event.
                Me.AutomationSchedules_LoadByCriteriaOperationCompleted = AddressOf Me.OnAutomationSchedules_LoadByCriteriaOperationCompleted
            End If
            ' The five request values must stay in the declared order: Condition, Sorting,
            ' PageSize, then PageNumber after AuthenticationData. Swapping the two Integers would
            ' still compile but would send them to the wrong parameters.
            Me.InvokeAsync("AutomationSchedules_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.AutomationSchedules_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This callback raises AutomationSchedules_LoadByCriteriaCompleted once per finished
        ''' request, including failed and cancelled ones.
        ''' </summary>
        Private Sub OnAutomationSchedules_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' The result of a criteria query is discarded when no handler is subscribed, exactly
            ' as for the other operations.
            If (Not (Me.AutomationSchedules_LoadByCriteriaCompletedEvent) Is Nothing) Then
                ' InvokeAsync supplies an InvokeCompletedEventArgs, so this conversion does not
                ' fail for calls started through the method above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array of schedules travels inside Results. A handler must check Error and
                ' Cancelled before relying on it.
                RaiseEvent AutomationSchedules_LoadByCriteriaCompleted(Me, New AutomationSchedules_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationSchedules_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AutomationSchedules_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule)
            ' The results array is not read because the operation returns nothing. Faults still
            ' throw.
            Me.Invoke("AutomationSchedules_Update", New Object() {AuthenticationData, AutomationSchedule})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule)
            ' This overload forwards to the three-argument overload with Nothing as userState,
            ' which is enough for callers that only need to know when the update finished.
            Me.AutomationSchedules_UpdateAsync(AuthenticationData, AutomationSchedule, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule, ByVal userState As Object)
            ' The Update callback delegate is cached on first use and reused by every later async
            ' update on this client.
            If (Me.AutomationSchedules_UpdateOperationCompleted Is Nothing) Then
                ' OnAutomationSchedules_UpdateOperationCompleted builds plain
                ' AsyncCompletedEventArgs because there is no return value to carry.
                Me.AutomationSchedules_UpdateOperationCompleted = AddressOf Me.OnAutomationSchedules_UpdateOperationCompleted
            End If
            ' The request carries the full AutomationSchedule object. Whatever its fields hold at
            ' serialization time is what the server receives.
            Me.InvokeAsync("AutomationSchedules_Update", New Object() {AuthenticationData, AutomationSchedule}, Me.AutomationSchedules_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion callback for async updates. Unlike the other callbacks here, it
        ''' drops the Results array entirely.
        ''' </summary>
        Private Sub OnAutomationSchedules_UpdateOperationCompleted(ByVal arg As Object)
            ' The handler check works as in the other callbacks, so an Update failure with no
            ' handler attached goes unseen.
            If (Not (Me.AutomationSchedules_UpdateCompletedEvent) Is Nothing) Then
                ' The cast is still needed because Error, Cancelled and UserState are read from
                ' InvokeCompletedEventArgs, even though its Results go unused.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Update returns no value, so plain AsyncCompletedEventArgs carries only the
                ' error, the cancel flag and the user state.
                RaiseEvent AutomationSchedules_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/AutomationSchedules_LoadTestsByTimeSpan", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomationSchedules_LoadTestsByTimeSpan(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date) As AutomationSchedule()
            ' StartDate and EndDate are sent as given. Nothing here requires StartDate to come
            ' before EndDate.
            Dim results() As Object = Me.Invoke("AutomationSchedules_LoadTestsByTimeSpan", New Object() {AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate})
            ' CType passes Nothing through, so a response without schedules can yield Nothing
            ' instead of an empty array.
            Return CType(results(0),AutomationSchedule())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AutomationSchedules_LoadTestsByTimeSpanAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date)
            ' Like the other short overloads, this one adds Nothing as userState and forwards all
            ' four query values in their declared order, StartDate before EndDate.
            Me.AutomationSchedules_LoadTestsByTimeSpanAsync(AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate, Nothing)
        End Sub
        
    End Class
    
End Namespace
