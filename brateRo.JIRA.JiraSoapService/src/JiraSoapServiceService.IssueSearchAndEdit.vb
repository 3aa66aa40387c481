' Wraps a set of remote SOAP RPC operations on issues, searches, projects, groups, comments and
' configuration. Most operations come in three forms: a blocking call, two async overloads (with
' and without caller state), and a private completion handler. A blocking call packs its arguments
' in declared order into an object array, sends them through the inherited Invoke, and casts
' element 0 of the reply to the declared return type. An async call caches one completion delegate
' per operation in a field and passes the same argument array to InvokeAsync. That delegate later
' wraps the outcome in an event args object and raises the matching completed event.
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
    ''' Runs when an asynchronous getUser call finishes. The untyped arg is the
    ''' InvokeCompletedEventArgs that InvokeAsync hands back, and it must be cast before Results,
    ''' Error, Cancelled and UserState can be read.
    ''' </summary>
    Private Sub OngetUserOperationCompleted(ByVal arg As Object)
        ' Reading the event's backing field tests whether anyone subscribed. With no subscriber
        ' the finished call is dropped without a trace, including any error it carried.
        If (Not (Me.getUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed through whole and the typed args object exposes it to the
            ' subscriber. Error, Cancelled and UserState are copied unchanged from the finished
            ' call.
            RaiseEvent getUserCompleted(Me, New getUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getIssuesFromTextSearchWithProject(ByVal in0 As String, ByVal in1 As String(), ByVal in2 As String, ByVal in3 As Integer) As <System.Xml.Serialization.SoapElementAttribute("getIssuesFromTextSearchWithProjectReturn")> RemoteIssue()
        ' The array positions become the RPC parameters in order, so {in0, in1, in2, in3} must
        ' keep this sequence; swapping two entries would send each value in the other's slot.
        ' Invoke blocks until the reply arrives, and a SOAP fault surfaces as a thrown
        ' SoapException rather than as a result.
        Dim results() As Object = Me.Invoke("getIssuesFromTextSearchWithProject", New Object() {in0, in1, in2, in3})
        ' results(0) is the part named getIssuesFromTextSearchWithProjectReturn. CType passes a
        ' Nothing reply through as Nothing and throws InvalidCastException if the decoded value is
        ' not a RemoteIssue array.
        Return CType(results(0),RemoteIssue())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getIssuesFromTextSearchWithProjectAsync(ByVal in0 As String, ByVal in1 As String(), ByVal in2 As String, ByVal in3 As Integer)
        ' Forwards Nothing as userState, so every call made through this overload reaches the
        ' completed event with the same empty state.
        Me.getIssuesFromTextSearchWithProjectAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getIssuesFromTextSearchWithProjectAsync(ByVal in0 As String, ByVal in1 As String(), ByVal in2 As String, ByVal in3 As Integer, ByVal userState As Object)
        ' The delegate is built on first use and kept, so later calls reuse one callback instead
        ' of allocating a new one each time.
        If (Me.getIssuesFromTextSearchWithProjectOperationCompleted Is Nothing) Then
            Me.getIssuesFromTextSearchWithProjectOperationCompleted = AddressOf Me.OngetIssuesFromTextSearchWithProjectOperationCompleted
        End If
        ' Returns at once without waiting for the server. The result comes back later through the
        ' cached delegate, posted via the synchronization context captured when InvokeAsync was
        ' called, for example a UI thread.
        Me.InvokeAsync("getIssuesFromTextSearchWithProject", New Object() {in0, in1, in2, in3}, Me.getIssuesFromTextSearchWithProjectOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the untyped callback to the strongly typed
    ''' getIssuesFromTextSearchWithProjectCompleted event.
    ''' </summary>
    Private Sub OngetIssuesFromTextSearchWithProjectOperationCompleted(ByVal arg As Object)
        ' Raises nothing when there are no subscribers, so an error from an unobserved call is
        ' lost.
        If (Not (Me.getIssuesFromTextSearchWithProjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssuesFromTextSearchWithProjectCompleted(Me, New getIssuesFromTextSearchWithProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getIssueCountForFilter(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getIssueCountForFilterReturn")> Long
        ' Sends two string parameters in the order in0, in1 and waits for the reply.
        Dim results() As Object = Me.Invoke("getIssueCountForFilter", New Object() {in0, in1})
        ' With Option Strict Off, CType converts the boxed reply to Long. A Nothing reply becomes
        ' 0, so a missing value reads as a count of zero, and a value that cannot convert throws
        ' InvalidCastException.
        Return CType(results(0),Long)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getIssueCountForFilterAsync(ByVal in0 As String, ByVal in1 As String)
        ' Shorthand that supplies Nothing for userState.
        Me.getIssueCountForFilterAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getIssueCountForFilterAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        ' Lazy one-time creation of the callback. Without it, the field would still be Nothing
        ' when passed to InvokeAsync and no completion would be routed back here.
        If (Me.getIssueCountForFilterOperationCompleted Is Nothing) Then
            Me.getIssueCountForFilterOperationCompleted = AddressOf Me.OngetIssueCountForFilterOperationCompleted
        End If
        ' The argument array must match the blocking overload's order exactly, because both paths
        ' go through the same RPC operation name.
        Me.InvokeAsync("getIssueCountForFilter", New Object() {in0, in1}, Me.getIssueCountForFilterOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the finished count request in getIssueCountForFilterCompletedEventArgs. Results still
    ''' holds the boxed Long at index 0.
    ''' </summary>
    Private Sub OngetIssueCountForFilterOperationCompleted(ByVal arg As Object)
        ' The subscriber check keeps the handler a no-op when nothing listens.
        If (Not (Me.getIssueCountForFilterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssueCountForFilterCompleted(Me, New getIssueCountForFilterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getIssuesFromTextSearch(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getIssuesFromTextSearchReturn")> RemoteIssue()
        ' Same request shape as the count query, with two string parameters, but the reply is
        ' decoded as an issue array instead of a number.
        Dim results() As Object = Me.Invoke("getIssuesFromTextSearch", New Object() {in0, in1})
        ' A Nothing reply stays Nothing, so callers must test for Nothing as well as for an empty
        ' array.
        Return CType(results(0),RemoteIssue())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getIssuesFromTextSearchAsync(ByVal in0 As String, ByVal in1 As String)
        ' Delegates with Nothing as state.
        Me.getIssuesFromTextSearchAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getIssuesFromTextSearchAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        ' Cached per instance, so the same callback serves every pending text search on this
        ' proxy.
        If (Me.getIssuesFromTextSearchOperationCompleted Is Nothing) Then
            Me.getIssuesFromTextSearchOperationCompleted = AddressOf Me.OngetIssuesFromTextSearchOperationCompleted
        End If
        ' The operation name string must match the one used by the blocking call. It selects the
        ' SoapRpcMethod metadata attached to getIssuesFromTextSearch.
        Me.InvokeAsync("getIssuesFromTextSearch", New Object() {in0, in1}, Me.getIssuesFromTextSearchOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for the async text search. It converts the raw callback argument into the
    ''' typed event args for subscribers.
    ''' </summary>
    Private Sub OngetIssuesFromTextSearchOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the result is discarded.
        If (Not (Me.getIssuesFromTextSearchCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssuesFromTextSearchCompleted(Me, New getIssuesFromTextSearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getIssuesFromJqlSearch(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer) As <System.Xml.Serialization.SoapElementAttribute("getIssuesFromJqlSearchReturn")> RemoteIssue()
        ' in2 is boxed into the object array. The serializer writes it as an integer parameter in
        ' third position, so 50 goes out as the third RPC argument.
        Dim results() As Object = Me.Invoke("getIssuesFromJqlSearch", New Object() {in0, in1, in2})
        ' Casts element 0 to a RemoteIssue array. A wrong type throws at this cast, not inside
        ' Invoke.
        Return CType(results(0),RemoteIssue())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getIssuesFromJqlSearchAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer)
        ' Passes Nothing as the caller state.
        Me.getIssuesFromJqlSearchAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getIssuesFromJqlSearchAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer, ByVal userState As Object)
        ' Creates the callback once and reuses it afterwards.
        If (Me.getIssuesFromJqlSearchOperationCompleted Is Nothing) Then
            Me.getIssuesFromJqlSearchOperationCompleted = AddressOf Me.OngetIssuesFromJqlSearchOperationCompleted
        End If
        ' Sends the same three-element array as the blocking form and returns immediately.
        Me.InvokeAsync("getIssuesFromJqlSearch", New Object() {in0, in1, in2}, Me.getIssuesFromJqlSearchOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises getIssuesFromJqlSearchCompleted with the decoded results, or with Error set when the
    ''' call failed.
    ''' </summary>
    Private Sub OngetIssuesFromJqlSearchOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when no handler is attached.
        If (Not (Me.getIssuesFromJqlSearchCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssuesFromJqlSearchCompleted(Me, New getIssuesFromJqlSearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub refreshCustomFields(ByVal in0 As String)
        ' The reply array from Invoke is ignored because this operation has no return value, so
        ' only a thrown exception signals failure.
        Me.Invoke("refreshCustomFields", New Object() {in0})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub refreshCustomFieldsAsync(ByVal in0 As String)
        ' Forwards Nothing as userState.
        Me.refreshCustomFieldsAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub refreshCustomFieldsAsync(ByVal in0 As String, ByVal userState As Object)
        ' One-time delegate creation, kept for later calls.
        If (Me.refreshCustomFieldsOperationCompleted Is Nothing) Then
            Me.refreshCustomFieldsOperationCompleted = AddressOf Me.OnrefreshCustomFieldsOperationCompleted
        End If
        ' Single-element argument array, matching the one parameter of the blocking form.
        Me.InvokeAsync("refreshCustomFields", New Object() {in0}, Me.refreshCustomFieldsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for an operation without a result.
    ''' </summary>
    Private Sub OnrefreshCustomFieldsOperationCompleted(ByVal arg As Object)
        If (Not (Me.refreshCustomFieldsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Uses plain AsyncCompletedEventArgs because there is nothing to carry back, so
            ' subscribers can inspect only Error, Cancelled and UserState.
            RaiseEvent refreshCustomFieldsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getProjectsNoSchemes(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getProjectsNoSchemesReturn")> RemoteProject()
        ' One string parameter in, an array of projects back.
        Dim results() As Object = Me.Invoke("getProjectsNoSchemes", New Object() {in0})
        ' A Nothing reply passes through unchanged, and any other non-RemoteProject-array value
        ' throws InvalidCastException.
        Return CType(results(0),RemoteProject())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getProjectsNoSchemesAsync(ByVal in0 As String)
        ' Shorthand with Nothing state.
        Me.getProjectsNoSchemesAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getProjectsNoSchemesAsync(ByVal in0 As String, ByVal userState As Object)
        ' Callback built lazily and cached.
        If (Me.getProjectsNoSchemesOperationCompleted Is Nothing) Then
            Me.getProjectsNoSchemesOperationCompleted = AddressOf Me.OngetProjectsNoSchemesOperationCompleted
        End If
        ' Starts the request without blocking. The completion comes back through the cached
        ' delegate.
        Me.InvokeAsync("getProjectsNoSchemes", New Object() {in0}, Me.getProjectsNoSchemesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Packs the project array reply into getProjectsNoSchemesCompletedEventArgs for subscribers.
    ''' </summary>
    Private Sub OngetProjectsNoSchemesOperationCompleted(ByVal arg As Object)
        ' Nothing is raised if the event has no handlers.
        If (Not (Me.getProjectsNoSchemesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getProjectsNoSchemesCompleted(Me, New getProjectsNoSchemesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function createIssueWithParent(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("createIssueWithParentReturn")> RemoteIssue
        ' in1 is a whole RemoteIssue object, serialized by the XML serializer into the request
        ' between the two strings, so the middle array slot must stay the issue.
        Dim results() As Object = Me.Invoke("createIssueWithParent", New Object() {in0, in1, in2})
        ' Unlike the search methods, the reply here is a single RemoteIssue, not an array.
        Return CType(results(0),RemoteIssue)
    End Function
    
    '''<remarks/>
    Public Overloads Sub createIssueWithParentAsync(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As String)
        ' Forwards Nothing as userState.
        Me.createIssueWithParentAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub createIssueWithParentAsync(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As String, ByVal userState As Object)
        ' Lazily creates and caches the completion callback.
        If (Me.createIssueWithParentOperationCompleted Is Nothing) Then
            Me.createIssueWithParentOperationCompleted = AddressOf Me.OncreateIssueWithParentOperationCompleted
        End If
        ' Sends the same three arguments asynchronously, in the same order as the blocking call.
        Me.InvokeAsync("createIssueWithParent", New Object() {in0, in1, in2}, Me.createIssueWithParentOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the returned issue in createIssueWithParentCompletedEventArgs and raises the event.
    ''' </summary>
    Private Sub OncreateIssueWithParentOperationCompleted(ByVal arg As Object)
        ' A call nobody listens to ends here silently.
        If (Not (Me.createIssueWithParentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent createIssueWithParentCompleted(Me, New createIssueWithParentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function createProjectFromObject(ByVal in0 As String, ByVal in1 As RemoteProject) As <System.Xml.Serialization.SoapElementAttribute("createProjectFromObjectReturn")> RemoteProject
        ' Sends a RemoteProject object as the second parameter after the leading string.
        Dim results() As Object = Me.Invoke("createProjectFromObject", New Object() {in0, in1})
        ' Casts the single returned project. A Nothing reply becomes Nothing.
        Return CType(results(0),RemoteProject)
    End Function
    
    '''<remarks/>
    Public Overloads Sub createProjectFromObjectAsync(ByVal in0 As String, ByVal in1 As RemoteProject)
        ' Supplies Nothing for caller state.
        Me.createProjectFromObjectAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub createProjectFromObjectAsync(ByVal in0 As String, ByVal in1 As RemoteProject, ByVal userState As Object)
        ' One delegate per proxy instance, created on first async call.
        If (Me.createProjectFromObjectOperationCompleted Is Nothing) Then
            Me.createProjectFromObjectOperationCompleted = AddressOf Me.OncreateProjectFromObjectOperationCompleted
        End If
        ' Non-blocking form of createProjectFromObject.
        Me.InvokeAsync("createProjectFromObject", New Object() {in0, in1}, Me.createProjectFromObjectOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Typed completion wrapper for the project-creation reply.
    ''' </summary>
    Private Sub OncreateProjectFromObjectOperationCompleted(ByVal arg As Object)
        ' No subscribers means no event and a dropped result.
        If (Not (Me.createProjectFromObjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent createProjectFromObjectCompleted(Me, New createProjectFromObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub removeUserFromGroup(ByVal in0 As String, ByVal in1 As RemoteGroup, ByVal in2 As RemoteUser)
        ' Sends a group object and a user object after the string. There is no return value, so
        ' success is signalled only by the absence of an exception.
        Me.Invoke("removeUserFromGroup", New Object() {in0, in1, in2})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub removeUserFromGroupAsync(ByVal in0 As String, ByVal in1 As RemoteGroup, ByVal in2 As RemoteUser)
        ' Delegates with Nothing as userState.
        Me.removeUserFromGroupAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub removeUserFromGroupAsync(ByVal in0 As String, ByVal in1 As RemoteGroup, ByVal in2 As RemoteUser, ByVal userState As Object)
        ' Creates the callback once and keeps it for later calls.
        If (Me.removeUserFromGroupOperationCompleted Is Nothing) Then
            Me.removeUserFromGroupOperationCompleted = AddressOf Me.OnremoveUserFromGroupOperationCompleted
        End If
        ' Argument order must match the blocking call: string, group, user.
        Me.InvokeAsync("removeUserFromGroup", New Object() {in0, in1, in2}, Me.removeUserFromGroupOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for a result-less operation.
    ''' </summary>
    Private Sub OnremoveUserFromGroupOperationCompleted(ByVal arg As Object)
        If (Not (Me.removeUserFromGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' AsyncCompletedEventArgs carries only the outcome flags and state, with no result.
            RaiseEvent removeUserFromGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub addUserToGroup(ByVal in0 As String, ByVal in1 As RemoteGroup, ByVal in2 As RemoteUser)
        ' Same argument shape as removeUserFromGroup, but sent under the addUserToGroup operation
        ' name.
        Me.Invoke("addUserToGroup", New Object() {in0, in1, in2})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addUserToGroupAsync(ByVal in0 As String, ByVal in1 As RemoteGroup, ByVal in2 As RemoteUser)
        ' Forwards Nothing as the state.
        Me.addUserToGroupAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addUserToGroupAsync(ByVal in0 As String, ByVal in1 As RemoteGroup, ByVal in2 As RemoteUser, ByVal userState As Object)
        ' Lazy one-time callback setup.
        If (Me.addUserToGroupOperationCompleted Is Nothing) Then
            Me.addUserToGroupOperationCompleted = AddressOf Me.OnaddUserToGroupOperationCompleted
        End If
        ' Starts the add without waiting for it to finish.
        Me.InvokeAsync("addUserToGroup", New Object() {in0, in1, in2}, Me.addUserToGroupOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Reports completion of the add with no result.
    ''' </summary>
    Private Sub OnaddUserToGroupOperationCompleted(ByVal arg As Object)
        If (Not (Me.addUserToGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A failure appears only in Error, because no result object exists to rethrow it.
            RaiseEvent addUserToGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getSecurityLevel(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getSecurityLevelReturn")> RemoteSecurityLevel
        ' Two string parameters in, one security level object back.
        Dim results() As Object = Me.Invoke("getSecurityLevel", New Object() {in0, in1})
        ' CType throws if the reply is not a RemoteSecurityLevel. A Nothing reply is returned as
        ' Nothing.
        Return CType(results(0),RemoteSecurityLevel)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getSecurityLevelAsync(ByVal in0 As String, ByVal in1 As String)
        ' Shorthand with Nothing state.
        Me.getSecurityLevelAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getSecurityLevelAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        ' The callback is cached after its first creation.
        If (Me.getSecurityLevelOperationCompleted Is Nothing) Then
            Me.getSecurityLevelOperationCompleted = AddressOf Me.OngetSecurityLevelOperationCompleted
        End If
        ' Asynchronous version using the same two-element array.
        Me.InvokeAsync("getSecurityLevel", New Object() {in0, in1}, Me.getSecurityLevelOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the security level reply in typed event args.
    ''' </summary>
    Private Sub OngetSecurityLevelOperationCompleted(ByVal arg As Object)
        ' The event is skipped when unsubscribed.
        If (Not (Me.getSecurityLevelCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getSecurityLevelCompleted(Me, New getSecurityLevelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub addComment(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteComment)
        ' The third parameter is a RemoteComment object. The call returns nothing, so only a
        ' thrown exception signals failure.
        Me.Invoke("addComment", New Object() {in0, in1, in2})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addCommentAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteComment)
        ' Forwards Nothing as userState.
        Me.addCommentAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addCommentAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteComment, ByVal userState As Object)
        ' Creates the callback on first use.
        If (Me.addCommentOperationCompleted Is Nothing) Then
            Me.addCommentOperationCompleted = AddressOf Me.OnaddCommentOperationCompleted
        End If
        ' Non-blocking send of the same three arguments.
        Me.InvokeAsync("addComment", New Object() {in0, in1, in2}, Me.addCommentOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for a result-less operation, so it raises plain AsyncCompletedEventArgs.
    ''' </summary>
    Private Sub OnaddCommentOperationCompleted(ByVal arg As Object)
        If (Not (Me.addCommentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only Error, Cancelled and UserState reach the subscriber.
            RaiseEvent addCommentCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function updateIssue(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteFieldValue()) As <System.Xml.Serialization.SoapElementAttribute("updateIssueReturn")> RemoteIssue
        ' in2 is an array of RemoteFieldValue objects sent as the third RPC parameter after the
        ' two strings.
        Dim results() As Object = Me.Invoke("updateIssue", New Object() {in0, in1, in2})
        ' The server's reply is decoded as a single RemoteIssue and returned as is, or as Nothing
        ' if none was sent.
        Return CType(results(0),RemoteIssue)
    End Function
    
    '''<remarks/>
    Public Overloads Sub updateIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteFieldValue())
        ' Shorthand with Nothing state.
        Me.updateIssueAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub updateIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteFieldValue(), ByVal userState As Object)
        ' Lazily creates and caches the completion delegate.
        If (Me.updateIssueOperationCompleted Is Nothing) Then
            Me.updateIssueOperationCompleted = AddressOf Me.OnupdateIssueOperationCompleted
        End If
        ' Sends the field value array asynchronously in the same position as the blocking call.
        Me.InvokeAsync("updateIssue", New Object() {in0, in1, in2}, Me.updateIssueOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the updated issue reply in updateIssueCompletedEventArgs.
    ''' </summary>
    Private Sub OnupdateIssueOperationCompleted(ByVal arg As Object)
        ' Raises nothing without subscribers.
        If (Not (Me.updateIssueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent updateIssueCompleted(Me, New updateIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deleteIssue(ByVal in0 As String, ByVal in1 As String)
        ' Two strings, no result. Completing without an exception is the only success signal.
        Me.Invoke("deleteIssue", New Object() {in0, in1})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deleteIssueAsync(ByVal in0 As String, ByVal in1 As String)
        ' Forwards Nothing as userState.
        Me.deleteIssueAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deleteIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        ' One-time delegate creation.
        If (Me.deleteIssueOperationCompleted Is Nothing) Then
            Me.deleteIssueOperationCompleted = AddressOf Me.OndeleteIssueOperationCompleted
        End If
        ' Starts the delete and returns immediately.
        Me.InvokeAsync("deleteIssue", New Object() {in0, in1}, Me.deleteIssueOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Result-less completion, reported through AsyncCompletedEventArgs.
    ''' </summary>
    Private Sub OndeleteIssueOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteIssueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers must check Error, because no result object is produced.
            RaiseEvent deleteIssueCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getConfiguration(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getConfigurationReturn")> RemoteConfiguration
        ' One string parameter in, one configuration object back.
        Dim results() As Object = Me.Invoke("getConfiguration", New Object() {in0})
        ' Casts element 0 to RemoteConfiguration. Any other type throws InvalidCastException.
        Return CType(results(0),RemoteConfiguration)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getConfigurationAsync(ByVal in0 As String)
        ' Supplies Nothing for caller state.
        Me.getConfigurationAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getConfigurationAsync(ByVal in0 As String, ByVal userState As Object)
        ' Callback created once and reused.
        If (Me.getConfigurationOperationCompleted Is Nothing) Then
            Me.getConfigurationOperationCompleted = AddressOf Me.OngetConfigurationOperationCompleted
        End If
        ' Asynchronous form with a single-element argument array.
        Me.InvokeAsync("getConfiguration", New Object() {in0}, Me.getConfigurationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the configuration reply in typed event args.
    ''' </summary>
    Private Sub OngetConfigurationOperationCompleted(ByVal arg As Object)
        ' Unobserved completions are dropped here.
        If (Not (Me.getConfigurationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getConfigurationCompleted(Me, New getConfigurationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getResolutions(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getResolutionsReturn")> RemoteResolution()
        ' Blocking call with one string parameter. A SOAP fault surfaces as an exception thrown by
        ' Invoke.
        Dim results() As Object = Me.Invoke("getResolutions", New Object() {in0})
        ' Returns the decoded RemoteResolution array, passing a Nothing reply through as Nothing.
        Return CType(results(0),RemoteResolution())
    End Function
    
End Class
