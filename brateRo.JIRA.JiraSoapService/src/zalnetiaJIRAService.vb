' Declares the callback signatures and completion-argument classes used when remote web-service
' operations run asynchronously. Each delegate receives the sender and an argument object.
' Operations that return nothing use the plain AsyncCompletedEventArgs, and operations that return
' data use one of the subclasses below. Each subclass receives the raw results array, the
' exception, the cancellation flag and the caller's state through its Friend constructor. It
' passes the last three to the base class and keeps the array. Its Result property rethrows any
' failure or cancellation first, and only then casts the first array element to the operation's
' return type.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createIssueCompletedEventHandler(ByVal sender As Object, ByVal e As createIssueCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub editCommentCompletedEventHandler(ByVal sender As Object, ByVal e As editCommentCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getFieldsForEditCompletedEventHandler(ByVal sender As Object, ByVal e As getFieldsForEditCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createProjectCompletedEventHandler(ByVal sender As Object, ByVal e As createProjectCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectByKeyCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectByKeyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getComponentsCompletedEventHandler(ByVal sender As Object, ByVal e As getComponentsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssueTypesForProjectCompletedEventHandler(ByVal sender As Object, ByVal e As getIssueTypesForProjectCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectRoleActorsCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectRoleActorsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addActorsToProjectRoleCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getDefaultRoleActorsCompletedEventHandler(ByVal sender As Object, ByVal e As getDefaultRoleActorsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addDefaultActorsToProjectRoleCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createProjectRoleCompletedEventHandler(ByVal sender As Object, ByVal e As createProjectRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteProjectRoleCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getAssociatedNotificationSchemesCompletedEventHandler(ByVal sender As Object, ByVal e As getAssociatedNotificationSchemesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getAssociatedPermissionSchemesCompletedEventHandler(ByVal sender As Object, ByVal e As getAssociatedPermissionSchemesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub archiveVersionCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addVersionCompletedEventHandler(ByVal sender As Object, ByVal e As addVersionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createGroupCompletedEventHandler(ByVal sender As Object, ByVal e As createGroupCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteGroupCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addUserToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteIssueCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteProjectCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createUserCompletedEventHandler(ByVal sender As Object, ByVal e As createUserCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteUserCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteWorklogAndAutoAdjustRemainingEstimateCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteWorklogAndRetainRemainingEstimateCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteWorklogWithNewRemainingEstimateCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addWorklogAndAutoAdjustRemainingEstimateCompletedEventHandler(ByVal sender As Object, ByVal e As addWorklogAndAutoAdjustRemainingEstimateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addWorklogAndRetainRemainingEstimateCompletedEventHandler(ByVal sender As Object, ByVal e As addWorklogAndRetainRemainingEstimateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addWorklogWithNewRemainingEstimateCompletedEventHandler(ByVal sender As Object, ByVal e As addWorklogWithNewRemainingEstimateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssuesFromJqlSearchCompletedEventHandler(ByVal sender As Object, ByVal e As getIssuesFromJqlSearchCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssuesFromTextSearchCompletedEventHandler(ByVal sender As Object, ByVal e As getIssuesFromTextSearchCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssuesFromTextSearchWithLimitCompletedEventHandler(ByVal sender As Object, ByVal e As getIssuesFromTextSearchWithLimitCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssuesFromTextSearchWithProjectCompletedEventHandler(ByVal sender As Object, ByVal e As getIssuesFromTextSearchWithProjectCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssuesFromFilterCompletedEventHandler(ByVal sender As Object, ByVal e As getIssuesFromFilterCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssuesFromFilterWithLimitCompletedEventHandler(ByVal sender As Object, ByVal e As getIssuesFromFilterWithLimitCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssueCountForFilterCompletedEventHandler(ByVal sender As Object, ByVal e As getIssueCountForFilterCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssueCompletedEventHandler(ByVal sender As Object, ByVal e As getIssueCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssueByIdCompletedEventHandler(ByVal sender As Object, ByVal e As getIssueByIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getAttachmentsFromIssueCompletedEventHandler(ByVal sender As Object, ByVal e As getAttachmentsFromIssueCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addAttachmentsToIssueCompletedEventHandler(ByVal sender As Object, ByVal e As addAttachmentsToIssueCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addBase64EncodedAttachmentsToIssueCompletedEventHandler(ByVal sender As Object, ByVal e As addBase64EncodedAttachmentsToIssueCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getCommentsCompletedEventHandler(ByVal sender As Object, ByVal e As getCommentsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getCommentCompletedEventHandler(ByVal sender As Object, ByVal e As getCommentCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addCommentCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getAvailableActionsCompletedEventHandler(ByVal sender As Object, ByVal e As getAvailableActionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getFieldsForCreateCompletedEventHandler(ByVal sender As Object, ByVal e As getFieldsForCreateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getFieldsForActionCompletedEventHandler(ByVal sender As Object, ByVal e As getFieldsForActionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createIssueWithParentCompletedEventHandler(ByVal sender As Object, ByVal e As createIssueWithParentCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createIssueWithParentWithSecurityLevelCompletedEventHandler(ByVal sender As Object, ByVal e As createIssueWithParentWithSecurityLevelCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createIssueWithSecurityLevelCompletedEventHandler(ByVal sender As Object, ByVal e As createIssueWithSecurityLevelCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createProjectFromObjectCompletedEventHandler(ByVal sender As Object, ByVal e As createProjectFromObjectCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deleteProjectAvatarCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectsNoSchemesCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectsNoSchemesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectWithSchemesByIdCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectWithSchemesByIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectByIdCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectByIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectAvatarsCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectAvatarsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectAvatarCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectAvatarCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getResolutionDateByKeyCompletedEventHandler(ByVal sender As Object, ByVal e As getResolutionDateByKeyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getResolutionDateByIdCompletedEventHandler(ByVal sender As Object, ByVal e As getResolutionDateByIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getGroupCompletedEventHandler(ByVal sender As Object, ByVal e As getGroupCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getPermissionSchemesCompletedEventHandler(ByVal sender As Object, ByVal e As getPermissionSchemesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getNotificationSchemesCompletedEventHandler(ByVal sender As Object, ByVal e As getNotificationSchemesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectRoleCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getProjectRolesCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub createPermissionSchemeCompletedEventHandler(ByVal sender As Object, ByVal e As createPermissionSchemeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deletePermissionSchemeCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getAllPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As getAllPermissionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub addPermissionToCompletedEventHandler(ByVal sender As Object, ByVal e As addPermissionToCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub deletePermissionFromCompletedEventHandler(ByVal sender As Object, ByVal e As deletePermissionFromCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getPrioritiesCompletedEventHandler(ByVal sender As Object, ByVal e As getPrioritiesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getResolutionsCompletedEventHandler(ByVal sender As Object, ByVal e As getResolutionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getIssueTypesCompletedEventHandler(ByVal sender As Object, ByVal e As getIssueTypesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getConfigurationCompletedEventHandler(ByVal sender As Object, ByVal e As getConfigurationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getSavedFiltersCompletedEventHandler(ByVal sender As Object, ByVal e As getSavedFiltersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getFavouriteFiltersCompletedEventHandler(ByVal sender As Object, ByVal e As getFavouriteFiltersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getSecurityLevelsCompletedEventHandler(ByVal sender As Object, ByVal e As getSecurityLevelsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getSecurityLevelCompletedEventHandler(ByVal sender As Object, ByVal e As getSecurityLevelCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.0.30319.34209")>  _
Public Delegate Sub getCustomFieldsCompletedEventHandler(ByVal sender As Object, ByVal e As getCustomFieldsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getFieldsForEditCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Holds the raw reply values. Result reads only element 0, so for this operation the array is
    ''' expected to carry the field list in its first slot.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in this assembly can create these arguments, normally when an
    ''' asynchronous call finishes. A call that succeeded passes a filled results array with
    ''' exception Nothing and cancelled False. A call that failed passes the exception, and the
    ''' array is then never read by Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base class owns Error, Cancelled and UserState. UserState is the object the caller
        ' supplied when starting the call, and it lets one handler tell several outstanding
        ' requests apart.
        MyBase.New(exception, cancelled, userState)
        ' Arrays are reference types, so this stores a reference to the caller's array rather than
        ' a copy. Later changes to that array show through Result.
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteField()
        Get
            ' Per the base class, this throws a TargetInvocationException wrapping Error when an
            ' exception was recorded, or an InvalidOperationException when cancelled is True.
            ' Putting it before the read means a failed call reports its own error instead of a
            ' NullReferenceException or cast error from an empty or absent array.
            Me.RaiseExceptionIfNecessary
            ' For results = {fieldsArray}, this returns fieldsArray. If results(0) is Nothing, the
            ' result is Nothing, not an empty array. If the element is not a RemoteField array, an
            ' InvalidCastException is thrown. A zero-length results array gives an
            ' IndexOutOfRangeException.
            Return CType(Me.results(0),RemoteField())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class createIssueCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply slot array for an issue-creation call. Only index 0 is consulted.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Follows the same contract as the other argument classes: exception and cancelled describe
    ''' the outcome, and results is meaningful only when neither is set.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Kept as-is for lazy reading. Nothing is cast until Result is accessed, so a bad reply
        ' only surfaces when a handler reads it.
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteIssue
        Get
            ' Reading Result on a cancelled or failed completion throws here. Handlers that want
            ' to branch without catching should check Error and Cancelled first.
            Me.RaiseExceptionIfNecessary
            ' Returns the issue object from slot 0. A Nothing slot yields Nothing, so callers
            ' should test for it before using the issue's members.
            Return CType(Me.results(0),RemoteIssue)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class editCommentCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for a comment edit. The updated comment is expected at index 0.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The exception argument may be Nothing on success. The base class only treats a non-Nothing
    ''' value as a failure.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteComment
        Get
            ' Must precede the cast. Otherwise a failed edit could hand back Nothing and look like
            ' a successful call with no comment.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to RemoteComment. A value of any other type throws
            ' InvalidCastException, and Nothing is returned unchanged.
            Return CType(Me.results(0),RemoteComment)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class createProjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for project creation.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Receives the outcome of the finished call. The array is stored even when an exception is
    ''' present, but Result never reaches it in that case.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteProject
        Get
            ' Guards the read below. With Error set, the caller sees a TargetInvocationException
            ' whose inner exception is the original failure.
            Me.RaiseExceptionIfNecessary
            ' Yields the created project from slot 0. For results = {p}, Result is p. For results
            ' = {Nothing}, Result is Nothing.
            Return CType(Me.results(0),RemoteProject)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class updateProjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Slot array for an update reply. Its shape matches the creation reply: one project at index
    ''' 0.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The results argument is not validated here. A Nothing array is accepted and only causes a
    ''' NullReferenceException if Result is read after a successful completion.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteProject
        Get
            ' Converts a recorded failure or cancellation into an exception before any access to
            ' the array.
            Me.RaiseExceptionIfNecessary
            ' Returns the project from slot 0 as RemoteProject, so callers get a typed object
            ' without casting Object themselves.
            Return CType(Me.results(0),RemoteProject)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getProjectByKeyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for a lookup by key. Index 0 holds the project or Nothing.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The userState value passes through untouched to the base class and comes back as UserState
    ''' in the handler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteProject
        Get
            ' A lookup that failed on the remote side arrives as a recorded exception, and reading
            ' Result rethrows it wrapped.
            Me.RaiseExceptionIfNecessary
            ' The cast lets Nothing through, so a lookup that returned no project reads as Nothing
            ' rather than throwing.
            Return CType(Me.results(0),RemoteProject)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getComponentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for a components query. Index 0 is expected to be an array of components.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Construction only records state. No exception is raised here, even when exception is
    ''' non-Nothing.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteComponent()
        Get
            ' Ensures a handler cannot silently read stale or missing component data after an
            ' error or cancellation.
            Me.RaiseExceptionIfNecessary
            ' Returns the whole array from slot 0. An empty component list arrives as a
            ' zero-length array, while an absent one arrives as Nothing, so both cases need
            ' handling before iterating.
            Return CType(Me.results(0),RemoteComponent())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getSubTaskIssueTypesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for the sub-task type query. Index 0 holds an array of issue types.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Records the outcome exactly as passed, with no defaulting or copying of the results array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteIssueType()
        Get
            ' Throws InvalidOperationException if the call was cancelled, so cancellation never
            ' reads as an empty type list.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to RemoteIssueType(). A Nothing element gives Nothing, and an element
            ' of another array type throws InvalidCastException.
            Return CType(Me.results(0),RemoteIssueType())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getIssueTypesForProjectCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for a per-project issue type query. Its layout is the same as the sub-task
    ''' query: one array at index 0.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Success is indicated by exception Nothing and cancelled False. Only then is the array safe
    ''' to read through Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteIssueType()
        Get
            ' Rethrows the stored failure wrapped in TargetInvocationException. Catch blocks
            ' should look at InnerException for the remote error.
            Me.RaiseExceptionIfNecessary
            ' Returns the issue type array. Callers indexing into it should check its Length,
            ' because zero types is a valid reply shape.
            Return CType(Me.results(0),RemoteIssueType())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getProjectRoleActorsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for a project role actor query. Index 0 holds a single RemoteProjectRoleActors
    ''' object, not an array.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Receives both the outcome and the payload in one step, so the handler gets everything
    ''' through this object.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteProjectRoleActors
        Get
            ' Reading Result is the point where the recorded error surfaces. Merely receiving the
            ' event never throws.
            Me.RaiseExceptionIfNecessary
            ' Casts the single actors object from slot 0. Nothing passes through as Nothing.
            Return CType(Me.results(0),RemoteProjectRoleActors)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getDefaultRoleActorsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for the default role actor query. The RemoteRoleActors object sits at index 0.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Like the other argument classes, the constructor accepts any combination of arguments and
    ''' leaves interpretation to Result and the base properties.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteRoleActors
        Get
            ' Blocks the read after a cancelled or failed call, so default actors are never taken
            ' from an incomplete reply.
            Me.RaiseExceptionIfNecessary
            ' Returns RemoteRoleActors from slot 0. A value of the project-level actor type would
            ' fail this cast unless it derives from RemoteRoleActors.
            Return CType(Me.results(0),RemoteRoleActors)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class createProjectRoleCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for project role creation. The created role is expected at index 0.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Stores the role reply for later typed access. Cancellation and errors go to the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteProjectRole
        Get
            ' Makes Result throw rather than return a partial role when the creation did not
            ' finish normally.
            Me.RaiseExceptionIfNecessary
            ' Yields the created RemoteProjectRole. For results = {role}, Result is role.
            Return CType(Me.results(0),RemoteProjectRole)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class isProjectRoleNameUniqueCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for a uniqueness check. Index 0 holds a Boolean answer.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The Boolean answer is carried boxed in the Object array. Nothing is unboxed until Result is
    ''' read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Important for a Boolean result: without this check, a failed call with a Nothing
            ' slot would read as a plain False answer.
            Me.RaiseExceptionIfNecessary
            ' The Visual Basic conversion turns Nothing into False, so a missing answer reads as
            ' "not unique" rather than throwing. A boxed True returns True. An element that cannot
            ' convert to Boolean throws an InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getAssociatedNotificationSchemesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for the notification scheme query. Index 0 holds a RemoteScheme array.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Passes the outcome to the base class and keeps the scheme payload.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteScheme()
        Get
            ' Surfaces the recorded error before the array is touched.
            Me.RaiseExceptionIfNecessary
            ' Returns the scheme array. The same RemoteScheme element type serves the permission
            ' scheme reply below.
            Return CType(Me.results(0),RemoteScheme())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class getAssociatedPermissionSchemesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for the permission scheme query. Its layout is the same as the notification
    ''' query.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Records outcome and payload. No reply content is checked at construction.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteScheme()
        Get
            ' Throws for failure or cancellation, so an empty scheme list is never confused with
            ' an error.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to RemoteScheme(). Nothing stays Nothing, and a zero-length array means
            ' no schemes.
            Return CType(Me.results(0),RemoteScheme())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class createUserCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for user creation. The new user is expected at index 0.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Receives the call outcome. The exception argument, when set, is what Result later wraps and
    ''' rethrows.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteUser
        Get
            ' Reading Result after a failed creation throws here, before any cast is attempted.
            Me.RaiseExceptionIfNecessary
            ' Returns the RemoteUser from slot 0. A Nothing slot returns Nothing.
            Return CType(Me.results(0),RemoteUser)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class createIssueWithParentWithSecurityLevelCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for creating a child issue with a security level. Its shape matches the plain
    ''' issue creation reply.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Stores the results array by reference and hands the outcome to the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As RemoteIssue
        Get
            ' Guards the read, so a failed creation cannot be mistaken for one that returned no
            ' issue.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to RemoteIssue, the same result type as the plain creation argument
            ' class.
            Return CType(Me.results(0),RemoteIssue)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class addBase64EncodedAttachmentsToIssueCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply values for the encoded-attachment upload. Index 0 holds a Boolean.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' The Boolean arrives boxed inside the Object array along with the outcome flags.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Keeps a transport failure distinct from a False reply. Without it, a failed upload
            ' with a Nothing slot would read as False.
            Me.RaiseExceptionIfNecessary
            ' Nothing converts to False here rather than throwing, so only a boxed True yields
            ' True.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class
