' Exposes a set of remote SOAP operations as methods of a SoapHttpClientProtocol proxy: creating
' an issue with a Long argument, comment and worklog permission checks, workflow fields and
' actions, attachments, resolution dates and adding worklogs. Each operation has a blocking
' function that passes its arguments to Invoke and casts the first value returned. It also has
' Async overloads that start the same operation through InvokeAsync. On the first async call, each
' operation stores a completion callback in its own field and reuses it afterwards. That callback
' converts the framework's InvokeCompletedEventArgs into the operation's typed event args and
' raises its Completed event. Option Strict Off allows implicit narrowing conversions and late
' binding throughout the file.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class JiraSoapServiceService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs as the SendOrPostCallback when an asynchronous getAllPermissions call finishes. arg is
    ''' typed Object only because of the delegate's signature. The CType throws InvalidCastException
    ''' if this method receives anything other than InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OngetAllPermissionsOperationCompleted(ByVal arg As Object)
        ' getAllPermissionsCompletedEvent is the hidden delegate field VB creates for the event.
        ' Testing it first skips building the typed args when no handler is attached.
        If (Not (Me.getAllPermissionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded as the raw object array from the response. Error and Cancelled
            ' are passed through unchanged, so a handler should check them before trusting any
            ' result.
            RaiseEvent getAllPermissionsCompleted(Me, New getAllPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function createIssueWithSecurityLevel(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As Long) As <System.Xml.Serialization.SoapElementAttribute("createIssueWithSecurityLevelReturn")> RemoteIssue
        ' Invoke finds this method's metadata by the name given here. It serializes the three
        ' arguments in order as an RPC request under the SoapRpcMethod attribute, then blocks
        ' until the response arrives. A SOAP fault surfaces as a SoapException, not as a return
        ' value. The string must stay equal to the method's own name, or Invoke cannot find the
        ' method.
        Dim results() As Object = Me.Invoke("createIssueWithSecurityLevel", New Object() {in0, in1, in2})
        ' results(0) is the deserialized createIssueWithSecurityLevelReturn element. It is a new
        ' RemoteIssue built from the response, not in1, so any values the server sets appear only
        ' in this returned object.
        Return CType(results(0),RemoteIssue)
    End Function
    
    '''<remarks/>
    Public Overloads Sub createIssueWithSecurityLevelAsync(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As Long)
        ' Passes Nothing as userState. Every call made through this overload therefore reports the
        ' same UserState in its completed event and cannot be told apart from other such calls by
        ' that value.
        Me.createIssueWithSecurityLevelAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub createIssueWithSecurityLevelAsync(ByVal in0 As String, ByVal in1 As RemoteIssue, ByVal in2 As Long, ByVal userState As Object)
        ' The callback delegate is created on the first asynchronous call and reused for every
        ' later one, including calls that overlap. Only userState distinguishes concurrent
        ' completions.
        If (Me.createIssueWithSecurityLevelOperationCompleted Is Nothing) Then
            Me.createIssueWithSecurityLevelOperationCompleted = AddressOf Me.OncreateIssueWithSecurityLevelOperationCompleted
        End If
        ' InvokeAsync returns at once while the HTTP exchange runs in the background. Completion
        ' is posted through the synchronization context captured here, so in a UI application the
        ' Completed event fires on the thread that started the call.
        Me.InvokeAsync("createIssueWithSecurityLevel", New Object() {in0, in1, in2}, Me.createIssueWithSecurityLevelOperationCompleted, userState)
    End Sub
    
    Private Sub OncreateIssueWithSecurityLevelOperationCompleted(ByVal arg As Object)
        ' The subscriber check runs at completion time, not when the call starts. A handler
        ' attached after the Async call but before it finishes still receives the result. With no
        ' handler attached, the outcome, including any error, is dropped.
        If (Not (Me.createIssueWithSecurityLevelCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed args from the same four values the framework supplied. No result is
            ' read here, so a failed or cancelled call reaches the handler without raising an
            ' exception in this callback.
            RaiseEvent createIssueWithSecurityLevelCompleted(Me, New createIssueWithSecurityLevelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function hasPermissionToEditComment(ByVal in0 As String, ByVal in1 As RemoteComment) As <System.Xml.Serialization.SoapElementAttribute("hasPermissionToEditCommentReturn")> Boolean
        ' in1 is sent as a SOAP-encoded RemoteComment object, so its serializable public members
        ' are what reach the server. The answer comes back as a single Boolean element.
        Dim results() As Object = Me.Invoke("hasPermissionToEditComment", New Object() {in0, in1})
        ' If results(0) were Nothing, CType to Boolean would yield False, so a missing value would
        ' read the same as a denial.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToEditCommentAsync(ByVal in0 As String, ByVal in1 As RemoteComment)
        ' Same request as the three-argument overload, but without a userState to tell this call
        ' apart in the completed event.
        Me.hasPermissionToEditCommentAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToEditCommentAsync(ByVal in0 As String, ByVal in1 As RemoteComment, ByVal userState As Object)
        ' Concurrent permission checks share this single callback. Passing a distinct userState to
        ' each lets the handler match a completion to its request and lets CancelAsync(userState)
        ' target one call.
        If (Me.hasPermissionToEditCommentOperationCompleted Is Nothing) Then
            Me.hasPermissionToEditCommentOperationCompleted = AddressOf Me.OnhasPermissionToEditCommentOperationCompleted
        End If
        ' The argument order here must match the parameter order of hasPermissionToEditComment,
        ' because the request is built from the metadata of that method.
        Me.InvokeAsync("hasPermissionToEditComment", New Object() {in0, in1}, Me.hasPermissionToEditCommentOperationCompleted, userState)
    End Sub
    
    Private Sub OnhasPermissionToEditCommentOperationCompleted(ByVal arg As Object)
        If (Not (Me.hasPermissionToEditCommentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap the response array. The Boolean answer is only meaningful when
            ' Error is Nothing and Cancelled is False.
            RaiseEvent hasPermissionToEditCommentCompleted(Me, New hasPermissionToEditCommentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getFieldsForAction(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String) As <System.Xml.Serialization.SoapElementAttribute("getFieldsForActionReturn")> RemoteField()
        ' Three strings are serialized positionally. Invoke attaches no meaning to them beyond
        ' their order, so swapping two arguments still produces a well-formed request.
        Dim results() As Object = Me.Invoke("getFieldsForAction", New Object() {in0, in1, in2})
        ' CType on a Nothing element yields Nothing rather than an empty array, so any loop over
        ' the returned fields needs a null check first.
        Return CType(results(0),RemoteField())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getFieldsForActionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String)
        ' Delegates to the four-argument overload with Nothing as userState.
        Me.getFieldsForActionAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getFieldsForActionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal userState As Object)
        If (Me.getFieldsForActionOperationCompleted Is Nothing) Then
            Me.getFieldsForActionOperationCompleted = AddressOf Me.OngetFieldsForActionOperationCompleted
        End If
        ' Runs the same remote operation as getFieldsForAction through InvokeAsync, using the
        ' cached callback as the completion target.
        Me.InvokeAsync("getFieldsForAction", New Object() {in0, in1, in2}, Me.getFieldsForActionOperationCompleted, userState)
    End Sub
    
    Private Sub OngetFieldsForActionOperationCompleted(ByVal arg As Object)
        If (Not (Me.getFieldsForActionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the raw Results array inside the typed args; any conversion to
            ' RemoteField() happens in that args type, not here.
            RaiseEvent getFieldsForActionCompleted(Me, New getFieldsForActionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function progressWorkflowAction(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3() As RemoteFieldValue) As <System.Xml.Serialization.SoapElementAttribute("progressWorkflowActionReturn")> RemoteIssue
        ' in3 is sent as a SOAP-encoded array of RemoteFieldValue. Nothing and an empty array are
        ' written differently in the request, so the server can distinguish them.
        Dim results() As Object = Me.Invoke("progressWorkflowAction", New Object() {in0, in1, in2, in3})
        ' Returns the RemoteIssue from the progressWorkflowActionReturn element, deserialized from
        ' the response rather than taken from any argument.
        Return CType(results(0),RemoteIssue)
    End Function
    
    '''<remarks/>
    Public Overloads Sub progressWorkflowActionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3() As RemoteFieldValue)
        ' Supplies Nothing as userState and otherwise passes all four arguments through in the
        ' same order.
        Me.progressWorkflowActionAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub progressWorkflowActionAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3() As RemoteFieldValue, ByVal userState As Object)
        ' The field is checked only for Nothing. Once assigned, it keeps pointing at
        ' OnprogressWorkflowActionOperationCompleted for the lifetime of this proxy instance.
        If (Me.progressWorkflowActionOperationCompleted Is Nothing) Then
            Me.progressWorkflowActionOperationCompleted = AddressOf Me.OnprogressWorkflowActionOperationCompleted
        End If
        ' The object array must list the arguments in the same order as the parameters of
        ' progressWorkflowAction, because Invoke matches positions to that method's parameters.
        Me.InvokeAsync("progressWorkflowAction", New Object() {in0, in1, in2, in3}, Me.progressWorkflowActionOperationCompleted, userState)
    End Sub
    
    Private Sub OnprogressWorkflowActionOperationCompleted(ByVal arg As Object)
        If (Not (Me.progressWorkflowActionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised only when a handler exists. Any SoapException from the server arrives here as
            ' invokeArgs.Error instead of being thrown.
            RaiseEvent progressWorkflowActionCompleted(Me, New progressWorkflowActionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function addAttachmentsToIssue(ByVal in0 As String, ByVal in1 As String, ByVal in2() As String, ByVal in3() As SByte) As <System.Xml.Serialization.SoapElementAttribute("addAttachmentsToIssueReturn")> Boolean
        ' in3 is an SByte array. XmlSerializer writes sbyte arrays as SOAP-encoded arrays of
        ' individual items rather than as base64, so request size grows with every value. Data
        ' held as Byte() must be reinterpreted bit for bit: a byte of 200 becomes -56, whereas a
        ' checked conversion of 200 to SByte overflows.
        Dim results() As Object = Me.Invoke("addAttachmentsToIssue", New Object() {in0, in1, in2, in3})
        ' The Boolean reply is the only success signal this method returns. A SOAP fault is thrown
        ' as an exception rather than producing False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub addAttachmentsToIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2() As String, ByVal in3() As SByte)
        ' Passes the string array and the SByte payload unchanged to the overload that takes a
        ' userState.
        Me.addAttachmentsToIssueAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addAttachmentsToIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2() As String, ByVal in3() As SByte, ByVal userState As Object)
        ' The attachment upload shares the cached-callback scheme of the other operations. The
        ' delegate is built once per proxy instance.
        If (Me.addAttachmentsToIssueOperationCompleted Is Nothing) Then
            Me.addAttachmentsToIssueOperationCompleted = AddressOf Me.OnaddAttachmentsToIssueOperationCompleted
        End If
        ' The whole payload is part of the argument array handed to InvokeAsync. The request is
        ' sent in the background, so the caller should not change the arrays before the completion
        ' event fires.
        Me.InvokeAsync("addAttachmentsToIssue", New Object() {in0, in1, in2, in3}, Me.addAttachmentsToIssueOperationCompleted, userState)
    End Sub
    
    Private Sub OnaddAttachmentsToIssueOperationCompleted(ByVal arg As Object)
        If (Not (Me.addAttachmentsToIssueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Completion of an upload only reports the Boolean reply and status. Progress is not
            ' exposed through this event.
            RaiseEvent addAttachmentsToIssueCompleted(Me, New addAttachmentsToIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getAttachmentsFromIssue(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getAttachmentsFromIssueReturn")> RemoteAttachment()
        ' Two strings go out as positional RPC parameters. The reply is a SOAP-encoded array of
        ' RemoteAttachment.
        Dim results() As Object = Me.Invoke("getAttachmentsFromIssue", New Object() {in0, in1})
        ' A Nothing reply stays Nothing after the CType, so callers should test it before reading
        ' Length.
        Return CType(results(0),RemoteAttachment())
    End Function
    
    '''<remarks/>
    Public Overloads Sub getAttachmentsFromIssueAsync(ByVal in0 As String, ByVal in1 As String)
        ' Forwards with Nothing as userState.
        Me.getAttachmentsFromIssueAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getAttachmentsFromIssueAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getAttachmentsFromIssueOperationCompleted Is Nothing) Then
            Me.getAttachmentsFromIssueOperationCompleted = AddressOf Me.OngetAttachmentsFromIssueOperationCompleted
        End If
        ' Completion is reported through OngetAttachmentsFromIssueOperationCompleted, which raises
        ' getAttachmentsFromIssueCompleted.
        Me.InvokeAsync("getAttachmentsFromIssue", New Object() {in0, in1}, Me.getAttachmentsFromIssueOperationCompleted, userState)
    End Sub
    
    Private Sub OngetAttachmentsFromIssueOperationCompleted(ByVal arg As Object)
        If (Not (Me.getAttachmentsFromIssueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getAttachmentsFromIssueCompleted(Me, New getAttachmentsFromIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function hasPermissionToCreateWorklog(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("hasPermissionToCreateWorklogReturn")> Boolean
        ' Asks the server a yes/no question and returns only the answer. No worklog is created by
        ' this call.
        Dim results() As Object = Me.Invoke("hasPermissionToCreateWorklog", New Object() {in0, in1})
        ' As with the other Boolean results, a Nothing element would convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToCreateWorklogAsync(ByVal in0 As String, ByVal in1 As String)
        Me.hasPermissionToCreateWorklogAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToCreateWorklogAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.hasPermissionToCreateWorklogOperationCompleted Is Nothing) Then
            Me.hasPermissionToCreateWorklogOperationCompleted = AddressOf Me.OnhasPermissionToCreateWorklogOperationCompleted
        End If
        ' Runs the create-worklog permission check asynchronously. The result reaches callers only
        ' through hasPermissionToCreateWorklogCompleted.
        Me.InvokeAsync("hasPermissionToCreateWorklog", New Object() {in0, in1}, Me.hasPermissionToCreateWorklogOperationCompleted, userState)
    End Sub
    
    Private Sub OnhasPermissionToCreateWorklogOperationCompleted(ByVal arg As Object)
        If (Not (Me.hasPermissionToCreateWorklogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent hasPermissionToCreateWorklogCompleted(Me, New hasPermissionToCreateWorklogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function hasPermissionToDeleteWorklog(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("hasPermissionToDeleteWorklogReturn")> Boolean
        ' Same two-string shape as the create and update checks. Only the operation name in the
        ' request differs.
        Dim results() As Object = Me.Invoke("hasPermissionToDeleteWorklog", New Object() {in0, in1})
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToDeleteWorklogAsync(ByVal in0 As String, ByVal in1 As String)
        Me.hasPermissionToDeleteWorklogAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToDeleteWorklogAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.hasPermissionToDeleteWorklogOperationCompleted Is Nothing) Then
            Me.hasPermissionToDeleteWorklogOperationCompleted = AddressOf Me.OnhasPermissionToDeleteWorklogOperationCompleted
        End If
        ' The operation name string selects both the wire operation and the method metadata used
        ' for serialization, so it must match hasPermissionToDeleteWorklog exactly.
        Me.InvokeAsync("hasPermissionToDeleteWorklog", New Object() {in0, in1}, Me.hasPermissionToDeleteWorklogOperationCompleted, userState)
    End Sub
    
    Private Sub OnhasPermissionToDeleteWorklogOperationCompleted(ByVal arg As Object)
        If (Not (Me.hasPermissionToDeleteWorklogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent hasPermissionToDeleteWorklogCompleted(Me, New hasPermissionToDeleteWorklogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function hasPermissionToUpdateWorklog(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("hasPermissionToUpdateWorklogReturn")> Boolean
        ' Returns the server's answer for the update permission check. Like the sibling checks, it
        ' takes two strings and returns a Boolean.
        Dim results() As Object = Me.Invoke("hasPermissionToUpdateWorklog", New Object() {in0, in1})
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToUpdateWorklogAsync(ByVal in0 As String, ByVal in1 As String)
        Me.hasPermissionToUpdateWorklogAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub hasPermissionToUpdateWorklogAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.hasPermissionToUpdateWorklogOperationCompleted Is Nothing) Then
            Me.hasPermissionToUpdateWorklogOperationCompleted = AddressOf Me.OnhasPermissionToUpdateWorklogOperationCompleted
        End If
        ' Uses the lazily cached callback, so repeated update-permission checks allocate no new
        ' delegate.
        Me.InvokeAsync("hasPermissionToUpdateWorklog", New Object() {in0, in1}, Me.hasPermissionToUpdateWorklogOperationCompleted, userState)
    End Sub
    
    Private Sub OnhasPermissionToUpdateWorklogOperationCompleted(ByVal arg As Object)
        If (Not (Me.hasPermissionToUpdateWorklogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent hasPermissionToUpdateWorklogCompleted(Me, New hasPermissionToUpdateWorklogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getResolutionDateByKey(ByVal in0 As String, ByVal in1 As String) As <System.Xml.Serialization.SoapElementAttribute("getResolutionDateByKeyReturn")> Date
        ' The reply is a SOAP dateTime deserialized into a Date.
        Dim results() As Object = Me.Invoke("getResolutionDateByKey", New Object() {in0, in1})
        ' If results(0) were Nothing, CType to Date would yield Date.MinValue rather than Nothing,
        ' so a missing date can only be detected by comparing against that value.
        Return CType(results(0),Date)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getResolutionDateByKeyAsync(ByVal in0 As String, ByVal in1 As String)
        Me.getResolutionDateByKeyAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getResolutionDateByKeyAsync(ByVal in0 As String, ByVal in1 As String, ByVal userState As Object)
        If (Me.getResolutionDateByKeyOperationCompleted Is Nothing) Then
            Me.getResolutionDateByKeyOperationCompleted = AddressOf Me.OngetResolutionDateByKeyOperationCompleted
        End If
        Me.InvokeAsync("getResolutionDateByKey", New Object() {in0, in1}, Me.getResolutionDateByKeyOperationCompleted, userState)
    End Sub
    
    Private Sub OngetResolutionDateByKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.getResolutionDateByKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getResolutionDateByKeyCompleted(Me, New getResolutionDateByKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function getResolutionDateById(ByVal in0 As String, ByVal in1 As Long) As <System.Xml.Serialization.SoapElementAttribute("getResolutionDateByIdReturn")> Date
        ' Matches getResolutionDateByKey, except that in1 is a Long. SOAP RPC operations are
        ' matched by element name, so the string and Long variants need separate operation names
        ' rather than VB overloads.
        Dim results() As Object = Me.Invoke("getResolutionDateById", New Object() {in0, in1})
        ' Same Date conversion as the key-based variant, including the Date.MinValue result for a
        ' Nothing element.
        Return CType(results(0),Date)
    End Function
    
    '''<remarks/>
    Public Overloads Sub getResolutionDateByIdAsync(ByVal in0 As String, ByVal in1 As Long)
        Me.getResolutionDateByIdAsync(in0, in1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub getResolutionDateByIdAsync(ByVal in0 As String, ByVal in1 As Long, ByVal userState As Object)
        If (Me.getResolutionDateByIdOperationCompleted Is Nothing) Then
            Me.getResolutionDateByIdOperationCompleted = AddressOf Me.OngetResolutionDateByIdOperationCompleted
        End If
        ' Both resolution-date operations complete on their own callbacks and events, so a handler
        ' on one never sees results from the other.
        Me.InvokeAsync("getResolutionDateById", New Object() {in0, in1}, Me.getResolutionDateByIdOperationCompleted, userState)
    End Sub
    
    Private Sub OngetResolutionDateByIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.getResolutionDateByIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getResolutionDateByIdCompleted(Me, New getResolutionDateByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function addWorklogWithNewRemainingEstimate(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog, ByVal in3 As String) As <System.Xml.Serialization.SoapElementAttribute("addWorklogWithNewRemainingEstimateReturn")> RemoteWorklog
        ' in3 is a String sent alongside the RemoteWorklog. This proxy passes it through without
        ' checking its content, so any format rules are enforced only by the server.
        Dim results() As Object = Me.Invoke("addWorklogWithNewRemainingEstimate", New Object() {in0, in1, in2, in3})
        ' Returns the RemoteWorklog from the response. It is separate from in2, so values the
        ' server assigns must be read from this result.
        Return CType(results(0),RemoteWorklog)
    End Function
    
    '''<remarks/>
    Public Overloads Sub addWorklogWithNewRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog, ByVal in3 As String)
        ' Supplies Nothing as userState to the five-argument overload.
        Me.addWorklogWithNewRemainingEstimateAsync(in0, in1, in2, in3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addWorklogWithNewRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog, ByVal in3 As String, ByVal userState As Object)
        If (Me.addWorklogWithNewRemainingEstimateOperationCompleted Is Nothing) Then
            Me.addWorklogWithNewRemainingEstimateOperationCompleted = AddressOf Me.OnaddWorklogWithNewRemainingEstimateOperationCompleted
        End If
        ' The request carries four positional arguments, matching the synchronous method's
        ' parameter list in order.
        Me.InvokeAsync("addWorklogWithNewRemainingEstimate", New Object() {in0, in1, in2, in3}, Me.addWorklogWithNewRemainingEstimateOperationCompleted, userState)
    End Sub
    
    Private Sub OnaddWorklogWithNewRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.addWorklogWithNewRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the typed completed event with the framework's results, error, cancel flag
            ' and user state.
            RaiseEvent addWorklogWithNewRemainingEstimateCompleted(Me, New addWorklogWithNewRemainingEstimateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function addWorklogAndAutoAdjustRemainingEstimate(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog) As <System.Xml.Serialization.SoapElementAttribute("addWorklogAndAutoAdjustRemainingEstimateReturn")> RemoteWorklog
        ' Takes no string after the RemoteWorklog. Apart from that missing argument and the
        ' operation name, the request has the same shape as addWorklogWithNewRemainingEstimate.
        Dim results() As Object = Me.Invoke("addWorklogAndAutoAdjustRemainingEstimate", New Object() {in0, in1, in2})
        ' Casts the addWorklogAndAutoAdjustRemainingEstimateReturn element to RemoteWorklog. A
        ' Nothing element stays Nothing.
        Return CType(results(0),RemoteWorklog)
    End Function
    
    '''<remarks/>
    Public Overloads Sub addWorklogAndAutoAdjustRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog)
        Me.addWorklogAndAutoAdjustRemainingEstimateAsync(in0, in1, in2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub addWorklogAndAutoAdjustRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog, ByVal userState As Object)
        If (Me.addWorklogAndAutoAdjustRemainingEstimateOperationCompleted Is Nothing) Then
            Me.addWorklogAndAutoAdjustRemainingEstimateOperationCompleted = AddressOf Me.OnaddWorklogAndAutoAdjustRemainingEstimateOperationCompleted
        End If
        ' Starts the auto-adjust variant in the background. Its completion is kept apart from the
        ' other worklog operations by using a separate callback field and event.
        Me.InvokeAsync("addWorklogAndAutoAdjustRemainingEstimate", New Object() {in0, in1, in2}, Me.addWorklogAndAutoAdjustRemainingEstimateOperationCompleted, userState)
    End Sub
    
    Private Sub OnaddWorklogAndAutoAdjustRemainingEstimateOperationCompleted(ByVal arg As Object)
        If (Not (Me.addWorklogAndAutoAdjustRemainingEstimateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only fires when addWorklogAndAutoAdjustRemainingEstimateCompleted has a handler at
            ' the moment the call completes.
            RaiseEvent addWorklogAndAutoAdjustRemainingEstimateCompleted(Me, New addWorklogAndAutoAdjustRemainingEstimateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://soap.rpc.jira.atlassian.com", ResponseNamespace:="http://tracker-host.example:8080/rpc/soap/jirasoapservice-v2")>  _
    Public Function addWorklogAndRetainRemainingEstimate(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog) As <System.Xml.Serialization.SoapElementAttribute("addWorklogAndRetainRemainingEstimateReturn")> RemoteWorklog
        ' Sends the same three arguments as the auto-adjust variant under a different operation
        ' name.
        Dim results() As Object = Me.Invoke("addWorklogAndRetainRemainingEstimate", New Object() {in0, in1, in2})
        ' Returns the RemoteWorklog deserialized from the response, not the in2 object passed in.
        Return CType(results(0),RemoteWorklog)
    End Function
    
    '''<remarks/>
    Public Overloads Sub addWorklogAndRetainRemainingEstimateAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As RemoteWorklog)
        ' Forwards with Nothing as userState to the overload that takes one, which starts the
        ' InvokeAsync call.
        Me.addWorklogAndRetainRemainingEstimateAsync(in0, in1, in2, Nothing)
    End Sub
    
End Class
