' Turns ordinary method calls into SOAP RPC requests to a remote web service, covering versions,
' users, groups, filters, issues, attachments, fields, projects, components, issue types and
' project roles. Each operation has the same shape. A blocking method packs its arguments, in
' order, into an Object array for the base class Invoke and casts the first returned element. A
' pair of Async overloads instead goes through InvokeAsync with a per-operation callback delegate,
' which is created on first use and cached in a field. When a request finishes, that callback
' turns the base class's completion data into a per-operation event carrying the result, any
' error, the cancellation flag and the caller's userState.
Option Strict Off
Option Explicit On



Partial Public Class JiraSoapServiceService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub releaseVersionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteVersion, ByVal userState As Object)
        ' The completion delegate is built only on the first asynchronous releaseVersion call and
        ' kept in the releaseVersionOperationCompleted field, so later calls on the same instance
        ' reuse it instead of allocating a new one each time.
        If (Me.releaseVersionOperationCompleted Is Nothing) Then
            Me.releaseVersionOperationCompleted = AddressOf Me.OnreleaseVersionOperationCompleted
        End If
        ' InvokeAsync returns at once, and the answer arrives later through the callback. The
        ' three arguments are positional: slot n of the array feeds parameter n of the SOAP method
        ' named by the string, so the order must match that method's declaration. userState is
        ' handed back unchanged as UserState on the completion event.
        Me.InvokeAsync("releaseVersion", New Object() {in0, in1, in2}, Me.releaseVersionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the base class finishes an asynchronous releaseVersion request. The operation has
    ''' no return value, so the plain AsyncCompletedEventArgs is raised and invokeArgs.Results is
    ''' never read.
    ''' </summary>
    Private Sub OnreleaseVersionOperationCompleted(ByVal arg As Object)
        ' releaseVersionCompletedEvent is the hidden backing field VB creates for the
        ' releaseVersionCompleted event. It is Nothing while no handler is attached, and in that
        ' case the outcome, including any Error, is dropped without notice.
        If (Not (Me.releaseVersionCompletedEvent) Is Nothing) Then
            ' The parameter is typed Object only so the method fits the callback delegate. The
            ' base class passes its InvokeCompletedEventArgs through it, and the cast would throw
            ' InvalidCastException for any other object.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded rather than thrown, so a fault from the server
            ' reaches the caller only as a non-Nothing Error on the event args. Handlers must
            ' check it before assuming success.
            RaiseEvent releaseVersionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub archiveVersion(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As Boolean)
        ' Blocks until the response arrives, and Invoke raises a SOAP fault from the server as an
        ' exception here. With no return value the result array is discarded, so returning
        ' normally is the only success signal. in3 is serialized as an XML boolean.
        Me.Invoke("archiveVersion", New Object() {in0, in1, in2, in3})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub archiveVersionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As Boolean)
        ' Passing Nothing as userState means the event reports UserState as Nothing. Callers that
        ' start several archiveVersion calls at once then cannot tell the completions apart
        ' through that value.
        Me.archiveVersionAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub archiveVersionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As Boolean, ByVal userState As Object)
        If (Me.archiveVersionOperationCompleted Is Nothing) Then
            Me.archiveVersionOperationCompleted = AddressOf Me.OnarchiveVersionOperationCompleted
        End If
        ' Four values go out here, matching the four parameters of archiveVersion. The blocking
        ' and asynchronous paths each build their own array, so a parameter change must be made in
        ' both.
        Me.InvokeAsync("archiveVersion", New Object() {in0, in1, in2, in3}, Me.archiveVersionOperationCompleted, userState)
    End Sub
    
    Private Sub OnarchiveVersionOperationCompleted(ByVal arg As Object)
        If (Not (Me.archiveVersionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Same shape as the releaseVersion handler. With no result to carry, subscribers see
            ' only error, cancellation and state.
            RaiseEvent archiveVersionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function updateUser(ByVal in0 As String, ByVal in1 As RemoteUser) As <System.Xml.Serialization.SoapElementAttribute("updateUserReturn")> RemoteUser
        ' Invoke returns an Object array whose first element is the deserialized return value,
        ' read from the response element named updateUserReturn by the attribute on the return
        ' type. Only slot 0 is read.
        Dim results() As Object = Me.Invoke("updateUser", New Object() {in0, in1})
        ' If the server returns nil, results(0) is Nothing and CType yields Nothing instead of
        ' throwing, so callers can receive Nothing rather than a RemoteUser.
        Return CType(results(0),RemoteUser)
    End Function
    
    '''<remarks/>
    Public Overloads Sub updateUserAsync(ByVal in0 As String, ByVal in1 As RemoteUser)
        ' Convenience overload that forwards with userState Nothing, so every asynchronous call
        ' funnels through the three-argument version below.
        Me.updateUserAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub updateUserAsync(ByVal in0 As String, ByVal in1 As RemoteUser, ByVal userState As Object)
        If (Me.updateUserOperationCompleted Is Nothing) Then
            Me.updateUserOperationCompleted = AddressOf Me.OnupdateUserOperationCompleted
        End If
        ' Two arguments here, in the same order as the blocking updateUser call. Both paths reach
        ' the same SOAP operation.
        Me.InvokeAsync("updateUser", New Object() {in0, in1}, Me.updateUserOperationCompleted, userState)
    End Sub
    
    Private Sub OnupdateUserOperationCompleted(ByVal arg As Object)
        If (Not (Me.updateUserCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Unlike the void operations, the whole Results array is passed into
            ' updateUserCompletedEventArgs. That args class is where the returned user is read
            ' from on the asynchronous path.
            RaiseEvent updateUserCompleted(Me, New updateUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function updateGroup(ByVal in0 As String, ByVal in1 As RemoteGroup) As <System.Xml.Serialization.SoapElementAttribute("updateGroupReturn")> RemoteGroup
        ' The returned updateGroupReturn element is deserialized into a RemoteGroup before this
        ' method sees it. Invoke supplies the value, and this method only unwraps it.
        Dim results() As Object = Me.Invoke("updateGroup", New Object() {in0, in1})
        ' CType throws InvalidCastException if slot 0 holds anything other than a RemoteGroup or
        ' Nothing. A nil return passes through as Nothing.
        Return CType(results(0),RemoteGroup)
    End Function
    
    '''<remarks/>
    Public Overloads Sub updateGroupAsync(ByVal in0 As String, ByVal in1 As RemoteGroup)
        ' Forwards with userState Nothing to the overload that owns the delegate setup.
        Me.updateGroupAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub updateGroupAsync(ByVal in0 As String, ByVal in1 As RemoteGroup, ByVal userState As Object)
        If (Me.updateGroupOperationCompleted Is Nothing) Then
            Me.updateGroupOperationCompleted = AddressOf Me.OnupdateGroupOperationCompleted
        End If
        ' Both arguments travel as one Object array. A RemoteGroup argument is serialized as a
        ' SOAP-encoded structure, not as a reference.
        Me.InvokeAsync("updateGroup", New Object() {in0, in1}, Me.updateGroupOperationCompleted, userState)
    End Sub
    
    Private Sub OnupdateGroupOperationCompleted(ByVal arg As Object)
        If (Not (Me.updateGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap Results so the group returned by the server can be read in the
            ' handler. Error and Cancelled come along for the same checks as the other operations.
            RaiseEvent updateGroupCompleted(Me, New updateGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getFavouriteFilters(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getFavouriteFiltersReturn")> RemoteFilter()
        ' A single-argument call still passes an array, because Invoke always takes parameters
        ' positionally.
        Dim results() As Object = Me.Invoke("getFavouriteFilters", New Object() {in0})
        ' The cast targets an array type. A nil return gives Nothing, not a zero-length array, so
        ' callers that loop over the result should test for Nothing first.
        Return CType(results(0),RemoteFilter())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getFavouriteFiltersAsync(ByVal in0 As String)
        ' Forwards with userState Nothing.
        Me.getFavouriteFiltersAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getFavouriteFiltersAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getFavouriteFiltersOperationCompleted Is Nothing) Then
            Me.getFavouriteFiltersOperationCompleted = AddressOf Me.OngetFavouriteFiltersOperationCompleted
        End If
        ' Even with one parameter, the argument is wrapped in a one-element array to satisfy
        ' InvokeAsync's positional contract.
        Me.InvokeAsync("getFavouriteFilters", New Object() {in0}, Me.getFavouriteFiltersOperationCompleted, userState)
    End Sub
    
    Private Sub OngetFavouriteFiltersOperationCompleted(ByVal arg As Object)
        If (Not (Me.getFavouriteFiltersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' getFavouriteFiltersCompletedEventArgs receives the raw Results array, from which the
            ' filter array is taken.
            RaiseEvent getFavouriteFiltersCompleted(Me, New getFavouriteFiltersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function createIssueWithParentWithSecurityLevel(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As String, ByVal in3 As Long) As <System.Xml.Serialization.SoapElementAttribute("createIssueWithParentWithSecurityLevelReturn")> RemoteIssue
        ' in3 is a Long and is sent as a 64-bit integer. The four values go out strictly in the
        ' order in0, in1, in2, in3.
        Dim results() As Object = Me.Invoke("createIssueWithParentWithSecurityLevel", New Object() {in0, in1, in2, in3})
        ' The created issue, as returned by the server, comes back in slot 0. A nil reply casts to
        ' Nothing.
        Return CType(results(0),RemoteIssue)
    End Function
    
    '''<remarks/>
    Public Overloads Sub createIssueWithParentWithSecurityLevelAsync(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As String, ByVal in3 As Long)
        ' Forwards with userState Nothing, keeping the delegate caching in one place.
        Me.createIssueWithParentWithSecurityLevelAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub createIssueWithParentWithSecurityLevelAsync(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As String, ByVal in3 As Long, ByVal userState As Object)
        If (Me.createIssueWithParentWithSecurityLevelOperationCompleted Is Nothing) Then
            Me.createIssueWithParentWithSecurityLevelOperationCompleted = AddressOf Me.OncreateIssueWithParentWithSecurityLevelOperationCompleted
        End If
        ' The array order must match the blocking call's order. Swapping in0 and in2, both
        ' Strings, would still compile but send each value to the other parameter.
        Me.InvokeAsync("createIssueWithParentWithSecurityLevel", New Object() {in0, in1, in2, in3}, Me.createIssueWithParentWithSecurityLevelOperationCompleted, userState)
    End Sub
    
    Private Sub OncreateIssueWithParentWithSecurityLevelOperationCompleted(ByVal arg As Object)
        If (Not (Me.createIssueWithParentWithSecurityLevelCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed through so the event args can expose the created issue.
            RaiseEvent createIssueWithParentWithSecurityLevelCompleted(Me, New createIssueWithParentWithSecurityLevelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function addBase64EncodedAttachmentsToIssue(ByVal in0 As String, ByVal in1 As String, ByVal in2() As String, ByVal in3() As String) As <System.Xml.Serialization.SoapElementAttribute("addBase64EncodedAttachmentsToIssueReturn")> Boolean
        ' Both string arrays are passed through as given, with no length or content checks on this
        ' side, and serialized as SOAP-encoded arrays.
        Dim results() As Object = Me.Invoke("addBase64EncodedAttachmentsToIssue", New Object() {in0, in1, in2, in3})
        ' CType(Nothing, Boolean) is False in VB. A nil return value therefore reads the same as
        ' an explicit False from the server.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub addBase64EncodedAttachmentsToIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2() As String, ByVal in3() As String)
        ' Forwards with userState Nothing.
        Me.addBase64EncodedAttachmentsToIssueAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addBase64EncodedAttachmentsToIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2() As String, ByVal in3() As String, ByVal userState As Object)
        If (Me.addBase64EncodedAttachmentsToIssueOperationCompleted Is Nothing) Then
            Me.addBase64EncodedAttachmentsToIssueOperationCompleted = AddressOf Me.OnaddBase64EncodedAttachmentsToIssueOperationCompleted
        End If
        ' The same four-slot order as the blocking method. in2 and in3 keep their positions, so
        ' the server receives them in the same pairing.
        Me.InvokeAsync("addBase64EncodedAttachmentsToIssue", New Object() {in0, in1, in2, in3}, Me.addBase64EncodedAttachmentsToIssueOperationCompleted, userState)
    End Sub
    
    Private Sub OnaddBase64EncodedAttachmentsToIssueOperationCompleted(ByVal arg As Object)
        If (Not (Me.addBase64EncodedAttachmentsToIssueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean result stays inside Results here and is taken out by
            ' addBase64EncodedAttachmentsToIssueCompletedEventArgs.
            RaiseEvent addBase64EncodedAttachmentsToIssueCompleted(Me, New addBase64EncodedAttachmentsToIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getFieldsForEdit(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getFieldsForEditReturn")> RemoteField()
        ' Sends the two strings in0 and in1 and expects an array of RemoteField from
        ' getFieldsForEditReturn.
        Dim results() As Object = Me.Invoke("getFieldsForEdit", New Object() {in0, in1})
        ' A nil array return casts to Nothing.
        Return CType(results(0),RemoteField())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getFieldsForEditAsync(ByVal in0 As String, ByVal in1 As String)
        ' Forwards with userState Nothing.
        Me.getFieldsForEditAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getFieldsForEditAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getFieldsForEditOperationCompleted Is Nothing) Then
            Me.getFieldsForEditOperationCompleted = AddressOf Me.OngetFieldsForEditOperationCompleted
        End If
        Me.InvokeAsync("getFieldsForEdit", New Object() {in0, in1}, Me.getFieldsForEditOperationCompleted, userState)
    End Sub
    
    Private Sub OngetFieldsForEditOperationCompleted(ByVal arg As Object)
        If (Not (Me.getFieldsForEditCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The field array reaches subscribers through getFieldsForEditCompletedEventArgs,
            ' built from Results.
            RaiseEvent getFieldsForEditCompleted(Me, New getFieldsForEditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function createProject(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal in6 As RemotePermissionScheme, ByVal in7 As RemoteScheme, ByVal in8 As RemoteScheme) As <System.Xml.Serialization.SoapElementAttribute("createProjectReturn")> RemoteProject
        ' Nine arguments go out in declared order. in0 through in5 are all Strings, so a
        ' misordered edit compiles cleanly but assigns values to the wrong SOAP parameters.
        Dim results() As Object = Me.Invoke("createProject", New Object() {in0, in1, in2, in3, in4, in5, in6, in7, in8})
        ' The project returned by the server, as created there, is cast from slot 0 and comes back
        ' as Nothing on a nil reply.
        Return CType(results(0),RemoteProject)
    End Function
    
    '''<remarks/>
    Public Overloads Sub createProjectAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal in6 As RemotePermissionScheme, ByVal in7 As RemoteScheme, ByVal in8 As RemoteScheme)
        ' Forwards all nine values plus a Nothing userState.
        Me.createProjectAsync(in0, in1, in2, in3, in4, in5, in6, in7, in8, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub createProjectAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String, ByVal in5 As String, ByVal in6 As RemotePermissionScheme, ByVal in7 As RemoteScheme, ByVal in8 As RemoteScheme, ByVal userState As Object)
        If (Me.createProjectOperationCompleted Is Nothing) Then
            Me.createProjectOperationCompleted = AddressOf Me.OncreateProjectOperationCompleted
        End If
        ' This array must list the same nine values in the same order as the blocking
        ' createProject. The two arrays are written separately and must be kept in step by hand.
        Me.InvokeAsync("createProject", New Object() {in0, in1, in2, in3, in4, in5, in6, in7, in8}, Me.createProjectOperationCompleted, userState)
    End Sub
    
    Private Sub OncreateProjectOperationCompleted(ByVal arg As Object)
        If (Not (Me.createProjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' createProjectCompletedEventArgs receives Results, so the new project is available to
            ' the handler.
            RaiseEvent createProjectCompleted(Me, New createProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function updateProject(ByVal in0 As String, ByVal in1 As RemoteProject) As <System.Xml.Serialization.SoapElementAttribute("updateProjectReturn")> RemoteProject
        ' The project object in1 is serialized as a whole. The server's version of the project is
        ' returned from updateProjectReturn.
        Dim results() As Object = Me.Invoke("updateProject", New Object() {in0, in1})
        ' A nil reply casts to Nothing rather than raising an error.
        Return CType(results(0),RemoteProject)
    End Function
    
    '''<remarks/>
    Public Overloads Sub updateProjectAsync(ByVal in0 As String, ByVal in1 As RemoteProject)
        ' Forwards with userState Nothing.
        Me.updateProjectAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub updateProjectAsync(ByVal in0 As String, ByVal in1 As RemoteProject, ByVal userState As Object)
        If (Me.updateProjectOperationCompleted Is Nothing) Then
            Me.updateProjectOperationCompleted = AddressOf Me.OnupdateProjectOperationCompleted
        End If
        Me.InvokeAsync("updateProject", New Object() {in0, in1}, Me.updateProjectOperationCompleted, userState)
    End Sub
    
    Private Sub OnupdateProjectOperationCompleted(ByVal arg As Object)
        If (Not (Me.updateProjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is wrapped so handlers can read the updated project.
            RaiseEvent updateProjectCompleted(Me, New updateProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getProjectByKey(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getProjectByKeyReturn")> RemoteProject
        ' Both parameters are Strings, so in0 and in1 must not be swapped. Nothing in the types
        ' would catch it.
        Dim results() As Object = Me.Invoke("getProjectByKey", New Object() {in0, in1})
        ' Returns Nothing when the server replies with nil. A nil reply and a failure differ only
        ' in whether Invoke threw.
        Return CType(results(0),RemoteProject)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getProjectByKeyAsync(ByVal in0 As String, ByVal in1 As String)
        ' Forwards with userState Nothing.
        Me.getProjectByKeyAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getProjectByKeyAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getProjectByKeyOperationCompleted Is Nothing) Then
            Me.getProjectByKeyOperationCompleted = AddressOf Me.OngetProjectByKeyOperationCompleted
        End If
        Me.InvokeAsync("getProjectByKey", New Object() {in0, in1}, Me.getProjectByKeyOperationCompleted, userState)
    End Sub
    
    Private Sub OngetProjectByKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.getProjectByKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' getProjectByKeyCompletedEventArgs wraps Results, and the project is read from there.
            RaiseEvent getProjectByKeyCompleted(Me, New getProjectByKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getComponents(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getComponentsReturn")> RemoteComponent()
        ' Two Strings out, and an array of RemoteComponent back from getComponentsReturn.
        Dim results() As Object = Me.Invoke("getComponents", New Object() {in0, in1})
        ' A nil return gives Nothing, not an empty array.
        Return CType(results(0),RemoteComponent())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getComponentsAsync(ByVal in0 As String, ByVal in1 As String)
        ' Forwards with userState Nothing.
        Me.getComponentsAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getComponentsAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getComponentsOperationCompleted Is Nothing) Then
            Me.getComponentsOperationCompleted = AddressOf Me.OngetComponentsOperationCompleted
        End If
        Me.InvokeAsync("getComponents", New Object() {in0, in1}, Me.getComponentsOperationCompleted, userState)
    End Sub
    
    Private Sub OngetComponentsOperationCompleted(ByVal arg As Object)
        If (Not (Me.getComponentsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The component array travels to subscribers through getComponentsCompletedEventArgs.
            RaiseEvent getComponentsCompleted(Me, New getComponentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Sub removeAllRoleActorsByProject(ByVal in0 As String, ByVal in1 As RemoteProject)
        ' No return value, so Invoke's result array is ignored. Returning without an exception is
        ' the only sign that the server accepted the call.
        Me.Invoke("removeAllRoleActorsByProject", New Object() {in0, in1})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub removeAllRoleActorsByProjectAsync(ByVal in0 As String, ByVal in1 As RemoteProject)
        ' Forwards with userState Nothing.
        Me.removeAllRoleActorsByProjectAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub removeAllRoleActorsByProjectAsync(ByVal in0 As String, ByVal in1 As RemoteProject, ByVal userState As Object)
        If (Me.removeAllRoleActorsByProjectOperationCompleted Is Nothing) Then
            Me.removeAllRoleActorsByProjectOperationCompleted = AddressOf Me.OnremoveAllRoleActorsByProjectOperationCompleted
        End If
        ' Sends in0 and the RemoteProject in1 in declared order. in1 is serialized by value.
        Me.InvokeAsync("removeAllRoleActorsByProject", New Object() {in0, in1}, Me.removeAllRoleActorsByProjectOperationCompleted, userState)
    End Sub
    
    Private Sub OnremoveAllRoleActorsByProjectOperationCompleted(ByVal arg As Object)
        If (Not (Me.removeAllRoleActorsByProjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Because the operation is void, the plain AsyncCompletedEventArgs is raised, carrying
            ' only Error, Cancelled and UserState.
            RaiseEvent removeAllRoleActorsByProjectCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getSubTaskIssueTypes(ByVal in0 As String) As <System.Xml.Serialization.SoapElementAttribute("getSubTaskIssueTypesReturn")> RemoteIssueType()
        ' Takes only the leading string argument and returns an array of RemoteIssueType.
        Dim results() As Object = Me.Invoke("getSubTaskIssueTypes", New Object() {in0})
        ' A nil return casts to Nothing rather than an empty array.
        Return CType(results(0),RemoteIssueType())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getSubTaskIssueTypesAsync(ByVal in0 As String)
        ' Forwards with userState Nothing.
        Me.getSubTaskIssueTypesAsync(in0, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getSubTaskIssueTypesAsync(ByVal in0 As String, ByVal userState As Object)
        If (Me.getSubTaskIssueTypesOperationCompleted Is Nothing) Then
            Me.getSubTaskIssueTypesOperationCompleted = AddressOf Me.OngetSubTaskIssueTypesOperationCompleted
        End If
        Me.InvokeAsync("getSubTaskIssueTypes", New Object() {in0}, Me.getSubTaskIssueTypesOperationCompleted, userState)
    End Sub
    
    Private Sub OngetSubTaskIssueTypesOperationCompleted(ByVal arg As Object)
        If (Not (Me.getSubTaskIssueTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' getSubTaskIssueTypesCompletedEventArgs receives Results, from which the type array
            ' is read.
            RaiseEvent getSubTaskIssueTypesCompleted(Me, New getSubTaskIssueTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getIssueTypesForProject(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getIssueTypesForProjectReturn")> RemoteIssueType()
        ' Same return type as getSubTaskIssueTypes, but this operation takes an extra string in1
        ' sent second.
        Dim results() As Object = Me.Invoke("getIssueTypesForProject", New Object() {in0, in1})
        ' A nil return gives Nothing.
        Return CType(results(0),RemoteIssueType())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getIssueTypesForProjectAsync(ByVal in0 As String, ByVal in1 As String)
        ' Forwards with userState Nothing.
        Me.getIssueTypesForProjectAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getIssueTypesForProjectAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getIssueTypesForProjectOperationCompleted Is Nothing) Then
            Me.getIssueTypesForProjectOperationCompleted = AddressOf Me.OngetIssueTypesForProjectOperationCompleted
        End If
        Me.InvokeAsync("getIssueTypesForProject", New Object() {in0, in1}, Me.getIssueTypesForProjectOperationCompleted, userState)
    End Sub
    
    Private Sub OngetIssueTypesForProjectOperationCompleted(ByVal arg As Object)
        If (Not (Me.getIssueTypesForProjectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results reaches subscribers through getIssueTypesForProjectCompletedEventArgs.
            RaiseEvent getIssueTypesForProjectCompleted(Me, New getIssueTypesForProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://jira-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getProjectRoleActors(ByVal in0 As String, ByVal in1 As RemoteProjectRole, ByVal in2 As RemoteProject) As <System.Xml.Serialization.SoapElementAttribute("getProjectRoleActorsReturn")> RemoteProjectRoleActors
        ' The role and the project are both serialized by value in the order in1, in2. The reply
        ' is read from getProjectRoleActorsReturn.
        Dim results() As Object = Me.Invoke("getProjectRoleActors", New Object() {in0, in1, in2})
        ' CType yields Nothing for a nil reply and throws InvalidCastException for any value that
        ' is not a RemoteProjectRoleActors.
        Return CType(results(0),RemoteProjectRoleActors)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getProjectRoleActorsAsync(ByVal in0 As String, ByVal in1 As RemoteProjectRole, ByVal in2 As RemoteProject)
        ' Like the other short overloads, this calls the overload that takes userState and passes
        ' Nothing, so the completion event will report UserState as Nothing.
        Me.getProjectRoleActorsAsync(in0, in1, in2, Nothing)
    End Sub
    
End Class
