' A SOAP client class derived from SoapHttpClientProtocol talks to a remote service whose binding
' name and namespace are fixed by the class attributes. The SoapInclude attributes register the
' listed entity types so the serializer can read and write them where a base type is declared. The
' constructor takes the endpoint from application settings and chooses the default-credentials
' setting from it. The shadowed Url and UseDefaultCredentials properties share the
' useDefaultCredentialsSetExplicitly flag, so a credentials choice made by the caller survives
' later endpoint changes. Each operation has its own SendOrPostCallback field and public Completed
' event for callers using the event-based asynchronous style.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="jirasoapservice-v2SoapBinding", [Namespace]:="http://tracker.example:8080/rpc/soap/jirasoapservice-v2"),  _
 System.Xml.Serialization.SoapIncludeAttribute(GetType(AbstractRemoteEntity)),  _
 System.Xml.Serialization.SoapIncludeAttribute(GetType(RemoteCustomFieldValue)),  _
 System.Xml.Serialization.SoapIncludeAttribute(GetType(RemoteFieldValue)),  _
 System.Xml.Serialization.SoapIncludeAttribute(GetType(RemotePermissionMapping)),  _
 System.Xml.Serialization.SoapIncludeAttribute(GetType(RemoteRoleActor))>  _
Partial Public Class JiraSoapServiceService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Holds a SendOrPostCallback, the delegate type that SoapHttpClientProtocol's asynchronous
    ''' invoke posts back on the caller's synchronization context. The same pattern repeats for
    ''' every field down to editCommentOperationCompleted: one field per operation, named as the
    ''' operation name plus OperationCompleted.
    ''' </summary>
    Private getCommentOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createGroupOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAvailableActionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getGroupOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getServerInfoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Pairs by name with the loginCompleted event further down, as each of these fields pairs with
    ''' the event named as its operation plus Completed.
    ''' </summary>
    Private loginOperationCompleted As System.Threading.SendOrPostCallback
    
    Private logoutOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getUserOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssuesFromTextSearchWithProjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssueCountForFilterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssuesFromTextSearchOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssuesFromJqlSearchOperationCompleted As System.Threading.SendOrPostCallback
    
    Private refreshCustomFieldsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectsNoSchemesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createIssueWithParentOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createProjectFromObjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private removeUserFromGroupOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addUserToGroupOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getSecurityLevelOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addCommentOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getConfigurationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getResolutionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getPrioritiesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getStatusesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssueTypesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectRolesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getSecuritySchemesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssuesFromFilterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssuesFromFilterWithLimitOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssuesFromTextSearchWithLimitOperationCompleted As System.Threading.SendOrPostCallback
    
    Private setNewProjectAvatarOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectAvatarsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteProjectAvatarOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getSecurityLevelsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectWithSchemesByIdOperationCompleted As System.Threading.SendOrPostCallback
    
    Private removeDefaultActorsFromProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private setProjectAvatarOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectAvatarOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addPermissionToOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssueByIdOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getWorklogsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteGroupOperationCompleted As System.Threading.SendOrPostCallback
    
    Private setUserPasswordOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteUserOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getSavedFiltersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addVersionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getNotificationSchemesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getPermissionSchemesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createPermissionSchemeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deletePermissionSchemeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deletePermissionFromOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAllPermissionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createIssueWithSecurityLevelOperationCompleted As System.Threading.SendOrPostCallback
    
    Private hasPermissionToEditCommentOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getFieldsForActionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private progressWorkflowActionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addAttachmentsToIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAttachmentsFromIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private hasPermissionToCreateWorklogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private hasPermissionToDeleteWorklogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private hasPermissionToUpdateWorklogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getResolutionDateByKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getResolutionDateByIdOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addWorklogWithNewRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addWorklogAndAutoAdjustRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addWorklogAndRetainRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteWorklogAndAutoAdjustRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteWorklogAndRetainRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteWorklogWithNewRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateWorklogAndAutoAdjustRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateWorklogAndRetainRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateWorklogWithNewRemainingEstimateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getFieldsForCreateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getSubTaskIssueTypesForProjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getCustomFieldsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteProjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectByIdOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getVersionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getCommentsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private releaseVersionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private archiveVersionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateUserOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateGroupOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getFavouriteFiltersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createIssueWithParentWithSecurityLevelOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addBase64EncodedAttachmentsToIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getFieldsForEditOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createProjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateProjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectByKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getComponentsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private removeAllRoleActorsByProjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getSubTaskIssueTypesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getIssueTypesForProjectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getProjectRoleActorsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getDefaultRoleActorsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private removeAllRoleActorsByNameAndTypeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private isProjectRoleNameUniqueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addActorsToProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private removeActorsFromProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private addDefaultActorsToProjectRoleOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAssociatedNotificationSchemesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAssociatedPermissionSchemesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createUserOperationCompleted As System.Threading.SendOrPostCallback
    
    Private createIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private editCommentOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the caller has set UseDefaultCredentials, or when the constructor's endpoint fails
    ''' IsLocalFileSystemWebService. It is False only after the constructor has applied its own
    ''' default for an endpoint that passes that check. The Url setter reads it to decide whether it
    ''' may clear that default.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' Sets the endpoint first and then derives the credentials setting from it; the order matters
    ''' because the test reads Me.Url.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Goes through the shadowed Url setter while the flag is still False. So the base
        ' default-credentials value is cleared if the base URL being replaced passes
        ' IsLocalFileSystemWebService and the configured one fails it.
        Me.Url = My.MySettings.Default.psSyncJira_JiraSoapService_JiraSoapServiceService
        ' When IsLocalFileSystemWebService accepts the configured URL, the client starts out
        ' sending the process's default credentials.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Goes through the shadowed property, which also sets
            ' useDefaultCredentialsSetExplicitly to True as a side effect.
            Me.UseDefaultCredentials = true
            ' Undoes that side effect: the constructor made this choice, not the caller, so it
            ' must stay marked as implicit for the Url setter to be able to revert it. Without
            ' this line, default credentials would stay on after the caller switches to a URL that
            ' fails IsLocalFileSystemWebService.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For any other endpoint, the base class credentials value is kept and marked as
            ' explicit, so later Url changes never clear it.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Declared Shadows, not Overrides, so this logic runs only when the object is used through a
    ''' JiraSoapServiceService-typed reference. Assignments through a SoapHttpClientProtocol
    ''' reference skip the check and leave the flag untouched.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current URL passes IsLocalFileSystemWebService,
            ' the caller has not chosen credentials, and the new URL fails the check. Example:
            ' constructed with a URL that passes (flag False, default credentials True), then set
            ' to one that fails, so default credentials are turned off. Had the caller ever
            ' assigned UseDefaultCredentials, the flag would be True and nothing would change.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly. Going through Me.UseDefaultCredentials would
                ' set the flag to True, recording this automatic change as if the caller had made
                ' it.
                MyBase.UseDefaultCredentials = false
            End If
            ' The old URL is tested before this assignment, so the condition above compares the
            ' outgoing URL with the incoming one.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Also shadowed, so only assignments through this class's type update the flag.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            ' The value is passed straight to the base class; only the bookkeeping on the next
            ' line is added.
            MyBase.UseDefaultCredentials = value
            ' Any assignment here, even of the value already in effect, marks credentials as the
            ' caller's choice. After that, the Url setter never alters them.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Subscribers attach with AddHandler or a Handles clause, and getCommentCompletedEventHandler
    ''' fixes the arguments they receive. The events that follow keep the same one-per-operation
    ''' naming.
    ''' </summary>
    Public Event getCommentCompleted As getCommentCompletedEventHandler
    
    Public Event createGroupCompleted As createGroupCompletedEventHandler
    
    Public Event getAvailableActionsCompleted As getAvailableActionsCompletedEventHandler
    
    Public Event getGroupCompleted As getGroupCompletedEventHandler
    
    Public Event getServerInfoCompleted As getServerInfoCompletedEventHandler
    
    ''' <summary>
    ''' Its handler type is loginCompletedEventHandler, which fixes what a subscriber receives.
    ''' </summary>
    Public Event loginCompleted As loginCompletedEventHandler
    
    Public Event logoutCompleted As logoutCompletedEventHandler
    
    Public Event getUserCompleted As getUserCompletedEventHandler
    
    Public Event getIssuesFromTextSearchWithProjectCompleted As getIssuesFromTextSearchWithProjectCompletedEventHandler
    
    Public Event getIssueCountForFilterCompleted As getIssueCountForFilterCompletedEventHandler
    
    Public Event getIssuesFromTextSearchCompleted As getIssuesFromTextSearchCompletedEventHandler
    
    Public Event getIssuesFromJqlSearchCompleted As getIssuesFromJqlSearchCompletedEventHandler
    
    Public Event refreshCustomFieldsCompleted As refreshCustomFieldsCompletedEventHandler
    
    Public Event getProjectsNoSchemesCompleted As getProjectsNoSchemesCompletedEventHandler
    
    Public Event createIssueWithParentCompleted As createIssueWithParentCompletedEventHandler
    
    Public Event createProjectFromObjectCompleted As createProjectFromObjectCompletedEventHandler
    
    Public Event removeUserFromGroupCompleted As removeUserFromGroupCompletedEventHandler
    
    Public Event addUserToGroupCompleted As addUserToGroupCompletedEventHandler
    
    ''' <summary>
    ''' Like the other events, it matches by name both its callback field,
    ''' getSecurityLevelOperationCompleted, and its handler type,
    ''' getSecurityLevelCompletedEventHandler.
    ''' </summary>
    Public Event getSecurityLevelCompleted As getSecurityLevelCompletedEventHandler
    
End Class
