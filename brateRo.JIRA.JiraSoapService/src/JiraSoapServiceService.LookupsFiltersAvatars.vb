' Client-side calls for a set of remote SOAP RPC operations: lookups, filters and text search,
' security data, project roles and project avatars. The class extends SoapHttpClientProtocol and
' is one part of a partial class. Each synchronous method puts its arguments in order into an
' Object array and passes it to Invoke, which sends the request, waits for the reply and returns
' the decoded values with the return value at index 0. Each Async overload passes the same array
' to InvokeAsync, along with a completion delegate kept in a per-operation field and an optional
' userState. When the reply arrives, the matching private On...OperationCompleted handler turns
' the base-class completion data into an operation-specific event and raises it.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Partial Public Class JiraSoapServiceService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Passes Nothing as userState, so completion handlers cannot use state to tell this call apart
    ''' from other getResolutions calls that are still pending.
    ''' </summary>
    Public Overloads Sub getResolutionsAsync(ByVal in0 As String)
        Me.getResolutionsAsync(in0, Nothing)
    End Sub

    ''' <summary>
    ''' Starts the call and returns at once; the outcome arrives later through
    ''' OngetResolutionsOperationCompleted and the getResolutionsCompleted event.
    ''' </summary>
    Public Overloads Sub getResolutionsAsync(ByVal in0 As String, ByVal userState As Object)
        ' The callback delegate is created only on the first asynchronous call and kept in the
        ' field, so every later getResolutions call reuses the same delegate instance.
        If (Me.getResolutionsOperationCompleted Is Nothing) Then
            Me.getResolutionsOperationCompleted = AddressOf Me.OngetResolutionsOperationCompleted
        End If
        ' InvokeAsync finds the SOAP metadata for the operation by this name string, so it must
        ' match the declared method name exactly; userState is handed back unchanged in the
        ' completion data.
        Me.InvokeAsync("getResolutions", New Object() {in0}, Me.getResolutionsOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Receives the completion data from the base class as a plain Object; the cast below relies on
    ''' it being an InvokeCompletedEventArgs, which is what InvokeAsync supplies.
    ''' </summary>
    Private Sub OngetResolutionsOperationCompleted(ByVal arg As Object)
        ' getResolutionsCompletedEvent is the hidden backing field of the getResolutionsCompleted
        ' event; when no handler is attached it is Nothing, and the event data is never built.
        If (Not (Me.getResolutionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A fault or transport failure comes back in Error rather than being thrown, so
            ' subscribers must check Error and Cancelled before reading the result.
            RaiseEvent getResolutionsCompleted(Me, New getResolutionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Marks the method as an RPC-style SOAP call with an empty SOAPAction; the request and
    ''' response elements use different XML namespaces, and both must match what the service sends
    ''' or decoding of the reply can fail.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getPriorities(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getPrioritiesReturn")> RemotePriority()
        ' Invoke blocks until the reply arrives and throws on a SOAP fault or a network error; in
        ' RPC style the element names come from this method's parameter names, so renaming in0
        ' changes the request on the wire.
        Dim results() As Object = Me.Invoke("getPriorities", New Object() {in0})
        ' Index 0 holds the decoded getPrioritiesReturn element; the CType cast throws if the
        ' reply decodes to a different type, and a Nothing reply is returned as Nothing rather
        ' than as an empty array.
        Return CType(results(0), RemotePriority())
    End Function

    Public Overloads Sub getPrioritiesAsync(ByVal in0 As String)
        Me.getPrioritiesAsync(in0, Nothing)
    End Sub

    ''' <summary>
    ''' The same lazy-delegate pattern as the other operations, keyed to its own field, so
    ''' completions of different operations never share a handler.
    ''' </summary>
    Public Overloads Sub getPrioritiesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getPrioritiesOperationCompleted Is Nothing) Then
            Me.getPrioritiesOperationCompleted = AddressOf Me.OngetPrioritiesOperationCompleted
        End If
        ' The argument array passed here must keep the same order and count as in getPriorities,
        ' because InvokeAsync serializes it against that method's parameter list.
        Me.InvokeAsync("getPriorities", New Object() {in0}, Me.getPrioritiesOperationCompleted, userState)
    End Sub

    Private Sub OngetPrioritiesOperationCompleted(ByVal arg As Object)
        ' Raising the event on an empty backing field would do nothing anyway; the test only
        ' avoids building the event data object for nobody.
        If (Not (Me.getPrioritiesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed as the whole array; the typed event data class is responsible for
            ' exposing element 0 as the priorities.
            RaiseEvent getPrioritiesCompleted(Me, New getPrioritiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Same RPC binding and namespace pair as the other operations here; the return element is
    ''' named getStatusesReturn.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getStatuses(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getStatusesReturn")> RemoteStatus()
        ' Sends a single argument; the reply's first value is the status array.
        Dim results() As Object = Me.Invoke("getStatuses", New Object() {in0})
        Return CType(results(0), RemoteStatus())
    End Function

    Public Overloads Sub getStatusesAsync(ByVal in0 As String)
        Me.getStatusesAsync(in0, Nothing)
    End Sub

    ''' <summary>
    ''' If a non-Nothing userState is reused while an earlier call that carries it is still pending,
    ''' the base class may reject the new call, so distinct state objects are the safe choice for
    ''' overlapping calls.
    ''' </summary>
    Public Overloads Sub getStatusesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getStatusesOperationCompleted Is Nothing) Then
            Me.getStatusesOperationCompleted = AddressOf Me.OngetStatusesOperationCompleted
        End If
        ' Control returns before any network traffic completes; exceptions from the call itself
        ' show up later in the completion event, not here.
        Me.InvokeAsync("getStatuses", New Object() {in0}, Me.getStatusesOperationCompleted, userState)
    End Sub

    Private Sub OngetStatusesOperationCompleted(ByVal arg As Object)
        ' Runs on the synchronization context captured when InvokeAsync was called, so in a UI
        ' application handlers can touch controls directly.
        If (Not (Me.getStatusesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getStatusesCompleted(Me, New getStatusesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Issue types follow the same single-argument lookup shape as priorities and statuses.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getIssueTypes(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getIssueTypesReturn")> RemoteIssueType()
        ' A failed Invoke throws before the cast, so a Nothing result means the service sent an
        ' empty value rather than reporting an error.
        Dim results() As Object = Me.Invoke("getIssueTypes", New Object() {in0})
        Return CType(results(0), RemoteIssueType())
    End Function

    Public Overloads Sub getIssueTypesAsync(ByVal in0 As String)
        Me.getIssueTypesAsync(in0, Nothing)
    End Sub

    ''' <summary>
    ''' Repeated calls to getIssueTypesAsync all funnel through one cached delegate; only userState
    ''' separates their completions.
    ''' </summary>
    Public Overloads Sub getIssueTypesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getIssueTypesOperationCompleted Is Nothing) Then
            Me.getIssueTypesOperationCompleted = AddressOf Me.OngetIssueTypesOperationCompleted
        End If
        Me.InvokeAsync("getIssueTypes", New Object() {in0}, Me.getIssueTypesOperationCompleted, userState)
    End Sub

    Private Sub OngetIssueTypesOperationCompleted(ByVal arg As Object)
        ' No event data is built unless something has subscribed to getIssueTypesCompleted.
        If (Not (Me.getIssueTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssueTypesCompleted(Me, New getIssueTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Returns every project role the service reports for the given argument as an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getProjectRoles(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getProjectRolesReturn")> RemoteProjectRole()
        ' The lone argument becomes the only element of the parameter array.
        Dim results() As Object = Me.Invoke("getProjectRoles", New Object() {in0})
        Return CType(results(0), RemoteProjectRole())
    End Function

    Public Overloads Sub getProjectRolesAsync(ByVal in0 As String)
        Me.getProjectRolesAsync(in0, Nothing)
    End Sub

    ''' <summary>
    ''' Lazily binds OngetProjectRolesOperationCompleted the first time the asynchronous form is
    ''' used.
    ''' </summary>
    Public Overloads Sub getProjectRolesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getProjectRolesOperationCompleted Is Nothing) Then
            Me.getProjectRolesOperationCompleted = AddressOf Me.OngetProjectRolesOperationCompleted
        End If
        Me.InvokeAsync("getProjectRoles", New Object() {in0}, Me.getProjectRolesOperationCompleted, userState)
    End Sub

    Private Sub OngetProjectRolesOperationCompleted(ByVal arg As Object)
        ' Cancelled is copied from the base-class data; it is set when the pending call was
        ' cancelled through the base class rather than finishing.
        If (Not (Me.getProjectRolesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getProjectRolesCompleted(Me, New getProjectRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Takes a Long second argument, which is sent as a 64-bit integer; unlike getProjectRoles it
    ''' returns a single role rather than an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getProjectRole(ByVal in0 As String, ByVal in1 As Long) As <System.Xml.Serialization.SoapElementAttribute("getProjectRoleReturn")> RemoteProjectRole
        ' in0 and in1 must stay in this order in the array to line up with the declared
        ' parameters.
        Dim results() As Object = Me.Invoke("getProjectRole", New Object() {in0, in1})
        ' The cast targets a single RemoteProjectRole, not an array, matching the return element
        ' for this operation.
        Return CType(results(0), RemoteProjectRole)
    End Function

    Public Overloads Sub getProjectRoleAsync(ByVal in0 As String, ByVal in1 As Long)
        Me.getProjectRoleAsync(in0, in1, Nothing)
    End Sub

    ''' <summary>
    ''' The Long argument is boxed into the Object array unchanged and serialized when the request
    ''' is written.
    ''' </summary>
    Public Overloads Sub getProjectRoleAsync(ByVal in0 As String, ByVal in1 As Long, ByVal userState As Object)
        If (Me.getProjectRoleOperationCompleted Is Nothing) Then
            Me.getProjectRoleOperationCompleted = AddressOf Me.OngetProjectRoleOperationCompleted
        End If
        Me.InvokeAsync("getProjectRole", New Object() {in0, in1}, Me.getProjectRoleOperationCompleted, userState)
    End Sub

    Private Sub OngetProjectRoleOperationCompleted(ByVal arg As Object)
        ' Skips all work when no handler has been attached to getProjectRoleCompleted.
        If (Not (Me.getProjectRoleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getProjectRoleCompleted(Me, New getProjectRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Returns an array of schemes for the single argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getSecuritySchemes(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getSecuritySchemesReturn")> RemoteScheme()
        ' Invoke decodes the reply with SOAP encoding rules into RemoteScheme objects before the
        ' cast.
        Dim results() As Object = Me.Invoke("getSecuritySchemes", New Object() {in0})
        Return CType(results(0), RemoteScheme())
    End Function

    Public Overloads Sub getSecuritySchemesAsync(ByVal in0 As String)
        Me.getSecuritySchemesAsync(in0, Nothing)
    End Sub

    ''' <summary>
    ''' Each operation keeps its own completion field, so wiring one operation's delegate never
    ''' affects another.
    ''' </summary>
    Public Overloads Sub getSecuritySchemesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getSecuritySchemesOperationCompleted Is Nothing) Then
            Me.getSecuritySchemesOperationCompleted = AddressOf Me.OngetSecuritySchemesOperationCompleted
        End If
        Me.InvokeAsync("getSecuritySchemes", New Object() {in0}, Me.getSecuritySchemesOperationCompleted, userState)
    End Sub

    Private Sub OngetSecuritySchemesOperationCompleted(ByVal arg As Object)
        ' The typed event data wraps the raw Results array, from which subscribers read the
        ' schemes.
        If (Not (Me.getSecuritySchemesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getSecuritySchemesCompleted(Me, New getSecuritySchemesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Two string arguments, both sent in the order given; the reply is an array of issues.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getIssuesFromFilter(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getIssuesFromFilterReturn")> RemoteIssue()
        ' in0 comes first and in1 second in the array; swapping them would send each value under
        ' the other parameter's element.
        Dim results() As Object = Me.Invoke("getIssuesFromFilter", New Object() {in0, in1})
        Return CType(results(0), RemoteIssue())
    End Function

    Public Overloads Sub getIssuesFromFilterAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getIssuesFromFilterAsync(in0, in1, Nothing)
    End Sub

    ''' <summary>
    ''' Both string arguments and userState travel to InvokeAsync; userState comes back unchanged in
    ''' the event data.
    ''' </summary>
    Public Overloads Sub getIssuesFromFilterAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getIssuesFromFilterOperationCompleted Is Nothing) Then
            Me.getIssuesFromFilterOperationCompleted = AddressOf Me.OngetIssuesFromFilterOperationCompleted
        End If
        Me.InvokeAsync("getIssuesFromFilter", New Object() {in0, in1}, Me.getIssuesFromFilterOperationCompleted, userState)
    End Sub

    Private Sub OngetIssuesFromFilterOperationCompleted(ByVal arg As Object)
        ' The event is raised only once for each completed call, through this handler.
        If (Not (Me.getIssuesFromFilterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssuesFromFilterCompleted(Me, New getIssuesFromFilterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Adds two Integer arguments to the filter lookup; their values are sent as given, with no
    ''' range checks on this side.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getIssuesFromFilterWithLimit(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As Integer) As <System.Xml.Serialization.SoapElementAttribute("getIssuesFromFilterWithLimitReturn")> RemoteIssue()
        ' All four arguments go into the array in declaration order; Integer values are serialized
        ' as 32-bit integers.
        Dim results() As Object = Me.Invoke("getIssuesFromFilterWithLimit", New Object() {in0, in1, in2, in3})
        Return CType(results(0), RemoteIssue())
    End Function

    Public Overloads Sub getIssuesFromFilterWithLimitAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As Integer)
        Me.getIssuesFromFilterWithLimitAsync(in0, in1, in2, in3, Nothing)
    End Sub

    ''' <summary>
    ''' Same four arguments plus userState; the cached delegate routes the reply to
    ''' OngetIssuesFromFilterWithLimitOperationCompleted.
    ''' </summary>
    Public Overloads Sub getIssuesFromFilterWithLimitAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As Integer, ByVal userState As Object)
        If (Me.getIssuesFromFilterWithLimitOperationCompleted Is Nothing) Then
            Me.getIssuesFromFilterWithLimitOperationCompleted = AddressOf Me.OngetIssuesFromFilterWithLimitOperationCompleted
        End If
        Me.InvokeAsync("getIssuesFromFilterWithLimit", New Object() {in0, in1, in2, in3}, Me.getIssuesFromFilterWithLimitOperationCompleted, userState)
    End Sub

    Private Sub OngetIssuesFromFilterWithLimitOperationCompleted(ByVal arg As Object)
        ' With no subscriber, a completed call is silently dropped, including any Error it
        ' carried.
        If (Not (Me.getIssuesFromFilterWithLimitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssuesFromFilterWithLimitCompleted(Me, New getIssuesFromFilterWithLimitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Same argument shape as the filter variant, two strings and two Integers, and also returns an
    ''' array of issues.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getIssuesFromTextSearchWithLimit(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As Integer) As <System.Xml.Serialization.SoapElementAttribute("getIssuesFromTextSearchWithLimitReturn")> RemoteIssue()
        ' The array order mirrors the parameter list, which the RPC serializer relies on to name
        ' each element.
        Dim results() As Object = Me.Invoke("getIssuesFromTextSearchWithLimit", New Object() {in0, in1, in2, in3})
        Return CType(results(0), RemoteIssue())
    End Function

    Public Overloads Sub getIssuesFromTextSearchWithLimitAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As Integer)
        Me.getIssuesFromTextSearchWithLimitAsync(in0, in1, in2, in3, Nothing)
    End Sub

    ''' <summary>
    ''' Lazily binds the completion handler and starts the call; the caller's thread is not blocked.
    ''' </summary>
    Public Overloads Sub getIssuesFromTextSearchWithLimitAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Integer, ByVal in3 As Integer, ByVal userState As Object)
        If (Me.getIssuesFromTextSearchWithLimitOperationCompleted Is Nothing) Then
            Me.getIssuesFromTextSearchWithLimitOperationCompleted = AddressOf Me.OngetIssuesFromTextSearchWithLimitOperationCompleted
        End If
        Me.InvokeAsync("getIssuesFromTextSearchWithLimit", New Object() {in0, in1, in2, in3}, Me.getIssuesFromTextSearchWithLimitOperationCompleted, userState)
    End Sub

    Private Sub OngetIssuesFromTextSearchWithLimitOperationCompleted(ByVal arg As Object)
        ' Completion data is repackaged into the typed event arguments only when a handler exists.
        If (Not (Me.getIssuesFromTextSearchWithLimitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssuesFromTextSearchWithLimitCompleted(Me, New getIssuesFromTextSearchWithLimitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' A void operation: the reply carries no return element, so nothing is read from Invoke's
    ''' result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Sub setNewProjectAvatar(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
        ' The returned Object array is ignored; a fault from the service still surfaces as an
        ' exception from Invoke.
        Me.Invoke("setNewProjectAvatar", New Object() {in0, in1, in2, in3})
    End Sub

    Public Overloads Sub setNewProjectAvatarAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String)
        Me.setNewProjectAvatarAsync(in0, in1, in2, in3, Nothing)
    End Sub

    ''' <summary>
    ''' The four string arguments are forwarded unchanged along with userState.
    ''' </summary>
    Public Overloads Sub setNewProjectAvatarAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal userState As Object)
        If (Me.setNewProjectAvatarOperationCompleted Is Nothing) Then
            Me.setNewProjectAvatarOperationCompleted = AddressOf Me.OnsetNewProjectAvatarOperationCompleted
        End If
        Me.InvokeAsync("setNewProjectAvatar", New Object() {in0, in1, in2, in3}, Me.setNewProjectAvatarOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Handles completion of a void call, so there is no result to pass along.
    ''' </summary>
    Private Sub OnsetNewProjectAvatarOperationCompleted(ByVal arg As Object)
        If (Not (Me.setNewProjectAvatarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Uses the plain AsyncCompletedEventArgs because the operation returns nothing; only
            ' Error, Cancelled and UserState are meaningful.
            RaiseEvent setNewProjectAvatarCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The Boolean third argument is sent as a SOAP boolean; the reply is an array of avatars.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getProjectAvatars(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Boolean) As <System.Xml.Serialization.SoapElementAttribute("getProjectAvatarsReturn")> RemoteAvatar()
        ' in2 is boxed as a Boolean in position 2, so its value is serialized as true or false
        ' rather than as a string.
        Dim results() As Object = Me.Invoke("getProjectAvatars", New Object() {in0, in1, in2})
        Return CType(results(0), RemoteAvatar())
    End Function

    Public Overloads Sub getProjectAvatarsAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Boolean)
        Me.getProjectAvatarsAsync(in0, in1, in2, Nothing)
    End Sub

    ''' <summary>
    ''' Lazily wires OngetProjectAvatarsOperationCompleted before starting the call.
    ''' </summary>
    Public Overloads Sub getProjectAvatarsAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Boolean, ByVal userState As Object)
        If (Me.getProjectAvatarsOperationCompleted Is Nothing) Then
            Me.getProjectAvatarsOperationCompleted = AddressOf Me.OngetProjectAvatarsOperationCompleted
        End If
        Me.InvokeAsync("getProjectAvatars", New Object() {in0, in1, in2}, Me.getProjectAvatarsOperationCompleted, userState)
    End Sub

    Private Sub OngetProjectAvatarsOperationCompleted(ByVal arg As Object)
        ' The typed avatar event data is built only if getProjectAvatarsCompleted has a handler.
        If (Not (Me.getProjectAvatarsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getProjectAvatarsCompleted(Me, New getProjectAvatarsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Another void operation, taking a string and a 64-bit id; success is shown only by the
    ''' absence of an exception.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Sub deleteProjectAvatar(ByVal in0 As String, ByVal in1 As Long)
        ' No return value is read, since the operation declares none.
        Me.Invoke("deleteProjectAvatar", New Object() {in0, in1})
    End Sub

    Public Overloads Sub deleteProjectAvatarAsync(ByVal in0 As String, ByVal in1 As Long)
        Me.deleteProjectAvatarAsync(in0, in1, Nothing)
    End Sub

    ''' <summary>
    ''' Lazily binds OndeleteProjectAvatarOperationCompleted and starts the call without blocking.
    ''' </summary>
    Public Overloads Sub deleteProjectAvatarAsync(ByVal in0 As String, ByVal in1 As Long, ByVal userState As Object)
        If (Me.deleteProjectAvatarOperationCompleted Is Nothing) Then
            Me.deleteProjectAvatarOperationCompleted = AddressOf Me.OndeleteProjectAvatarOperationCompleted
        End If
        Me.InvokeAsync("deleteProjectAvatar", New Object() {in0, in1}, Me.deleteProjectAvatarOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Reports completion of the void delete call.
    ''' </summary>
    Private Sub OndeleteProjectAvatarOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteProjectAvatarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Like the other void operation, it raises plain AsyncCompletedEventArgs with no
            ' result, so subscribers learn only about errors, cancellation and state.
            RaiseEvent deleteProjectAvatarCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Two string arguments; returns the available security levels as an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getSecurityLevels(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getSecurityLevelsReturn")> RemoteSecurityLevel()
        ' The arguments are packed in declaration order, which the RPC serializer depends on.
        Dim results() As Object = Me.Invoke("getSecurityLevels", New Object() {in0, in1})
        Return CType(results(0), RemoteSecurityLevel())
    End Function

    Public Overloads Sub getSecurityLevelsAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getSecurityLevelsAsync(in0, in1, Nothing)
    End Sub

    ''' <summary>
    ''' Shares the lazy-delegate pattern; concurrent calls are told apart only by userState.
    ''' </summary>
    Public Overloads Sub getSecurityLevelsAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getSecurityLevelsOperationCompleted Is Nothing) Then
            Me.getSecurityLevelsOperationCompleted = AddressOf Me.OngetSecurityLevelsOperationCompleted
        End If
        Me.InvokeAsync("getSecurityLevels", New Object() {in0, in1}, Me.getSecurityLevelsOperationCompleted, userState)
    End Sub

    Private Sub OngetSecurityLevelsOperationCompleted(ByVal arg As Object)
        ' Event data is created only when there are subscribers.
        If (Not (Me.getSecurityLevelsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getSecurityLevelsCompleted(Me, New getSecurityLevelsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Takes a 64-bit id and returns a single project object rather than an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Function getProjectWithSchemesById(ByVal in0 As String, ByVal in1 As Long) As <System.Xml.Serialization.SoapElementAttribute("getProjectWithSchemesByIdReturn")> RemoteProject
        ' The Long id is placed second, after in0, to match the parameter list.
        Dim results() As Object = Me.Invoke("getProjectWithSchemesById", New Object() {in0, in1})
        ' Casts to a single RemoteProject; a reply of a different type makes the cast throw.
        Return CType(results(0), RemoteProject)
    End Function

    Public Overloads Sub getProjectWithSchemesByIdAsync(ByVal in0 As String, ByVal in1 As Long)
        Me.getProjectWithSchemesByIdAsync(in0, in1, Nothing)
    End Sub

    ''' <summary>
    ''' Forwards both arguments and userState; the reply arrives through
    ''' OngetProjectWithSchemesByIdOperationCompleted.
    ''' </summary>
    Public Overloads Sub getProjectWithSchemesByIdAsync(ByVal in0 As String, ByVal in1 As Long, ByVal userState As Object)
        If (Me.getProjectWithSchemesByIdOperationCompleted Is Nothing) Then
            Me.getProjectWithSchemesByIdOperationCompleted = AddressOf Me.OngetProjectWithSchemesByIdOperationCompleted
        End If
        Me.InvokeAsync("getProjectWithSchemesById", New Object() {in0, in1}, Me.getProjectWithSchemesByIdOperationCompleted, userState)
    End Sub

    Private Sub OngetProjectWithSchemesByIdOperationCompleted(ByVal arg As Object)
        ' Skips building the typed event data when no handler is attached.
        If (Not (Me.getProjectWithSchemesByIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getProjectWithSchemesByIdCompleted(Me, New getProjectWithSchemesByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Sends a string array and a RemoteProjectRole object along with two strings; both the array
    ''' and the object are serialized with SOAP encoding, and nothing is returned.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira.example:8080/rpc/soap/jirasoapservice-v2")> _
    Public Sub removeDefaultActorsFromProjectRole(ByVal in0 As String, ByVal in1() As String, ByVal in2 As RemoteProjectRole, ByVal in3 As String)
        ' The array and role object are placed in the request as they are at call time, in the
        ' same order as the parameters.
        Me.Invoke("removeDefaultActorsFromProjectRole", New Object() {in0, in1, in2, in3})
    End Sub

    Public Overloads Sub removeDefaultActorsFromProjectRoleAsync(ByVal in0 As String, ByVal in1() As String, ByVal in2 As RemoteProjectRole, ByVal in3 As String)
        Me.removeDefaultActorsFromProjectRoleAsync(in0, in1, in2, in3, Nothing)
    End Sub

    ''' <summary>
    ''' The most complex argument set in this group: a string, a string array, a role object and
    ''' another string, plus userState.
    ''' </summary>
    Public Overloads Sub removeDefaultActorsFromProjectRoleAsync(ByVal in0 As String, ByVal in1() As String, ByVal in2 As RemoteProjectRole, ByVal in3 As String, ByVal userState As Object)
        ' The completion delegate is created once and then reused for later calls of this
        ' operation.
        If (Me.removeDefaultActorsFromProjectRoleOperationCompleted Is Nothing) Then
            Me.removeDefaultActorsFromProjectRoleOperationCompleted = AddressOf Me.OnremoveDefaultActorsFromProjectRoleOperationCompleted
        End If
        ' InvokeAsync serializes the array and role object when the request is sent, and reports
        ' any failure through the completion event rather than by throwing here.
        Me.InvokeAsync("removeDefaultActorsFromProjectRole", New Object() {in0, in1, in2, in3}, Me.removeDefaultActorsFromProjectRoleOperationCompleted, userState)
    End Sub

End Class
