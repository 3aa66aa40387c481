' Wraps a set of remote SOAP operations on worklogs, issues, fields, projects, versions and
' comments. Most operations come in three forms: a blocking call, an Async overload without user
' state, and an Async overload that takes user state. The blocking form packs its arguments into
' an Object array and passes it to the inherited Invoke. Invoke serializes the arguments RPC-style
' and returns the response parts, and the functions cast part zero to their declared type. The
' Async form creates a per-operation completion delegate on first use, caches it in a field, and
' hands it to the inherited InvokeAsync. When the call finishes, that delegate turns the
' framework's InvokeCompletedEventArgs into the operation's own Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class JiraSoapServiceService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Starts the call without blocking, so control returns to the caller at once. The outcome
    ''' arrives only through the matching Completed event, and a server fault or transport failure
    ''' is reported in that event's Error property rather than thrown here. Whatever userState is
    ''' given is handed back unchanged in the event, which lets one handler tell several in-flight
    ''' calls apart.
    ''' </summary>
    Public Overloads Sub addWorklogAndRetainRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog, ByVal userState As Object)
        ' The delegate is built only on the first call and reused by every later call on this
        ' instance. All concurrent calls of this operation therefore share one callback and are
        ' told apart only by their userState.
        If (Me.addWorklogAndRetainRemainingEstimateOperationCompleted Is Nothing) Then
            Me.addWorklogAndRetainRemainingEstimateOperationCompleted = AddressOf Me.OnaddWorklogAndRetainRemainingEstimateOperationCompleted
        End If
        ' The string must match the name of a method on this class that carries
        ' SoapRpcMethodAttribute, because InvokeAsync reads that method's metadata to serialize
        ' the call. The array order must match that method's parameter order: in0, then in1, then
        ' the worklog object.
        Me.InvokeAsync("addWorklogAndRetainRemainingEstimate", New Object() {in0, in1, in2}, Me.addWorklogAndRetainRemainingEstimateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' InvokeAsync calls this once per finished call, whether it succeeded, failed or was
    ''' cancelled, and passes the completion data typed as Object.
    ''' </summary>
    Private Sub OnaddWorklogAndRetainRemainingEstimateOperationCompleted(ByVal arg As Object)
        ' VB declares the CompletedEvent field implicitly as the backing delegate of the event. If
        ' it is Nothing, no handler is attached, so the result is dropped and no event args are
        ' allocated.
        If (Not (Me.addWorklogAndRetainRemainingEstimateCompletedEvent) Is Nothing) Then
            ' InvokeAsync supplies an InvokeCompletedEventArgs here. Any other type would make
            ' this CType throw InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array is passed through so the typed event args can expose the
            ' returned value. Error, Cancelled and UserState are copied as the framework reported
            ' them.
            RaiseEvent addWorklogAndRetainRemainingEstimateCompleted(Me, New addWorklogAndRetainRemainingEstimateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The empty first argument is the SOAPAction, and RPC style wraps the parameters in an element
    ''' named after the operation. The request and response namespaces differ, and each must stay as
    ''' declared or the server will reject the request, or the reply will fail to deserialize.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deleteWorklogAndAutoAdjustRemainingEstimate(ByVal in0 As String, ByVal in1 As String)
        ' Blocks until the reply arrives. The returned array is discarded because the operation
        ' has no result, and a SOAP fault surfaces as an exception thrown out of Invoke.
        Me.Invoke("deleteWorklogAndAutoAdjustRemainingEstimate", New Object() {in0, in1})
    End Sub
    
    ''' <summary>
    ''' Passes Nothing as userState, so this call cannot be singled out later by CancelAsync, and
    ''' its completion event carries Nothing in UserState.
    ''' </summary>
    Public Overloads Sub deleteWorklogAndAutoAdjustRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String)
        Me.deleteWorklogAndAutoAdjustRemainingEstimateAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-delegate pattern as the other Async methods. The only things specific to this
    ''' operation are the operation name and the two-string argument array.
    ''' </summary>
    Public Overloads Sub deleteWorklogAndAutoAdjustRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.deleteWorklogAndAutoAdjustRemainingEstimateOperationCompleted Is Nothing) Then
            Me.deleteWorklogAndAutoAdjustRemainingEstimateOperationCompleted = AddressOf Me.OndeleteWorklogAndAutoAdjustRemainingEstimateOperationCompleted
        End If
        ' in0 and in1 are positional: swapping them in the array would send each value under the
        ' other parameter's slot.
        Me.InvokeAsync("deleteWorklogAndAutoAdjustRemainingEstimate", New Object() {in0, in1}, Me.deleteWorklogAndAutoAdjustRemainingEstimateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Dispatches the completion of the auto-adjusting delete to its event.
    ''' </summary>
    Private Sub OndeleteWorklogAndAutoAdjustRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteWorklogAndAutoAdjustRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The operation returns nothing, so the plain AsyncCompletedEventArgs is used and the
            ' framework's Results array is ignored.
            RaiseEvent deleteWorklogAndAutoAdjustRemainingEstimateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same SOAP binding as the other operations. Only the method name distinguishes this delete
    ''' from the auto-adjusting one.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deleteWorklogAndRetainRemainingEstimate(ByVal in0 As String, ByVal in1 As String)
        ' Takes the same two string arguments, in the same order, as the auto-adjusting delete.
        Me.Invoke("deleteWorklogAndRetainRemainingEstimate", New Object() {in0, in1})
    End Sub
    
    ''' <summary>
    ''' Forwards with Nothing as user state, so the completion cannot be matched to a particular
    ''' call.
    ''' </summary>
    Public Overloads Sub deleteWorklogAndRetainRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String)
        Me.deleteWorklogAndRetainRemainingEstimateAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses its own cached delegate field, so its completions never trigger the auto-adjust
    ''' delete's event, even when both operations run at once.
    ''' </summary>
    Public Overloads Sub deleteWorklogAndRetainRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.deleteWorklogAndRetainRemainingEstimateOperationCompleted Is Nothing) Then
            Me.deleteWorklogAndRetainRemainingEstimateOperationCompleted = AddressOf Me.OndeleteWorklogAndRetainRemainingEstimateOperationCompleted
        End If
        Me.InvokeAsync("deleteWorklogAndRetainRemainingEstimate", New Object() {in0, in1}, Me.deleteWorklogAndRetainRemainingEstimateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the retain-estimate delete's event only when a handler is attached.
    ''' </summary>
    Private Sub OndeleteWorklogAndRetainRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteWorklogAndRetainRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' No result is returned, so Results is not forwarded.
            RaiseEvent deleteWorklogAndRetainRemainingEstimateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Third variant of the delete: the extra string in2 is sent as a third RPC parameter after in0
    ''' and in1.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deleteWorklogWithNewRemainingEstimate(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String)
        ' A three-element array is required here. A two-element array would not match the method's
        ' three declared parameters, and Invoke would fail before sending anything.
        Me.Invoke("deleteWorklogWithNewRemainingEstimate", New Object() {in0, in1, in2})
    End Sub
    
    ''' <summary>
    ''' Forwards all three strings plus Nothing as user state.
    ''' </summary>
    Public Overloads Sub deleteWorklogWithNewRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String)
        Me.deleteWorklogWithNewRemainingEstimateAsync(in0, in1, in2, Nothing)
    End Sub
    
    ''' <summary>
    ''' in2 travels as an ordinary string. Nothing in this method checks its content before sending.
    ''' </summary>
    Public Overloads Sub deleteWorklogWithNewRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
        If (Me.deleteWorklogWithNewRemainingEstimateOperationCompleted Is Nothing) Then
            Me.deleteWorklogWithNewRemainingEstimateOperationCompleted = AddressOf Me.OndeleteWorklogWithNewRemainingEstimateOperationCompleted
        End If
        ' The array order is in0, in1, in2, matching the declared parameter order.
        Me.InvokeAsync("deleteWorklogWithNewRemainingEstimate", New Object() {in0, in1, in2}, Me.deleteWorklogWithNewRemainingEstimateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the delete that also sends a new estimate value.
    ''' </summary>
    Private Sub OndeleteWorklogWithNewRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteWorklogWithNewRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised with the plain AsyncCompletedEventArgs, because the operation returns
            ' nothing.
            RaiseEvent deleteWorklogWithNewRemainingEstimateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The update operations take a RemoteWorklog object instead of a second string. The SOAP
    ''' serializer encodes the object's public members as a nested element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub updateWorklogAndAutoAdjustRemainingEstimate(ByVal in0 As String, ByVal in1 As RemoteWorklog)
        ' The worklog object is serialized as it is at the moment of the call. Changes made to it
        ' after Invoke has sent the request are not transmitted.
        Me.Invoke("updateWorklogAndAutoAdjustRemainingEstimate", New Object() {in0, in1})
    End Sub
    
    ''' <summary>
    ''' Convenience overload with no user state.
    ''' </summary>
    Public Overloads Sub updateWorklogAndAutoAdjustRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As RemoteWorklog)
        Me.updateWorklogAndAutoAdjustRemainingEstimateAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Any changes to in1 made after this call returns may or may not be sent, because
    ''' serialization happens on the framework's asynchronous path.
    ''' </summary>
    Public Overloads Sub updateWorklogAndAutoAdjustRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As RemoteWorklog, ByVal userState As Object)
        If (Me.updateWorklogAndAutoAdjustRemainingEstimateOperationCompleted Is Nothing) Then
            Me.updateWorklogAndAutoAdjustRemainingEstimateOperationCompleted = AddressOf Me.OnupdateWorklogAndAutoAdjustRemainingEstimateOperationCompleted
        End If
        ' Two parameters are sent: the string in0 and the worklog in1.
        Me.InvokeAsync("updateWorklogAndAutoAdjustRemainingEstimate", New Object() {in0, in1}, Me.updateWorklogAndAutoAdjustRemainingEstimateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the auto-adjusting worklog update.
    ''' </summary>
    Private Sub OnupdateWorklogAndAutoAdjustRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.updateWorklogAndAutoAdjustRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only the error, cancellation flag and user state reach the handler, because no
            ' result exists.
            RaiseEvent updateWorklogAndAutoAdjustRemainingEstimateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same signature as the auto-adjusting update. Only the operation name, and so the server-side
    ''' estimate handling, differs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub updateWorklogAndRetainRemainingEstimate(ByVal in0 As String, ByVal in1 As RemoteWorklog)
        ' Blocks until the server answers, and throws if the reply is a SOAP fault.
        Me.Invoke("updateWorklogAndRetainRemainingEstimate", New Object() {in0, in1})
    End Sub
    
    ''' <summary>
    ''' Forwards with Nothing as user state.
    ''' </summary>
    Public Overloads Sub updateWorklogAndRetainRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As RemoteWorklog)
        Me.updateWorklogAndRetainRemainingEstimateAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same pattern as the other Async methods, with its own cached delegate field.
    ''' </summary>
    Public Overloads Sub updateWorklogAndRetainRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As RemoteWorklog, ByVal userState As Object)
        If (Me.updateWorklogAndRetainRemainingEstimateOperationCompleted Is Nothing) Then
            Me.updateWorklogAndRetainRemainingEstimateOperationCompleted = AddressOf Me.OnupdateWorklogAndRetainRemainingEstimateOperationCompleted
        End If
        Me.InvokeAsync("updateWorklogAndRetainRemainingEstimate", New Object() {in0, in1}, Me.updateWorklogAndRetainRemainingEstimateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the update that retains the estimate.
    ''' </summary>
    Private Sub OnupdateWorklogAndRetainRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.updateWorklogAndRetainRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent updateWorklogAndRetainRemainingEstimateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Widest update variant: a string, a worklog object, then a string in2, serialized in that
    ''' order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub updateWorklogWithNewRemainingEstimate(ByVal in0 As String, ByVal in1 As RemoteWorklog, ByVal in2 As String)
        ' The three-element array must keep the worklog in the middle. For example, {in0, in2,
        ' in1} would put a string where the serializer expects a RemoteWorklog.
        Me.Invoke("updateWorklogWithNewRemainingEstimate", New Object() {in0, in1, in2})
    End Sub
    
    ''' <summary>
    ''' Forwards the three arguments plus Nothing as user state.
    ''' </summary>
    Public Overloads Sub updateWorklogWithNewRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As RemoteWorklog, ByVal in2 As String)
        Me.updateWorklogWithNewRemainingEstimateAsync(in0, in1, in2, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates and caches the completion delegate, then queues the three-parameter call.
    ''' </summary>
    Public Overloads Sub updateWorklogWithNewRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As RemoteWorklog, ByVal in2 As String, ByVal userState As Object)
        If (Me.updateWorklogWithNewRemainingEstimateOperationCompleted Is Nothing) Then
            Me.updateWorklogWithNewRemainingEstimateOperationCompleted = AddressOf Me.OnupdateWorklogWithNewRemainingEstimateOperationCompleted
        End If
        Me.InvokeAsync("updateWorklogWithNewRemainingEstimate", New Object() {in0, in1, in2}, Me.updateWorklogWithNewRemainingEstimateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the update that sends a new estimate.
    ''' </summary>
    Private Sub OnupdateWorklogWithNewRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.updateWorklogWithNewRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent updateWorklogWithNewRemainingEstimateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' SoapElementAttribute on the return value names the response element getIssueReturn. Invoke
    ''' deserializes that element into the first slot of its result array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getIssue(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getIssueReturn")> RemoteIssue
        ' Invoke returns one element per returned part, and this operation declares exactly one.
        Dim results() As Object = Me.Invoke("getIssue", New Object() {in0, in1})
        ' The returned RemoteIssue occupies index 0. If the reply marks that element nil,
        ' results(0) is Nothing, and CType passes Nothing through instead of throwing.
        Return CType(results(0),RemoteIssue)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as user state.
    ''' </summary>
    Public Overloads Sub getIssueAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getIssueAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts getIssue asynchronously. The issue arrives in the typed completion args rather than
    ''' as a return value.
    ''' </summary>
    Public Overloads Sub getIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getIssueOperationCompleted Is Nothing) Then
            Me.getIssueOperationCompleted = AddressOf Me.OngetIssueOperationCompleted
        End If
        Me.InvokeAsync("getIssue", New Object() {in0, in1}, Me.getIssueOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for getIssue.
    ''' </summary>
    Private Sub OngetIssueOperationCompleted(ByVal arg As Object)
        If (Not (Me.getIssueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Unlike the void operations, this one wraps Results in getIssueCompletedEventArgs so
            ' a handler can read the returned issue.
            RaiseEvent getIssueCompleted(Me, New getIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' in2 is declared Long, so it is serialized as a 64-bit integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getFieldsForCreate(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Long) As <System.Xml.Serialization.SoapElementAttribute("getFieldsForCreateReturn")> RemoteField()
        ' The Long is boxed into the Object array. For example, getFieldsForCreate(a, b, 10) sends
        ' {a, b, 10L}.
        Dim results() As Object = Me.Invoke("getFieldsForCreate", New Object() {in0, in1, in2})
        ' The cast to RemoteField() works because the serializer builds the array with the element
        ' type declared on this method. An empty reply array comes back as a zero-length array,
        ' while a nil reply gives Nothing.
        Return CType(results(0),RemoteField())
    End Function
    
    ''' <summary>
    ''' Forwards the Long in2 unchanged, plus Nothing as user state.
    ''' </summary>
    Public Overloads Sub getFieldsForCreateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Long)
        Me.getFieldsForCreateAsync(in0, in1, in2, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-delegate pattern. The boxed Long is the only non-reference argument in this array.
    ''' </summary>
    Public Overloads Sub getFieldsForCreateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Long, ByVal userState As Object)
        If (Me.getFieldsForCreateOperationCompleted Is Nothing) Then
            Me.getFieldsForCreateOperationCompleted = AddressOf Me.OngetFieldsForCreateOperationCompleted
        End If
        Me.InvokeAsync("getFieldsForCreate", New Object() {in0, in1, in2}, Me.getFieldsForCreateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for getFieldsForCreate.
    ''' </summary>
    Private Sub OngetFieldsForCreateOperationCompleted(ByVal arg As Object)
        If (Not (Me.getFieldsForCreateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded so the typed args can hand back the field array.
            RaiseEvent getFieldsForCreateCompleted(Me, New getFieldsForCreateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns an array of RemoteIssueType built from the getSubTaskIssueTypesForProjectReturn
    ''' element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getSubTaskIssueTypesForProject(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getSubTaskIssueTypesForProjectReturn")> RemoteIssueType()
        Dim results() As Object = Me.Invoke("getSubTaskIssueTypesForProject", New Object() {in0, in1})
        ' Index 0 holds the whole array, not its first element, because the operation returns a
        ' single array-valued part.
        Return CType(results(0),RemoteIssueType())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as user state.
    ''' </summary>
    Public Overloads Sub getSubTaskIssueTypesForProjectAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getSubTaskIssueTypesForProjectAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the issue-type query without blocking. The array is delivered through the typed
    ''' completion args.
    ''' </summary>
    Public Overloads Sub getSubTaskIssueTypesForProjectAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getSubTaskIssueTypesForProjectOperationCompleted Is Nothing) Then
            Me.getSubTaskIssueTypesForProjectOperationCompleted = AddressOf Me.OngetSubTaskIssueTypesForProjectOperationCompleted
        End If
        Me.InvokeAsync("getSubTaskIssueTypesForProject", New Object() {in0, in1}, Me.getSubTaskIssueTypesForProjectOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the issue-type query.
    ''' </summary>
    Private Sub OngetSubTaskIssueTypesForProjectOperationCompleted(ByVal arg As Object)
        If (Not (Me.getSubTaskIssueTypesForProjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw results to the typed args class for this operation.
            RaiseEvent getSubTaskIssueTypesForProjectCompleted(Me, New getSubTaskIssueTypesForProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Only operation here with a single parameter.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getCustomFields(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getCustomFieldsReturn")> RemoteField()
        ' Even one argument must be wrapped in an Object array, because Invoke always takes the
        ' parameters as an array.
        Dim results() As Object = Me.Invoke("getCustomFields", New Object() {in0})
        Return CType(results(0),RemoteField())
    End Function
    
    ''' <summary>
    ''' Forwards in0 with Nothing as user state.
    ''' </summary>
    Public Overloads Sub getCustomFieldsAsync(ByVal in0 As String)
        Me.getCustomFieldsAsync(in0, Nothing)
    End Sub
    
    ''' <summary>
    ''' The argument array has one element, matching the single declared parameter.
    ''' </summary>
    Public Overloads Sub getCustomFieldsAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getCustomFieldsOperationCompleted Is Nothing) Then
            Me.getCustomFieldsOperationCompleted = AddressOf Me.OngetCustomFieldsOperationCompleted
        End If
        Me.InvokeAsync("getCustomFields", New Object() {in0}, Me.getCustomFieldsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for getCustomFields.
    ''' </summary>
    Private Sub OngetCustomFieldsOperationCompleted(ByVal arg As Object)
        If (Not (Me.getCustomFieldsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised with the typed args so the handler can read the RemoteField array.
            RaiseEvent getCustomFieldsCompleted(Me, New getCustomFieldsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Void operation: a successful return means only that no SOAP fault came back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deleteProject(ByVal in0 As String, ByVal in1 As String)
        ' Throws if the server answers with a fault. Otherwise the empty result array is ignored.
        Me.Invoke("deleteProject", New Object() {in0, in1})
    End Sub
    
    ''' <summary>
    ''' Forwards with Nothing as user state.
    ''' </summary>
    Public Overloads Sub deleteProjectAsync(ByVal in0 As String, ByVal in1 As String)
        Me.deleteProjectAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion is reported only through deleteProjectCompleted, and failures arrive there in
    ''' Error.
    ''' </summary>
    Public Overloads Sub deleteProjectAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.deleteProjectOperationCompleted Is Nothing) Then
            Me.deleteProjectOperationCompleted = AddressOf Me.OndeleteProjectOperationCompleted
        End If
        Me.InvokeAsync("deleteProject", New Object() {in0, in1}, Me.deleteProjectOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for deleteProject.
    ''' </summary>
    Private Sub OndeleteProjectOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteProjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' No result exists, so the plain AsyncCompletedEventArgs is used.
            RaiseEvent deleteProjectCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' in1 is a Long, boxed into the argument array and sent as a 64-bit integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getProjectById(ByVal in0 As String, ByVal in1 As Long) As <System.Xml.Serialization.SoapElementAttribute("getProjectByIdReturn")> RemoteProject
        Dim results() As Object = Me.Invoke("getProjectById", New Object() {in0, in1})
        ' The single returned part is cast to RemoteProject. A nil reply yields Nothing.
        Return CType(results(0),RemoteProject)
    End Function
    
    ''' <summary>
    ''' Forwards the Long unchanged, plus Nothing as user state.
    ''' </summary>
    Public Overloads Sub getProjectByIdAsync(ByVal in0 As String, ByVal in1 As Long)
        Me.getProjectByIdAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-delegate pattern, with its own cached field for getProjectById.
    ''' </summary>
    Public Overloads Sub getProjectByIdAsync(ByVal in0 As String, ByVal in1 As Long, ByVal userState As Object)
        If (Me.getProjectByIdOperationCompleted Is Nothing) Then
            Me.getProjectByIdOperationCompleted = AddressOf Me.OngetProjectByIdOperationCompleted
        End If
        Me.InvokeAsync("getProjectById", New Object() {in0, in1}, Me.getProjectByIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for getProjectById.
    ''' </summary>
    Private Sub OngetProjectByIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.getProjectByIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps Results so the handler can read the project.
            RaiseEvent getProjectByIdCompleted(Me, New getProjectByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the whole RemoteVersion array from the getVersionsReturn element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getVersions(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getVersionsReturn")> RemoteVersion()
        Dim results() As Object = Me.Invoke("getVersions", New Object() {in0, in1})
        ' The cast needs the deserialized array to be exactly RemoteVersion(), which the return
        ' declaration on this method guarantees.
        Return CType(results(0),RemoteVersion())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as user state.
    ''' </summary>
    Public Overloads Sub getVersionsAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getVersionsAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts getVersions without blocking. The versions come back through the typed completion
    ''' args.
    ''' </summary>
    Public Overloads Sub getVersionsAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getVersionsOperationCompleted Is Nothing) Then
            Me.getVersionsOperationCompleted = AddressOf Me.OngetVersionsOperationCompleted
        End If
        Me.InvokeAsync("getVersions", New Object() {in0, in1}, Me.getVersionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for getVersions.
    ''' </summary>
    Private Sub OngetVersionsOperationCompleted(ByVal arg As Object)
        If (Not (Me.getVersionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getVersionsCompleted(Me, New getVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a RemoteComment array read from the getCommentsReturn element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getComments(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getCommentsReturn")> RemoteComment()
        Dim results() As Object = Me.Invoke("getComments", New Object() {in0, in1})
        ' Index 0 holds the full comment array.
        Return CType(results(0),RemoteComment())
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as user state.
    ''' </summary>
    Public Overloads Sub getCommentsAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getCommentsAsync(in0, in1, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches its completion delegate on first use and queues the two-string call.
    ''' </summary>
    Public Overloads Sub getCommentsAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getCommentsOperationCompleted Is Nothing) Then
            Me.getCommentsOperationCompleted = AddressOf Me.OngetCommentsOperationCompleted
        End If
        Me.InvokeAsync("getComments", New Object() {in0, in1}, Me.getCommentsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for getComments.
    ''' </summary>
    Private Sub OngetCommentsOperationCompleted(ByVal arg As Object)
        If (Not (Me.getCommentsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the raw results to the comment-specific args class.
            RaiseEvent getCommentsCompleted(Me, New getCommentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends two strings and a RemoteVersion object, in that order. The call returns nothing, so
    ''' success means only that no fault came back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-server.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub releaseVersion(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteVersion)
        ' The result array is discarded, and a SOAP fault is thrown as an exception.
        Me.Invoke("releaseVersion", New Object() {in0, in1, in2})
    End Sub
    
    ''' <summary>
    ''' Forwards the three arguments with Nothing as user state, so this call cannot be targeted by
    ''' CancelAsync.
    ''' </summary>
    Public Overloads Sub releaseVersionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteVersion)
        Me.releaseVersionAsync(in0, in1, in2, Nothing)
    End Sub
    
End Class
