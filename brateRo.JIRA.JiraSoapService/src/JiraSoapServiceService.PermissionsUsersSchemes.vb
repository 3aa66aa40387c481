' Wraps remote procedures for avatars, permission schemes, users, groups, issues, worklogs,
' versions, saved filters and notification schemes as client calls over SOAP. Most operations come
' in three forms: a blocking method that calls Invoke, an Async pair that calls InvokeAsync, and a
' private completion callback that raises the matching Completed event. The Async overload without
' userState forwards Nothing to the full overload. The full overload creates its callback delegate
' once, caches it in a per-operation field, and then starts the request. Completion arrives as an
' InvokeCompletedEventArgs, which the callback turns into event arguments for the caller.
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
    ''' Runs when an asynchronous removeDefaultActorsFromProjectRole call finishes. The operation
    ''' returns no value, so only the error, the cancel flag and the caller's state are passed on.
    ''' </summary>
    Private Sub OnremoveDefaultActorsFromProjectRoleOperationCompleted(ByVal arg As Object)
        ' The backing field of a VB event is Nothing until a handler is attached. With no
        ' subscribers the result is dropped, and any error it carries is never seen.
        If (Not (Me.removeDefaultActorsFromProjectRoleCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands its callback an InvokeCompletedEventArgs typed as Object,
            ' so this cast matches what the base class sends.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Uses the plain AsyncCompletedEventArgs because a void operation has no Results array
            ' to expose. Handlers must check Error themselves, since a failed call does not throw
            ' here.
            RaiseEvent removeDefaultActorsFromProjectRoleCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The RPC attribute gives an empty SOAPAction and sets the request and response element
    ''' namespaces. The deserializer matches the reply against the response namespace, so editing
    ''' either string can make replies fail to map.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub setProjectAvatar(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Long)
        ' Invoke serializes the array in order as the RPC parameters, blocks until the reply
        ' arrives, and throws a SoapException on a server fault. Parameter position counts, not
        ' the in0/in1/in2 names, so reordering the array changes which value the server receives
        ' for each slot.
        Me.Invoke("setProjectAvatar", New Object() {in0, in1, in2})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub setProjectAvatarAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Long)
        ' Passing Nothing as userState leaves no key by which CancelAsync could single out this
        ' call, and handlers cannot tell it apart from other calls of the same operation.
        Me.setProjectAvatarAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub setProjectAvatarAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As Long, ByVal userState As Object)
        ' The callback delegate is created on first use and reused afterwards, so repeated calls
        ' do not allocate a new SendOrPostCallback each time.
        If (Me.setProjectAvatarOperationCompleted Is Nothing) Then
            Me.setProjectAvatarOperationCompleted = AddressOf Me.OnsetProjectAvatarOperationCompleted
        End If
        ' InvokeAsync returns at once. The callback is posted through the synchronization context
        ' captured when the call starts, so in a UI app handlers run on the thread that made the
        ' call.
        Me.InvokeAsync("setProjectAvatar", New Object() {in0, in1, in2}, Me.setProjectAvatarOperationCompleted, userState)
    End Sub
    
    Private Sub OnsetProjectAvatarOperationCompleted(ByVal arg As Object)
        ' Same guard as the other void callbacks: with no handler attached, the completion and any
        ' failure are dropped silently.
        If (Not (Me.setProjectAvatarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent setProjectAvatarCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SoapElement attribute on the return type names the reply element,
    ''' getProjectAvatarReturn, that the deserializer reads the result from.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getProjectAvatar(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getProjectAvatarReturn")> RemoteAvatar
        ' For an RPC function the reply holds the return value at index 0 of the results array.
        ' Any out parameters would follow it, but none are declared here.
        Dim results() As Object = Me.Invoke("getProjectAvatar", New Object() {in0, in1})
        ' If the server returns a nil element, results(0) is Nothing and CType passes Nothing
        ' through, so callers must handle a missing avatar. A reply of another type throws
        ' InvalidCastException.
        Return CType(results(0),RemoteAvatar)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getProjectAvatarAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getProjectAvatarAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getProjectAvatarAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        ' Lazy initialization as in the other Async methods. Two threads racing here may each
        ' build a delegate, but both point to the same method, so either one works.
        If (Me.getProjectAvatarOperationCompleted Is Nothing) Then
            Me.getProjectAvatarOperationCompleted = AddressOf Me.OngetProjectAvatarOperationCompleted
        End If
        ' The argument array must match the blocking getProjectAvatar in order and count, because
        ' both paths send the same RPC message.
        Me.InvokeAsync("getProjectAvatar", New Object() {in0, in1}, Me.getProjectAvatarOperationCompleted, userState)
    End Sub
    
    Private Sub OngetProjectAvatarOperationCompleted(ByVal arg As Object)
        If (Not (Me.getProjectAvatarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Unlike the void callbacks, this wraps invokeArgs.Results in a typed args class so
            ' the handler can read the returned avatar, alongside the error and cancel state.
            RaiseEvent getProjectAvatarCompleted(Me, New getProjectAvatarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a scheme, a permission and an entity as serialized objects and returns a scheme
    ''' object. Each complex parameter is written out with all its fields by the SOAP serializer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function addPermissionTo(ByVal in0 As String, ByVal in1 As RemotePermissionScheme, ByVal in2 As RemotePermission, ByVal in3 As RemoteEntity) As <System.Xml.Serialization.SoapElementAttribute("addPermissionToReturn")> RemotePermissionScheme
        ' The four values are sent positionally. The scheme in in1 travels as a full object, so
        ' the server sees its state as it was when the call was made.
        Dim results() As Object = Me.Invoke("addPermissionTo", New Object() {in0, in1, in2, in3})
        Return CType(results(0),RemotePermissionScheme)
    End Function
    
    '''<remarks/>
    Public Overloads Sub addPermissionToAsync(ByVal in0 As String, ByVal in1 As RemotePermissionScheme, ByVal in2 As RemotePermission, ByVal in3 As RemoteEntity)
        Me.addPermissionToAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addPermissionToAsync(ByVal in0 As String, ByVal in1 As RemotePermissionScheme, ByVal in2 As RemotePermission, ByVal in3 As RemoteEntity, ByVal userState As Object)
        ' Same cached-delegate setup as the other operations. The field is per instance, so each
        ' client object builds its own delegate.
        If (Me.addPermissionToOperationCompleted Is Nothing) Then
            Me.addPermissionToOperationCompleted = AddressOf Me.OnaddPermissionToOperationCompleted
        End If
        ' Sends the same four positional arguments as the blocking form. The result reaches
        ' handlers through addPermissionToCompleted, not as a return value.
        Me.InvokeAsync("addPermissionTo", New Object() {in0, in1, in2, in3}, Me.addPermissionToOperationCompleted, userState)
    End Sub
    
    Private Sub OnaddPermissionToOperationCompleted(ByVal arg As Object)
        If (Not (Me.addPermissionToCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the returned scheme at index 0, which the typed args class exposes to
            ' handlers.
            RaiseEvent addPermissionToCompleted(Me, New addPermissionToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes two strings and returns a single RemoteIssue read from the getIssueByIdReturn element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getIssueById(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getIssueByIdReturn")> RemoteIssue
        Dim results() As Object = Me.Invoke("getIssueById", New Object() {in0, in1})
        ' A nil reply gives Nothing rather than an exception, so callers must test the result
        ' before using it.
        Return CType(results(0),RemoteIssue)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getIssueByIdAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getIssueByIdAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getIssueByIdAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getIssueByIdOperationCompleted Is Nothing) Then
            Me.getIssueByIdOperationCompleted = AddressOf Me.OngetIssueByIdOperationCompleted
        End If
        ' The callback field set just above is passed here. If it were still Nothing, no
        ' completion would ever reach the event.
        Me.InvokeAsync("getIssueById", New Object() {in0, in1}, Me.getIssueByIdOperationCompleted, userState)
    End Sub
    
    Private Sub OngetIssueByIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.getIssueByIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getIssueByIdCompleted(Me, New getIssueByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns an array type, so the whole list of worklogs arrives in one SOAP array element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getWorklogs(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getWorklogsReturn")> RemoteWorklog()
        Dim results() As Object = Me.Invoke("getWorklogs", New Object() {in0, in1})
        ' An empty list comes back as a zero-length array, while a nil reply gives Nothing.
        ' Callers iterating the result need to handle both.
        Return CType(results(0),RemoteWorklog())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getWorklogsAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getWorklogsAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getWorklogsAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getWorklogsOperationCompleted Is Nothing) Then
            Me.getWorklogsOperationCompleted = AddressOf Me.OngetWorklogsOperationCompleted
        End If
        ' The completion later raises getWorklogsCompleted with the array carried in Results(0).
        Me.InvokeAsync("getWorklogs", New Object() {in0, in1}, Me.getWorklogsOperationCompleted, userState)
    End Sub
    
    Private Sub OngetWorklogsOperationCompleted(ByVal arg As Object)
        If (Not (Me.getWorklogsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getWorklogsCompleted(Me, New getWorklogsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A Sub whose blocking call still waits for the server's reply. Success shows only as the
    ''' absence of an exception, because nothing is returned.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deleteGroup(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String)
        ' Three strings are sent in order. Invoke still reads and checks the response envelope, so
        ' a server fault surfaces as a SoapException here.
        Me.Invoke("deleteGroup", New Object() {in0, in1, in2})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deleteGroupAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String)
        Me.deleteGroupAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deleteGroupAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
        If (Me.deleteGroupOperationCompleted Is Nothing) Then
            Me.deleteGroupOperationCompleted = AddressOf Me.OndeleteGroupOperationCompleted
        End If
        Me.InvokeAsync("deleteGroup", New Object() {in0, in1, in2}, Me.deleteGroupOperationCompleted, userState)
    End Sub
    
    Private Sub OndeleteGroupOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Void operation, so the plain AsyncCompletedEventArgs is raised. Error is the only
            ' way a handler learns that the delete failed.
            RaiseEvent deleteGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a RemoteUser object and two strings. The whole user object is serialized into the
    ''' request, not just one identifier.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub setUserPassword(ByVal in0 As String, ByVal in1 As RemoteUser, ByVal in2 As String)
        ' Parameter order is in0, user object, then the final string. Swapping the two strings
        ' would send each value in the other's slot.
        Me.Invoke("setUserPassword", New Object() {in0, in1, in2})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub setUserPasswordAsync(ByVal in0 As String, ByVal in1 As RemoteUser, ByVal in2 As String)
        Me.setUserPasswordAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub setUserPasswordAsync(ByVal in0 As String, ByVal in1 As RemoteUser, ByVal in2 As String, ByVal userState As Object)
        If (Me.setUserPasswordOperationCompleted Is Nothing) Then
            Me.setUserPasswordOperationCompleted = AddressOf Me.OnsetUserPasswordOperationCompleted
        End If
        ' Runs in the background like the other Async forms. Any failure reaches only handlers of
        ' setUserPasswordCompleted, through Error.
        Me.InvokeAsync("setUserPassword", New Object() {in0, in1, in2}, Me.setUserPasswordOperationCompleted, userState)
    End Sub
    
    Private Sub OnsetUserPasswordOperationCompleted(ByVal arg As Object)
        If (Not (Me.setUserPasswordCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent setUserPasswordCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking two-argument call with no return value. Errors surface as exceptions from Invoke.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deleteUser(ByVal in0 As String, ByVal in1 As String)
        ' Both strings go positionally into the deleteUser RPC request.
        Me.Invoke("deleteUser", New Object() {in0, in1})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deleteUserAsync(ByVal in0 As String, ByVal in1 As String)
        Me.deleteUserAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deleteUserAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.deleteUserOperationCompleted Is Nothing) Then
            Me.deleteUserOperationCompleted = AddressOf Me.OndeleteUserOperationCompleted
        End If
        ' The same two arguments as the blocking form, plus a callback that raises
        ' deleteUserCompleted with no result payload.
        Me.InvokeAsync("deleteUser", New Object() {in0, in1}, Me.deleteUserOperationCompleted, userState)
    End Sub
    
    Private Sub OndeleteUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent deleteUserCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a single string and returns an array of filters from the getSavedFiltersReturn
    ''' element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getSavedFilters(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getSavedFiltersReturn")> RemoteFilter()
        Dim results() As Object = Me.Invoke("getSavedFilters", New Object() {in0})
        ' The cast requires the deserialized object to be a RemoteFilter array. A nil reply yields
        ' Nothing instead of an empty array.
        Return CType(results(0),RemoteFilter())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getSavedFiltersAsync(ByVal in0 As String)
        Me.getSavedFiltersAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getSavedFiltersAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getSavedFiltersOperationCompleted Is Nothing) Then
            Me.getSavedFiltersOperationCompleted = AddressOf Me.OngetSavedFiltersOperationCompleted
        End If
        ' One argument plus the cached callback. userState comes back unchanged in the completed
        ' event so a handler can match the reply to its request.
        Me.InvokeAsync("getSavedFilters", New Object() {in0}, Me.getSavedFiltersOperationCompleted, userState)
    End Sub
    
    Private Sub OngetSavedFiltersOperationCompleted(ByVal arg As Object)
        If (Not (Me.getSavedFiltersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args class carries Results, whose first element is the filter array.
            RaiseEvent getSavedFiltersCompleted(Me, New getSavedFiltersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Adds a version described by a RemoteVersion object and returns a RemoteVersion from the
    ''' reply. The returned object is a separate instance deserialized from the response, not the
    ''' in2 argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function addVersion(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteVersion) As <System.Xml.Serialization.SoapElementAttribute("addVersionReturn")> RemoteVersion
        Dim results() As Object = Me.Invoke("addVersion", New Object() {in0, in1, in2})
        ' Because the result is a new object, any fields the server fills in are found only on the
        ' return value, not on the in2 passed in.
        Return CType(results(0),RemoteVersion)
    End Function
    
    '''<remarks/>
    Public Overloads Sub addVersionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteVersion)
        Me.addVersionAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addVersionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteVersion, ByVal userState As Object)
        If (Me.addVersionOperationCompleted Is Nothing) Then
            Me.addVersionOperationCompleted = AddressOf Me.OnaddVersionOperationCompleted
        End If
        Me.InvokeAsync("addVersion", New Object() {in0, in1, in2}, Me.addVersionOperationCompleted, userState)
    End Sub
    
    Private Sub OnaddVersionOperationCompleted(ByVal arg As Object)
        If (Not (Me.addVersionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises addVersionCompleted with the reply's Results, so handlers get the returned
            ' version, not the one they sent.
            RaiseEvent addVersionCompleted(Me, New addVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns notification schemes as a RemoteScheme array. The element type here differs from the
    ''' permission-scheme calls below, which return RemotePermissionScheme.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getNotificationSchemes(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getNotificationSchemesReturn")> RemoteScheme()
        Dim results() As Object = Me.Invoke("getNotificationSchemes", New Object() {in0})
        ' Nil maps to Nothing, and a reply of the wrong type throws InvalidCastException.
        Return CType(results(0),RemoteScheme())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getNotificationSchemesAsync(ByVal in0 As String)
        Me.getNotificationSchemesAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getNotificationSchemesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getNotificationSchemesOperationCompleted Is Nothing) Then
            Me.getNotificationSchemesOperationCompleted = AddressOf Me.OngetNotificationSchemesOperationCompleted
        End If
        Me.InvokeAsync("getNotificationSchemes", New Object() {in0}, Me.getNotificationSchemesOperationCompleted, userState)
    End Sub
    
    Private Sub OngetNotificationSchemesOperationCompleted(ByVal arg As Object)
        If (Not (Me.getNotificationSchemesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getNotificationSchemesCompleted(Me, New getNotificationSchemesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the permission schemes as a RemotePermissionScheme array, the same element type that
    ''' addPermissionTo and deletePermissionFrom accept and return.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getPermissionSchemes(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getPermissionSchemesReturn")> RemotePermissionScheme()
        Dim results() As Object = Me.Invoke("getPermissionSchemes", New Object() {in0})
        ' The cast must name the array type exactly. A RemoteScheme array would fail this cast
        ' even when it holds compatible elements.
        Return CType(results(0),RemotePermissionScheme())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getPermissionSchemesAsync(ByVal in0 As String)
        Me.getPermissionSchemesAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getPermissionSchemesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getPermissionSchemesOperationCompleted Is Nothing) Then
            Me.getPermissionSchemesOperationCompleted = AddressOf Me.OngetPermissionSchemesOperationCompleted
        End If
        ' Follows the shared pattern: cached callback, one positional argument, and the caller's
        ' state passed through to the event.
        Me.InvokeAsync("getPermissionSchemes", New Object() {in0}, Me.getPermissionSchemesOperationCompleted, userState)
    End Sub
    
    Private Sub OngetPermissionSchemesOperationCompleted(ByVal arg As Object)
        If (Not (Me.getPermissionSchemesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getPermissionSchemesCompleted(Me, New getPermissionSchemesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Three strings in, one RemotePermissionScheme out, read from the createPermissionSchemeReturn
    ''' element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function createPermissionScheme(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("createPermissionSchemeReturn")> RemotePermissionScheme
        Dim results() As Object = Me.Invoke("createPermissionScheme", New Object() {in0, in1, in2})
        ' The returned scheme is the deserialized server reply and may be Nothing if the element
        ' is nil.
        Return CType(results(0),RemotePermissionScheme)
    End Function
    
    '''<remarks/>
    Public Overloads Sub createPermissionSchemeAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String)
        Me.createPermissionSchemeAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub createPermissionSchemeAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
        If (Me.createPermissionSchemeOperationCompleted Is Nothing) Then
            Me.createPermissionSchemeOperationCompleted = AddressOf Me.OncreatePermissionSchemeOperationCompleted
        End If
        ' The completion raises createPermissionSchemeCompleted, whose args expose the new scheme
        ' through Results.
        Me.InvokeAsync("createPermissionScheme", New Object() {in0, in1, in2}, Me.createPermissionSchemeOperationCompleted, userState)
    End Sub
    
    Private Sub OncreatePermissionSchemeOperationCompleted(ByVal arg As Object)
        If (Not (Me.createPermissionSchemeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent createPermissionSchemeCompleted(Me, New createPermissionSchemeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking void call. The delete counts as confirmed once Invoke returns without a
    ''' SoapException.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub deletePermissionScheme(ByVal in0 As String, ByVal in1 As String)
        ' Two strings sent positionally, and the reply is checked only for faults.
        Me.Invoke("deletePermissionScheme", New Object() {in0, in1})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deletePermissionSchemeAsync(ByVal in0 As String, ByVal in1 As String)
        Me.deletePermissionSchemeAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deletePermissionSchemeAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.deletePermissionSchemeOperationCompleted Is Nothing) Then
            Me.deletePermissionSchemeOperationCompleted = AddressOf Me.OndeletePermissionSchemeOperationCompleted
        End If
        Me.InvokeAsync("deletePermissionScheme", New Object() {in0, in1}, Me.deletePermissionSchemeOperationCompleted, userState)
    End Sub
    
    Private Sub OndeletePermissionSchemeOperationCompleted(ByVal arg As Object)
        If (Not (Me.deletePermissionSchemeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' No result is forwarded. Handlers check Error and Cancelled to learn the outcome of
            ' the delete.
            RaiseEvent deletePermissionSchemeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Mirrors addPermissionTo in parameter types and order and also returns the resulting scheme,
    ''' so the two can be used as a matched pair.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function deletePermissionFrom(ByVal in0 As String, ByVal in1 As RemotePermissionScheme, ByVal in2 As RemotePermission, ByVal in3 As RemoteEntity) As <System.Xml.Serialization.SoapElementAttribute("deletePermissionFromReturn")> RemotePermissionScheme
        ' The same positional layout as addPermissionTo: the string, then scheme, permission and
        ' entity. Changing the order here would send the objects in the wrong parameter slots.
        Dim results() As Object = Me.Invoke("deletePermissionFrom", New Object() {in0, in1, in2, in3})
        Return CType(results(0),RemotePermissionScheme)
    End Function
    
    '''<remarks/>
    Public Overloads Sub deletePermissionFromAsync(ByVal in0 As String, ByVal in1 As RemotePermissionScheme, ByVal in2 As RemotePermission, ByVal in3 As RemoteEntity)
        Me.deletePermissionFromAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deletePermissionFromAsync(ByVal in0 As String, ByVal in1 As RemotePermissionScheme, ByVal in2 As RemotePermission, ByVal in3 As RemoteEntity, ByVal userState As Object)
        If (Me.deletePermissionFromOperationCompleted Is Nothing) Then
            Me.deletePermissionFromOperationCompleted = AddressOf Me.OndeletePermissionFromOperationCompleted
        End If
        Me.InvokeAsync("deletePermissionFrom", New Object() {in0, in1, in2, in3}, Me.deletePermissionFromOperationCompleted, userState)
    End Sub
    
    Private Sub OndeletePermissionFromOperationCompleted(ByVal arg As Object)
        If (Not (Me.deletePermissionFromCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps Results in the typed args class so handlers can read the scheme returned after
            ' the removal.
            RaiseEvent deletePermissionFromCompleted(Me, New deletePermissionFromCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes one string and returns the full set of permissions as a RemotePermission array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getAllPermissions(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getAllPermissionsReturn")> RemotePermission()
        Dim results() As Object = Me.Invoke("getAllPermissions", New Object() {in0})
        ' A nil reply gives Nothing, and an empty server list gives a zero-length array.
        Return CType(results(0),RemotePermission())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getAllPermissionsAsync(ByVal in0 As String)
        ' Forwards Nothing as userState. Only one such call can then be told apart by its handler.
        Me.getAllPermissionsAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getAllPermissionsAsync(ByVal in0 As String, ByVal userState As Object)
        ' Creates the callback delegate on first use, in the same way as the other operations.
        If (Me.getAllPermissionsOperationCompleted Is Nothing) Then
            Me.getAllPermissionsOperationCompleted = AddressOf Me.OngetAllPermissionsOperationCompleted
        End If
        ' Starts the request and returns at once. The reply is delivered through the cached
        ' getAllPermissionsOperationCompleted delegate.
        Me.InvokeAsync("getAllPermissions", New Object() {in0}, Me.getAllPermissionsOperationCompleted, userState)
    End Sub
    
End Class
